Namespace My.Resources
    ''' <summary>
    ''' Resources of the helper.
    ''' </summary>
    Friend Module Resources
        ''' <summary>
        ''' Empty document that WinLocal.Common.GenResx fills with MuTID and SpanTID entries when a
        ''' form has no resource file yet.
        ''' </summary>
        Friend ReadOnly Property XmlStrResx As String = "<?xml version=""1.0"" encoding=""utf-8""?>" & vbCrLf & "<root>" & vbCrLf & "</root>"
    End Module
End Namespace
