' Stores configuration values in an XML file, addressing elements by slash-separated paths such as
' "ConnectionStrings/Main". The constructor loads or creates the file with a <config> root. Read,
' Write, Read_Attribute and Write_Attribute walk down from that root one path segment at a time.
' Write and Write_Attribute create missing segments and save to disk on every call. The
' ConnectionString indexer layers DES encoding on top of Read and Write.
Imports System.Security.Cryptography
Imports System.Text
Imports System.Xml
Namespace Qt.Config
Public Class Xml_Config
    Private _xml As XmlDocument

    Private _xmlfilename As String = ""
    ''' <summary>
    ''' Returns defaultvales when any segment is not found, or when the final element's text is
    ''' empty or whitespace, so a stored blank value reads the same as a missing one.
    ''' </summary>
    Public Function Read(groupby As String, Optional defaultvales As String = "") As String
        Dim array As String() = groupby.Split("/")
        Dim element2 As XmlNodeList
        Dim element1 As XmlElement = _xml.DocumentElement
        For Each item As String In array
            ' GetElementsByTagName searches all descendants, not only direct children, so each
            ' segment matches the first element of that name at any depth below the current one,
            ' in document order.
            element2 = element1.GetElementsByTagName(item)
            If element2.Count > 0 AndAlso Not IsNothing(element2(0)) Then
                element1 = element2(0)
            Else
                Return defaultvales
            End If
        Next
        Dim vobj = element1.InnerText
        If String.IsNullOrWhiteSpace(vobj) Then
            vobj = defaultvales
        End If
        Return vobj
    End Function

    ''' <summary>
    ''' Because element1 is never advanced, every segment is searched from the root element and the
    ''' first match of each is detached; a segment with no match is skipped.
    ''' </summary>
    Public Sub Remove(VParaName As String)
        Dim array As String() = VParaName.Split("/")
        Dim element2 As XmlNodeList
        Dim element1 As XmlElement = _xml.DocumentElement
        For Each item As String In array
            element2 = element1.GetElementsByTagName(item)
            If element2.Count > 0 AndAlso Not IsNothing(element2(0)) Then

                element2(0).ParentNode.RemoveChild(element2(0))
            End If
        Next
    End Sub

    Default Public Property ConnectionString(connanme As String) As String
        Get
            ' Any exception from reading or decoding yields an empty string instead of
            ' propagating.
            Try

                Dim enname As String = Read("ConnectionStrings/" & connanme, String.Empty)
                enname = Qt.Security.DES.Decode(enname, "DES_KEY_PLACEHOLDER")
                Return enname
            Catch ex As Exception
                Return ""
            End Try

        End Get
        Set(value As String)
            ' Write already saves the file, so the Save that follows writes it a second time.
            Write("ConnectionStrings/" & connanme, Qt.Security.DES.Encode(value, "DES_KEY_PLACEHOLDER"))
            _xml.Save(_xmlfilename)

        End Set
    End Property

    Public Property XmlDocument As XmlDocument
        Get
            Return _xml
        End Get
        Set(value As XmlDocument)
            _xml = value
        End Set
    End Property


    Public Sub New(Optional xmlfilename As String = "")

        If String.IsNullOrWhiteSpace(xmlfilename) Then
            ' With no path given, the file sits beside the executable as Config.xml.
            Me._xmlfilename = Application.StartupPath & "\Config.xml"
        Else
            Me._xmlfilename = xmlfilename
        End If
        _xml = New XmlDocument
        If IO.File.Exists(Me._xmlfilename) Then
            _xml.Load(Me._xmlfilename)
        Else
            ' A new document gets a UTF-8 declaration first, so the root element appended below
            ' comes after it.
            Dim xdeclaration As XmlNode = _xml.CreateXmlDeclaration("1.0", Encoding.UTF8.BodyName, Nothing)
            _xml.AppendChild(xdeclaration)
        End If

        ' Handles both a new file and an existing file with no root element, so the later path
        ' walks always have a DocumentElement to start from.
        If IsNothing(_xml.DocumentElement) Then
            Dim xnew As XmlElement = _xml.CreateElement("config")
            _xml.AppendChild(xnew)

        End If
        ' Saving here creates the file on first run even if nothing is ever written.
        _xml.Save(Me._xmlfilename)

    End Sub

    Public Sub Write(groupby As String, content As String)
        Dim array As String() = groupby.Split("/")
        Dim element2 As XmlNodeList
        Dim element1 As XmlElement = _xml.DocumentElement
        For Each item As String In array
            element2 = element1.GetElementsByTagName(item)
            ' A segment that is not found is created as a new child of the current element and
            ' becomes the current element, so Write("a/b", x) on an empty root builds
            ' <a><b>x</b></a>.
            If element2.Count <= 0 AndAlso IsNothing(element2(0)) Then
                Dim element As XmlElement = _xml.CreateElement(item)
                element1.AppendChild(element)
                element1 = element
            Else
                element1 = element2(0)
            End If
        Next

        element1.InnerText = content

        _xml.Save(Me._xmlfilename)
    End Sub

    ''' <summary>
    ''' xml 文件，最后一个元素的属性操作
    ''' </summary>
    ''' <param name="groupby">最后一个元素的属性操作</param>
    ''' <param name="AttributesName">属性名称</param>
    ''' <param name="defaultvales">默认值</param>
    ''' <returns></returns>
    Public Function Read_Attribute(groupby As String, AttributesName As String, Optional defaultvales As String = "") As String
        Dim array As String() = groupby.Split("/")
        Dim element2 As XmlNodeList
        Dim element1 As XmlElement = _xml.DocumentElement

        For Each item As String In array
            element2 = element1.GetElementsByTagName(item)
            If element2.Count > 0 AndAlso Not IsNothing(element2(0)) Then
                element1 = element2(0)
            Else
                Return defaultvales
            End If
        Next

        ' A missing attribute and a blank one both return defaultvales.
        If IsNothing(element1.Attributes(AttributesName)) Then
            Return defaultvales
        End If


        Dim vobj = element1.Attributes(AttributesName).Value


        If String.IsNullOrWhiteSpace(vobj) Then
            vobj = defaultvales
        End If

        Return vobj

    End Function


    ''' <summary>
    ''' xml 文件，最后一个元素的属性操作
    ''' </summary>
    ''' <param name="groupby">元素路径</param>
    ''' <param name="AttributeName">属性名称</param>
    ''' <param name="content">值</param>
    Public Sub Write_Attribute(groupby As String, AttributeName As String, content As String)
        ' Unlike the other methods, this one drops the empty segments that come from leading,
        ' trailing or doubled slashes.
        Dim array As String() = groupby.Split(New String() {"/"}, StringSplitOptions.RemoveEmptyEntries)
        Dim element2 As XmlNodeList
        Dim element1 As XmlElement = _xml.DocumentElement
        For Each item As String In array
            element2 = element1.GetElementsByTagName(item)
            If element2.Count <= 0 AndAlso IsNothing(element2(0)) Then
                Dim element As XmlElement = _xml.CreateElement(item)
                element1.AppendChild(element)
                element1 = element
            Else
                element1 = element2(0)
                Continue For
            End If
        Next

        If Not IsNothing(element1.Attributes(AttributeName)) Then
            element1.Attributes(AttributeName).Value = content
        Else
            element1.SetAttribute(AttributeName, content)
        End If

        _xml.Save(Me._xmlfilename)
    End Sub


End Class
End Namespace
