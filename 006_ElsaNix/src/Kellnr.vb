''' <summary>
''' Two serializable integer-backed enums, each selecting one of two modes.
''' </summary>
<Serializable>
Public Enum ResxSynTypeDataMode As Integer
    ''' <summary>
    ''' Zero, so it is the default for an unassigned field.
    ''' </summary>
    AllSyn = 0
    Hide = 1
End Enum

<Serializable>
Public Enum ResxSynTypeFilterMode As Integer
    PropertyName = 0
    ContrlFullName = 1
End Enum
