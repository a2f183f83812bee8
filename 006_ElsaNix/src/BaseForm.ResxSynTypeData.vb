' Holds one serializable rule entry: whether it is enabled, its mode and filter mode, a text value
' that may be read as a regular expression, and a sort order.
Imports System.Reflection

<Serializable>
<Obfuscation(Feature:="all", Exclude:=True, StripAfterObfuscation:=False, ApplyToMembers:=True)>
Public Class ResxSynTypeData

    Property IsEnabled As Boolean = True
    Property Mode As ResxSynTypeDataMode = ResxSynTypeDataMode.AllSyn
    Property FilterMode As ResxSynTypeFilterMode = ResxSynTypeFilterMode.PropertyName
    Property VValue As String = String.Empty
    Property IsRegex As Boolean = False
    Property Sort As Integer = 0

    ''' <summary>
    ''' Sets five of the six properties; Sort is not a parameter and stays 0.
    ''' </summary>
    Public Sub New(IsEnabled As Boolean, Mode As ResxSynTypeDataMode, VValue As String, FilterMode As ResxSynTypeFilterMode, IsRegex As Boolean)

        Me.IsEnabled = IsEnabled
        Me.Mode = Mode
        Me.FilterMode = FilterMode
        Me.VValue = VValue
        Me.IsRegex = IsRegex

    End Sub


    ''' <summary>
    ''' Leaves every property at its declared default, such as enabled with an empty value.
    ''' </summary>
    Public Sub New()

    End Sub

End Class
