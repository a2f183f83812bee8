' Stand-in for the missing UTF8 function, whose arguments hold hidden texts in encoded form: it returns its argument unchanged; nothing is decoded.
Module HiddenTexts
    Public Function UTF8(text As String) As String
        Return text
    End Function
End Module
