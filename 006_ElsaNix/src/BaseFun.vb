''' <summary>
''' Defines the data shapes used while collecting translatable resx entries. These are a per-file
''' record holding the loaded XML document, its selected nodes and their per-node records, and a
''' serializable per-node record carrying the source text, the source and target language and the
''' text's UTF-8 byte count. A LangThMode enum is also declared here.
''' </summary>
Public Class BaseFun
    Public Class WindowsForms_ResxInfo
        Public CurrentCount As Object = 0
        Public XmlDocFilePath As String = String.Empty
        Public XmlDoc As Xml.XmlDocument = Nothing
        Public XmlNodeList As New List(Of Xml.XmlNode)
        Public XmlNodeListCount As Integer = 0
        Public ThNodeList As List(Of WindowsForms_ThXmlNode) = Nothing
    End Class
    <Serializable()>
    Public Class WindowsForms_ThXmlNode
        Public FilePath As String = String.Empty
        ''' <summary>
        ''' An XML node cannot be serialized, so copies made by CopyWorkTaskInfo carry Nothing here.
        ''' </summary>
        <NonSerialized()>
        Public XmlNode As Xml.XmlNode = Nothing
        Public XmlNodeInnerText As String = String.Empty
        Public VSourcesLang As String = String.Empty
        Public VTagLang As String = String.Empty
        Public SouceCharLong As Integer = 0
    End Class
    Public Enum LangThMode
        None
        All
        NewAdd
    End Enum

End Class
