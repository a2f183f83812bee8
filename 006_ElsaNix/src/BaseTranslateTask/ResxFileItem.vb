' Holds the data kept for one resx file: its language, full and short paths, an MD5 string, parsed
' XML document, element entries and two work counters.
Namespace BaseTranslateTask
    Public Class ResxFileItem
        Public Lang As String = String.Empty
        Public FileFullPath As String = String.Empty
        Public FileShortPath As String = String.Empty
        Public FileMd5 As String = String.Empty
        Public XmlDoc As Xml.XmlDocument = Nothing
        Public NodeList As New List(Of ResxFileElmentItem)
        Public WorkNodeIndex = 0
        Public WorkThreadCount = 0
    End Class
End Namespace
