' Stand-in for the missing ResourceKeys, whose texts are hidden: every member returns its own name; nothing is decoded.
Namespace Global
Public NotInheritable Class ResourceKeys
    Public Shared ReadOnly Property _269 As String = NameOf(_269)
    Public Shared ReadOnly Property _299 As String = NameOf(_299)
    Public Shared ReadOnly Property _500 As String = NameOf(_500)
    Public Shared ReadOnly Property _510 As String = NameOf(_510)
    Public Shared ReadOnly Property _511 As String = NameOf(_511)
    Public Shared ReadOnly Property _512 As String = NameOf(_512)
    Public Shared ReadOnly Property _513 As String = NameOf(_513)
    Public Shared ReadOnly Property _895 As String = NameOf(_895)
    Public Shared ReadOnly Property _897 As String = NameOf(_897)
    Public Shared ReadOnly Property _937 As String = NameOf(_937)
    Public Shared ReadOnly Property _938 As String = NameOf(_938)
    Public Shared ReadOnly Property _939 As String = NameOf(_939)
    Public Shared ReadOnly Property _940 As String = NameOf(_940)
    Public Shared ReadOnly Property _941 As String = NameOf(_941)
    Public Shared ReadOnly Property _1822 As String = NameOf(_1822)
    Public Shared ReadOnly Property _2932 As String = NameOf(_2932)
End Class
End Namespace
