' Reads settings and resx entries out of a project file's XML, merges data elements between resx
' XML documents, and drives external tools found under the application's startup folder to compile
' resources and link satellite assemblies. A typical path is to list a project's resx files, sync
' each against a target copy, compile it with GenResourcesFile, and then link the outputs with
' GenAtttachResourcesDll. The three generators share ExcuteCmd, and each judges success only by
' whether the expected output file exists afterwards. The same data-element helpers mark each
' merged node with a flag attribute and a stored source-text attribute. The remaining members list
' cultures and regions from the fixed region-name table or from the CultureInfo catalog.
Imports System.ComponentModel
Imports System.Globalization
Imports System.IO
Imports System.Reflection
Imports System.Resources
Imports System.Text
Imports System.Web
Imports System.Xml
Imports ElsaNix.BaseTask
Imports ElsaNix.Qt.Config

Namespace QT.Computer
''' <summary>
''' Apart from GenResx, every member is Shared and keeps no state between calls, so each call
''' reloads its input files from disk.
''' </summary>
Public Class LanguageGen
    ''' <summary>
    ''' Pairs a language code with a display name, as filled by the GetAllRegionNameAllInfo
    ''' functions from CultureInfo data.
    ''' </summary>
    Public Class LangInfo
        Public Property Lang As String = String.Empty
        Public Property LangDe As String = String.Empty
        Public Sub New(Lang As String, LangDe As String)
            Me.Lang = Lang
            Me.LangDe = LangDe
        End Sub
    End Class

    ''' <summary>
    ''' Describes one resx entry found in a project file; ResxFilePath is the project folder joined
    ''' with the relative path, and both type names come from the entry's first child element.
    ''' </summary>
    Public Class GetProjectAllResxXmlFileName_Info
        Public Property ResxFilePath As String = String.Empty
        Public Property ResxFileName As String = String.Empty
        Public Property TypleFileName As String = String.Empty
        Public Property TypleName As String = String.Empty
        Public Sub New()

        End Sub
        ''' <summary>
        ''' Arguments map in order to ResxFilePath, ResxFileName, TypleFileName and TypleName.
        ''' </summary>
        Public Sub New(FilePath As String, ResxFileName As String, SourcesFileName_All As String, SourcesFileName_Sort As String)
            Me.ResxFilePath = FilePath
            Me.ResxFileName = ResxFileName
            Me.TypleFileName = SourcesFileName_All
            Me.TypleName = SourcesFileName_Sort
        End Sub
    End Class

    ''' <summary>
    ''' True only when the first element with the tag holds text that Boolean.TryParse accepts and
    ''' that is true; a missing element or text such as "1" or "yes" gives False.
    ''' </summary>
    Public Shared Function GetProjectIsSignAssembly(FileName As String) As Boolean
        Dim xmlDoc = New XmlDocument()
        ' The file is read as UTF-8 text and parsed whole, so malformed XML throws XmlException to
        ' the caller; the other project readers here behave the same way.
        xmlDoc.LoadXml(File.ReadAllText(FileName, Encoding.UTF8))

        Dim xmlNodes = xmlDoc.GetElementsByTagName(StringDecoder._516)
        If xmlNodes.Count > 0 Then
            Dim IsSign = xmlNodes(0).InnerText
            If Boolean.TryParse(IsSign, Nothing) Then
                If CBool(IsSign) Then
                    Return True
                End If
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Returns the first matching element's text exactly as written, which may be a relative path,
    ''' or an empty string when no such element exists.
    ''' </summary>
    Public Shared Function GetProjectSignFilePath(FileName As String) As String
        Dim xmlDoc = New XmlDocument()
        xmlDoc.LoadXml(File.ReadAllText(FileName, Encoding.UTF8))

        Dim xmlNodes = xmlDoc.GetElementsByTagName(StringDecoder._517)
        If xmlNodes.Count > 0 Then
            Dim signFilePath = xmlNodes(0).InnerText
            Return signFilePath
        End If
        Return String.Empty
    End Function

    Public Sub New()
    End Sub

    ''' <summary>
    ''' GetElementsByTagName matches at any depth, so the first element in document order wins even
    ''' if several property groups define it.
    ''' </summary>
    Public Shared Function GetProjectAssemblyName(FileName As String) As String
        Dim xmlDoc = New XmlDocument()
        xmlDoc.LoadXml(File.ReadAllText(FileName, Encoding.UTF8))

        Dim xmlNodes = xmlDoc.GetElementsByTagName(StringDecoder._515)
        Dim strNameSpec = String.Empty

        If Not IsNothing(xmlNodes) AndAlso xmlNodes.Count > 0 Then
            strNameSpec = xmlNodes(0).InnerText
        End If

        Return strNameSpec
    End Function

    ''' <summary>
    ''' Same lookup as GetProjectAssemblyName but for a different element; the result is an empty
    ''' string when the element is absent.
    ''' </summary>
    Public Shared Function GetProjectRootNamespace(FileName As String) As String
        Dim xmlDoc = New XmlDocument()
        xmlDoc.LoadXml(File.ReadAllText(FileName, Encoding.UTF8))

        Dim xmlNodes = xmlDoc.GetElementsByTagName(StringDecoder._514)
        Dim strNameSpec = String.Empty

        If Not IsNothing(xmlNodes) AndAlso xmlNodes.Count > 0 Then
            strNameSpec = xmlNodes(0).InnerText
        End If

        Return strNameSpec
    End Function

    ''' <summary>
    ''' Assembly.LoadFile needs an absolute path, and the loaded assembly stays in the current
    ''' application domain after the name is read.
    ''' </summary>
    Public Shared Function GetAssemblyNmae(FileName As String) As String
        Dim asm = Assembly.LoadFile(FileName)
        Return asm.GetName().Name
    End Function

    Public Shared Function ReadProjectGenResFile(ProjectFile As String, GeLanguage As String(), VSavePath As String) As Object
        Return Nothing
    End Function

    ''' <summary>
    ''' Walks every element with the tag, keeps those whose path attribute passes the filters and
    ''' which have a child element, and returns them in document order.
    ''' </summary>
    Public Shared Function GetProjectAllResxXmlFileName(FileName As String, Optional IsAssMulangResxFile As Boolean = True) As List(Of GetProjectAllResxXmlFileName_Info)
        Dim _ret As New List(Of GetProjectAllResxXmlFileName_Info)

        Dim dirParth = Path.GetDirectoryName(FileName)

        Dim xmlDoc = New XmlDocument()
        xmlDoc.LoadXml(File.ReadAllText(FileName, Encoding.UTF8))

        Dim xmlNodes = xmlDoc.GetElementsByTagName(StringDecoder._518)

        Dim xpath As String = String.Empty

        For Each itm As XmlNode In xmlNodes
            ' Elements without the path attribute are skipped rather than raising a null
            ' reference.
            If IsNothing(itm.Attributes(StringDecoder._519)) Then
                Continue For
            End If
            xpath = itm.Attributes(StringDecoder._519).Value
            ' Any path containing the marker string is excluded outright, before the
            ' multi-language check.
            If xpath.IndexOf(StringDecoder.DecodeText072) > -1 Then
                Continue For
            Else
                ' With the default True, paths that TaskCommon.IsMuLangResxFile accepts are also
                ' dropped; passing False keeps them.
                If IsAssMulangResxFile Then
                    If TaskCommon.IsMuLangResxFile(xpath) Then
                        Continue For
                    End If
                End If

                ' The type name comes from the first child, so childless entries cannot be
                ' described and are skipped.
                If itm.ChildNodes.Count <= 0 Then
                    Continue For
                End If
                ' Only the first child's text is used; for example "Res.Designer.vb" gives
                ' TypleFileName "Res.Designer" and, after a second strip, TypleName "Res", while
                ' "Form1.vb" gives "Form1" for both.
                Dim TypleFileName = itm.ChildNodes(0).InnerText
                TypleFileName = Path.GetFileNameWithoutExtension(TypleFileName)

                ' ResxFilePath joins the project folder, the separator constant and the relative
                ' path; ResxFileName keeps the relative path as written in the project.
                Dim fiel As New GetProjectAllResxXmlFileName_Info With {
                    .ResxFilePath = dirParth & StringDecoder._269 & xpath,
                    .ResxFileName = xpath,
                    .TypleFileName = TypleFileName,
                    .TypleName = Path.GetFileNameWithoutExtension(TypleFileName)
                }

                _ret.Add(fiel)
            End If
        Next
        Return _ret
    End Function

    ''' <summary>
    ''' Copies the inner XML of each named data element in the target onto the same-named element of
    ''' the source, then writes the source document over the target file.
    ''' </summary>
    Public Shared Sub ResxXmlFileSyn_(VSourcesFile As String, TagFile As String)
        Dim xmlSource = New XmlDocument()
        xmlSource.LoadXml(File.ReadAllText(VSourcesFile, Encoding.UTF8))

        Dim xmlTag = New XmlDocument()
        xmlTag.LoadXml(File.ReadAllText(TagFile, Encoding.UTF8))

        ' Identical documents return at once, so the target file is not rewritten at all.
        If xmlSource.OuterXml.Equals(xmlTag.OuterXml) Then Return

        Dim IsFind = False
        Dim strName = String.Empty

        ' Both documents are searched under the first node the XPath constant selects; element
        ' names are lowercased before being compared with the data-element name.
        For Each tagNode As XmlNode In xmlTag.SelectNodes(StringDecoder._523)(0).ChildNodes
            If tagNode.Name.ToLower() <> StringDecoder._521 Then
            Else
                If IsNothing(tagNode) OrElse IsNothing(tagNode.Attributes(StringDecoder._522)) Then
                    Continue For
                End If
                strName = tagNode.Attributes(StringDecoder._522).Value
                IsFind = False

                For Each srcNode As XmlNode In xmlSource.SelectNodes(StringDecoder._523)(0).ChildNodes
                    If srcNode.Name.ToLower() <> StringDecoder._521 Then
                    ElseIf srcNode.Attributes(StringDecoder._522).Value = strName Then
                        If srcNode.InnerXml <> tagNode.InnerXml Then
                            srcNode.InnerXml = tagNode.InnerXml
                            ' The inner loop stops only after a change; when the values already
                            ' match it keeps scanning the remaining source elements.
                            Exit For
                        End If
                    End If
                Next
            End If
        Next

        ' The saved result is the source document carrying the target's values, not the original
        ' target document.
        xmlSource.Save(TagFile)
    End Sub

    ''' <summary>
    ''' Rebuilds the source document's data elements according to each element's sync rule, then
    ''' saves the result over the target file.
    ''' </summary>
    Public Shared Sub ResxXmlFileSyn(VSourcesFile As String, TagFile As String)
        Dim cnt = File.ReadAllText(VSourcesFile, Encoding.UTF8)

        Dim xmlOld = New XmlDocument()
        xmlOld.LoadXml(File.ReadAllText(VSourcesFile, Encoding.UTF8))

        Dim OldResxAllDataElement As New List(Of XmlNode)
        Dim Old_CmncAllElmtHasDeleted = False
        ' Removing a child while enumerating ChildNodes breaks the enumeration, so each pass
        ' removes one data element and restarts, ending when a full pass finds none; the collected
        ' list keeps the original order.
        While Not Old_CmncAllElmtHasDeleted
            Old_CmncAllElmtHasDeleted = True
            For Each itmX As XmlNode In xmlOld.DocumentElement.ChildNodes
                If itmX.Name = StringDecoder._521 Then
                    OldResxAllDataElement.Add(itmX)
                    xmlOld.DocumentElement.RemoveChild(itmX)
                    Old_CmncAllElmtHasDeleted = False
                    Exit For
                End If
            Next
        End While

        ' A missing target file yields an empty list, so every AllSyn element falls back to the
        ' source copy below.
        Dim NewResxAllDataElement As List(Of XmlNode) = GetResxAllDataElement(TagFile)

        Dim ResxSynTypeData As ResxSynTypeData = Nothing
        Dim Old_ImportNode As XmlNode = Nothing
        Dim Old_ImportNodeIsTH As Boolean
        ' Elements for which IsExistsAllowSynTypeListIn returns Nothing are never appended back,
        ' so they are missing from the saved file.
        For Each itm As XmlNode In OldResxAllDataElement
            ResxSynTypeData = ResxFileAllowSynType.IsExistsAllowSynTypeListIn(itm)

            If IsNothing(ResxSynTypeData) Then
                Continue For
            Else
                Select Case ResxSynTypeData.Mode
                    ' Hide keeps the source element, sets its flag to False and records its
                    ' current value as source text if none is stored yet.
                    Case ResxSynTypeDataMode.Hide : ResxXmlFileSyn_AddSetAttr(itm, False)
                        ResxXmlFileSyn_AddSoucesAttr(itm)
                        xmlOld.DocumentElement.AppendChild(itm)
                    Case ResxSynTypeDataMode.AllSyn
                        ' Finds the target element with the same name attribute; it belongs to
                        ' another document and has to be imported deeply before xmlOld can append
                        ' it, or AppendChild throws.
                        Old_ImportNode = ResxXmlFileSyn_ListXmlNode(NewResxAllDataElement, itm.Attributes(StringDecoder._522).Value)
                        If Not IsNothing(Old_ImportNode) Then
                            Old_ImportNode = xmlOld.ImportNode(Old_ImportNode, True)
                            ' The target's own flag is kept (False when absent), so a flag already
                            ' True in the target survives the re-sync.
                            Old_ImportNodeIsTH = ResxXmlFileSyn_GetetAttr(Old_ImportNode, False)
                            ResxXmlFileSyn_AddSetAttr(Old_ImportNode, Old_ImportNodeIsTH)
                            ' The source-text attribute is added only when the imported copy lacks
                            ' one, so a value recorded earlier is not overwritten.
                            ResxXmlFileSyn_AddSoucesAttr(Old_ImportNode)
                            xmlOld.DocumentElement.AppendChild(Old_ImportNode)
                        Else
                            ' With no counterpart in the target, the source element is kept as it
                            ' is under the Hide rules.
                            ResxXmlFileSyn_AddSetAttr(itm, False)
                            ResxXmlFileSyn_AddSoucesAttr(itm)
                            xmlOld.DocumentElement.AppendChild(itm)
                        End If
                End Select
            End If
        Next

        Module1.FunHelper.ResxXmlSaveToFile(TagFile, xmlOld)
    End Sub

    ''' <summary>
    ''' Gte Resx Source Nodes 资源源，获取所有配置节点资源源
    ''' </summary>
    Public Shared Function GetResxAllDataElement(TagFile As String) As List(Of XmlNode)
        ' Returns the root's direct children that have the data-element name, or an empty list
        ' when the file is missing; the nodes stay owned by their loaded document, so callers must
        ' import them before inserting them elsewhere.
        Dim _ret As New List(Of XmlNode)
        If Not File.Exists(TagFile) Then Return _ret
        Dim xmlDoc = New XmlDocument()
        ' XmlDocument.Load takes the encoding from the file's declaration, unlike the UTF-8 text
        ' reads used by the other methods here.
        xmlDoc.Load(TagFile)

        For Each nde As XmlNode In xmlDoc.DocumentElement.ChildNodes
            If nde.Name = StringDecoder._521 Then
                _ret.Add(nde)
            End If
        Next

        Return _ret
    End Function

    ''' <summary>
    ''' Creates the flag attribute or overwrites it with CStr(IsTh), which is "True" or "False".
    ''' </summary>
    Public Shared Sub ResxXmlFileSyn_AddSetAttr(ByRef TagFile As XmlNode, IsTh As Boolean)
        If IsNothing(TagFile.Attributes(StringDecoder.DecodedText120)) Then
            Dim atrrNm = TagFile.OwnerDocument.CreateAttribute(StringDecoder.DecodedText120)
            atrrNm.Value = CStr(IsTh)
            TagFile.Attributes.Append(atrrNm)
        Else
            TagFile.Attributes(StringDecoder.DecodedText120).Value = CStr(IsTh)
        End If
    End Sub

    ''' <summary>
    ''' Reads the flag back with CBool, so "True" and "False" round-trip; a missing attribute gives
    ''' the default, and text CBool cannot convert throws InvalidCastException.
    ''' </summary>
    Public Shared Function ResxXmlFileSyn_GetetAttr(ByRef TagFile As XmlNode, Optional DefaultIszh As Boolean = False) As Boolean
        If IsNothing(TagFile.Attributes(StringDecoder.DecodedText120)) Then
            Return DefaultIszh
        End If
        Return CBool(TagFile.Attributes(StringDecoder.DecodedText120).Value)
    End Function

    ''' <summary>
    ''' Unlike the one-argument overload, this one writes every time, creating or replacing the
    ''' attribute; the empty default clears any stored text.
    ''' </summary>
    Public Shared Sub ResxXmlFileSyn_AddSoucesAttr(ByRef TagFile As XmlNode, Optional VConent As String = "")
        If IsNothing(TagFile.Attributes(StringDecoder._369)) Then
            Dim atrrNm = TagFile.OwnerDocument.CreateAttribute(StringDecoder._369)
            ' HTML-encoding the text means "a<b" is stored as "a&lt;b", and
            ' ResxXmlFileSyn_GetetSouAttr decodes it back.
            atrrNm.Value = HttpUtility.HtmlEncode(VConent)
            TagFile.Attributes.Append(atrrNm)
        Else
            TagFile.Attributes(StringDecoder._369).Value = HttpUtility.HtmlEncode(VConent)
        End If
    End Sub

    ''' <summary>
    ''' Returns the HTML-decoded source text, or the default when the attribute is absent.
    ''' </summary>
    Public Shared Function ResxXmlFileSyn_GetetSouAttr(ByRef TagFile As XmlNode, Optional DefaultIszh As String = "") As String
        If IsNothing(TagFile.Attributes(StringDecoder._369)) Then
            Return DefaultIszh
        End If
        Return HttpUtility.HtmlDecode(TagFile.Attributes(StringDecoder._369).Value)
    End Function

    ''' <summary>
    ''' A call with one argument binds to this overload rather than the optional-parameter one, and
    ''' it only adds the attribute when missing, so the first recorded value is kept.
    ''' </summary>
    Public Shared Sub ResxXmlFileSyn_AddSoucesAttr(ByRef TagFile As XmlNode)
        If IsNothing(TagFile.Attributes(StringDecoder._369)) Then
            Dim atrrNm = TagFile.OwnerDocument.CreateAttribute(StringDecoder._369)
            atrrNm.Value = HttpUtility.HtmlEncode(ResxFileSyn.GetXmlElmentValue(TagFile))
            TagFile.Attributes.Append(atrrNm)
        End If
    End Sub

    ''' <summary>
    ''' Linear search returning the first node whose name attribute equals VProerty, or Nothing;
    ''' each node in the list is expected to carry that attribute.
    ''' </summary>
    Public Shared Function ResxXmlFileSyn_ListXmlNode(TagFile As List(Of XmlNode), VProerty As String) As XmlNode
        For Each item As XmlNode In TagFile
            If item.Attributes(StringDecoder._522).Value = VProerty Then
                Return item
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Replaces every child of Old with a single new element whose text is VConent; InnerText
    ''' escapes markup characters.
    ''' </summary>
    Public Shared Sub ResxXmlFileSyn_AddSetValue(ByRef Old As XmlNode, Optional VConent As String = "")
        Dim xmlAttr_ = Old.OwnerDocument.CreateElement(StringDecoder._355)
        xmlAttr_.InnerText = VConent

        ' 移除旧的子节点
        While Old.ChildNodes.Count > 0
            ' ChildNodes is live, so the first child is removed repeatedly until none remain.
            Old.RemoveChild(Old.ChildNodes.Item(0))
        End While
        Old.AppendChild(xmlAttr_)
    End Sub

    ''' <summary>
    ''' Starts the program named by the constant with redirected input and output, writes the
    ''' command and then a second line to its standard input, and returns all of its standard
    ''' output.
    ''' </summary>
    Private Shared Function ExcuteCmd(command As String) As String
        Dim result As String = String.Empty
        Dim p = New Process()

        With p
            With .StartInfo
                .CreateNoWindow = True
                .FileName = StringDecoder.DecodeText21
                .RedirectStandardInput = True
                .RedirectStandardOutput = True
                .UseShellExecute = False
                .Arguments = String.Empty
                .WorkingDirectory = Environment.GetFolderPath(Environment.SpecialFolder.System)
                ' Output is decoded with the system's default ANSI code page.
                .StandardOutputEncoding = Encoding.[Default]
            End With
            Try

                .Start()
                .StandardInput.WriteLine(command)
                .StandardInput.WriteLine(StringDecoder.DecodeText152)
                ' ReadToEnd returns only once the process closes its output, so the call blocks
                ' until the program exits; standard error is not redirected and is left out of the
                ' result.
                result = .StandardOutput.ReadToEnd()
                .WaitForExit()

            Catch ex As Win32Exception
                ' When the program cannot be started, the exception text is returned instead, and
                ' callers log it as tool output.
                result = ex.ToString()
            Finally
                .Dispose()
            End Try
        End With
        Return result
    End Function

    ''' <summary>
    ''' Opens the file as a compiled .resources set; the returned ResourceSet holds the file and is
    ''' the caller's to dispose.
    ''' </summary>
    Public Shared Function ReadResources(VFilePath As String) As ResourceSet
        Dim Sets As New ResourceSet(VFilePath)

        Return Sets
    End Function

    ' 读取resx.xml 文件
    Public Shared Function ReadResxFiel(VFilePath As String) As ResXResourceReader
        ' Prints each entry's key and value, then returns the already-enumerated reader, which the
        ' caller must dispose.
        Dim reader = New ResXResourceReader(VFilePath)

        For Each ind As Object In reader

            Dim nd As DictionaryEntry

            If IsNothing(ind) Then
                nd = Nothing
            Else
                nd = ind
            End If


            Console.WriteLine(nd.Key.ToString() & StringDecoder._536 & Convert.ToString(nd.Value))
        Next

        Return reader
    End Function

    ' 获取resx.xml文字
    Public Function GenResx(ByRef vinfo As KeyValuePair(Of String, String)()) As String
        ' Builds resx text from fragment constants: the first occurrence of a key wins and later
        ' duplicates are skipped; values are escaped with SecurityElement.Escape, but keys are
        ' inserted as they are.
        Dim Content = String.Empty
        Dim HadNm = New HashSet(Of String)

        For Each item In vinfo
            If Not HadNm.Add(item.Key) Then
                Continue For
            End If
            ' For example, the pairs ("A","x<y") and ("A","z") produce one fragment for key A with
            ' value "x&lt;y"; text is joined by repeated concatenation, so cost grows with the
            ' square of the output size.
            Content &= StringDecoder._537 & item.Key & StringDecoder._538 & System.Security.SecurityElement.Escape(item.Value) & StringDecoder._539
        Next

        Dim ret = StringDecoder.DecodeText69 & Content & StringDecoder._541
        Return ret
    End Function

    ''' <summary>
    ''' Success is judged only by SaveFileName existing after the tool runs, so a file left from an
    ''' earlier run also counts as success; on failure the tool output is logged.
    ''' </summary>
    Public Shared Function GenResourcesFile(ResXXmlFilePath As String, SaveFileName As String) As Boolean
        Dim Commd = StringDecoder._493 & Application.StartupPath & StringDecoder.DecodedText031
        ' The template receives the quoted tool path under the startup folder, the input resx path
        ' and the output path as placeholders 0 to 2.
        Dim command As String = String.Format(StringDecoder.DecodedText138, Commd, ResXXmlFilePath, SaveFileName)
        Dim outStr As String = ExcuteCmd(command)
        Console.WriteLine(outStr)

        If File.Exists(SaveFileName) Then
            Return True
        Else
            Call Mlog.WriteLog(StringDecoder._526, outStr, TextLog.ShowLogType.Normal)
            Return False
        End If
    End Function

    ''' <summary>
    ''' Builds the output name from RootNamespace, ResTypeName and LangName joined by the separator
    ''' constant plus a suffix, skipping blank parts; for example "App", "Form1", "de" gives
    ''' App·Form1·de plus the suffix, and a blank namespace gives Form1·de plus the suffix.
    ''' </summary>
    Public Shared Function GenResourcesFile(ResXXmlFilePath As String, RootNamespace As String, ResTypeName As String, LangName As String, SaveDir As String) As Boolean
        Dim strResTypeName = String.Empty
        If Not String.IsNullOrWhiteSpace(RootNamespace) Then
            strResTypeName &= RootNamespace & StringDecoder._260
        End If

        If Not String.IsNullOrWhiteSpace(ResTypeName) Then
            strResTypeName &= ResTypeName & StringDecoder._260
        End If
        strResTypeName = strResTypeName & LangName & StringDecoder.DecodedText160

        Dim Commd = StringDecoder._493 & Application.StartupPath & StringDecoder.DecodedText031
        ' The full output path is SaveDir, the path separator constant and the built name, and
        ' that same path is checked for existence below.
        strResTypeName = SaveDir & StringDecoder._269 & strResTypeName
        Dim command As String = String.Format(StringDecoder.DecodedText138, Commd, ResXXmlFilePath, strResTypeName)
        Dim outStr As String = ExcuteCmd(command)
        Console.WriteLine(outStr)

        If File.Exists(strResTypeName) Then
            Return True
        Else
            Call Mlog.WriteLog(StringDecoder._528, outStr, TextLog.ShowLogType.Normal)
            Return False
        End If
    End Function

    ''' <summary>
    ''' Links the given files into one output for language Lan; each file is wrapped in its own
    ''' prefix and suffix fragments, and the key-file and version fragments stay empty when their
    ''' arguments are blank, so those template slots expand to nothing.
    ''' </summary>
    Public Shared Function GenAtttachResourcesDll(FileName As String(), Lan As String, SaveFilePath As String, Optional Version As String = "", Optional SnkSignFile As String = "") As Boolean
        Dim Commd = StringDecoder._493 & Application.StartupPath & StringDecoder.DecodedText187
        Dim Files = String.Empty

        For Each f In FileName
            Files &= StringDecoder._530 & f & StringDecoder.DecodeString091
        Next

        Dim KeySignFile = String.Empty
        If Not String.IsNullOrWhiteSpace(SnkSignFile) Then
            KeySignFile = StringDecoder._532 & SnkSignFile & StringDecoder._493
        End If

        Dim str_Version = String.Empty
        If Not String.IsNullOrWhiteSpace(Version) Then
            str_Version = StringDecoder._533 & Version & StringDecoder._493
        End If

        ' The six values fill placeholders 0 to 5 of the template, and success is again judged by
        ' whether SaveFilePath exists.
        Dim command As String = String.Format(StringDecoder.DecodedText058, Commd, Files, Lan, SaveFilePath, KeySignFile, str_Version)
        Dim outStr As String = ExcuteCmd(command)
        Console.WriteLine(outStr)

        If File.Exists(SaveFilePath) Then
            Return True
        Else
            Call Mlog.WriteLog(StringDecoder._535, outStr, TextLog.ShowLogType.Normal)
            Return False
        End If
    End Function

    ' 查找语言编码
    Public Shared Function GetLanguageName() As String()
        ' Prints a padded table of every neutral culture and returns their names; the list
        ' includes the invariant culture, whose name is empty.
        Dim ListAllLanguage As New List(Of String)
        Console.WriteLine(StringDecoder.DecodeText094)
        For Each ci As CultureInfo In CultureInfo.GetCultures(CultureTypes.NeutralCultures)
            Console.Write(ci.Name.PadRight(15, " "c))
            Console.Write(ci.TwoLetterISOLanguageName.PadRight(15, " "c))
            Console.Write(ci.ThreeLetterISOLanguageName.PadRight(15, " "c))
            Console.Write(ci.ThreeLetterWindowsLanguageName.PadRight(15, " "c))
            Console.Write(ci.EnglishName.PadRight(35, " "c))
            Console.WriteLine(ci.DisplayName)
            ListAllLanguage.Add(ci.Name)
        Next
        Return ListAllLanguage.ToArray
    End Function

    ' 获取所有语言名
    Public Shared Function GetAllRegionNameAllInfo() As List(Of LangInfo)
        ' Skips the invariant culture's empty name; several neutral cultures share a two-letter
        ' code, such as zh-Hans and zh-Hant both giving "zh", so codes can repeat in the result.
        Dim _ret As New List(Of LangInfo)

        For Each ci As CultureInfo In CultureInfo.GetCultures(CultureTypes.NeutralCultures)
            If String.IsNullOrEmpty(ci.Name) Then
            Else
                Try
                    _ret.Add(New LangInfo(ci.TwoLetterISOLanguageName, ci.DisplayName))
                Catch ex As Exception

                End Try
            End If
        Next
        Return _ret
    End Function

    ' 获取所有语言名
    Public Shared Function GetAllRegionNameAllInfo_ISO3166() As List(Of LangInfo)
        ' Each region name in the fixed table yields at most one entry; the dictionary's only role
        ' is to make a repeated name fail on its second Add.
        Dim _ret As New List(Of LangInfo)

        Dim regionNames As String() = New String() {
                        StringDecoder._542, StringDecoder.DecodeString077, StringDecoder._544, StringDecoder._545, StringDecoder._546, StringDecoder._547, StringDecoder._548, StringDecoder._549, StringDecoder._550, StringDecoder._551, StringDecoder._552, StringDecoder.DecodedText097, StringDecoder.DecodedText157, StringDecoder.DecodeString034, StringDecoder._556, StringDecoder._557,
        StringDecoder._558, StringDecoder._559, StringDecoder.DecodeString106, StringDecoder._561, StringDecoder.DecodeText025, StringDecoder.DecodeText150, StringDecoder._564, StringDecoder._502, StringDecoder._565, StringDecoder._566, StringDecoder._567, StringDecoder._568, StringDecoder._569, StringDecoder._570, StringDecoder.DecodeString046, StringDecoder._572,
        StringDecoder._573, StringDecoder.DecodeText29, StringDecoder._574, StringDecoder._575, StringDecoder._576, StringDecoder._577, StringDecoder._578, StringDecoder._579, StringDecoder._580, StringDecoder._581, StringDecoder._582, StringDecoder._583, StringDecoder._584, StringDecoder._585, StringDecoder.DecodeString026, StringDecoder._587,
        StringDecoder._588, StringDecoder._589, StringDecoder._590, StringDecoder._591, StringDecoder._592, StringDecoder.DecodedText189, StringDecoder._594, StringDecoder._595, StringDecoder.DecodedText182, StringDecoder.DecodeText9, StringDecoder._598, StringDecoder.DecodeString035, StringDecoder._600, StringDecoder._601, StringDecoder._602, StringDecoder._603,
        StringDecoder._604, StringDecoder._605, StringDecoder._606, StringDecoder._607, StringDecoder._608, StringDecoder._609, StringDecoder.DecodedText161, StringDecoder._611, StringDecoder._612, StringDecoder._613, StringDecoder.DecodedText153, StringDecoder._615, StringDecoder._616, StringDecoder._617, StringDecoder._618, StringDecoder._619,
        StringDecoder._620, StringDecoder._621, StringDecoder._622, StringDecoder._623, StringDecoder._624, StringDecoder._625, StringDecoder._626, StringDecoder._503, StringDecoder._627, StringDecoder.DecodeText114, StringDecoder._629, StringDecoder._630, StringDecoder._631, StringDecoder._632, StringDecoder._633, StringDecoder.DecodeString054,
        StringDecoder._635, StringDecoder._636, StringDecoder._637, StringDecoder.DecodeText011, StringDecoder._639, StringDecoder.DecodedText017, StringDecoder._641, StringDecoder.DecodeString089, StringDecoder._643, StringDecoder.DecodeString079, StringDecoder.DecodeText024, StringDecoder._646, StringDecoder._647, StringDecoder._648
        }
        Dim regionInfos As Dictionary(Of String, RegionInfo) = New Dictionary(Of String, RegionInfo)()

        For Each regionName As String In regionNames

            Try
                ' Any failure drops just that region: an unknown name, a name already added, or a
                ' region with no matching specific culture.
                regionInfos.Add(regionName, New RegionInfo(regionName))
                Dim cultureInfo = GetRegionCulture(regionName)
                ' The entry carries the language code and display name of the region's first
                ' matching specific culture, so different regions can produce the same code.
                _ret.Add(New LangInfo(cultureInfo.TwoLetterISOLanguageName, cultureInfo.DisplayName))
            Catch ex As Exception
                ' IGNORE
            End Try
        Next

        Return _ret
    End Function

    Private Shared Function GetRegionCulture(regionName As String) As CultureInfo
        ' Normalizes the region through RegionInfo, so a name it rejects throws ArgumentException
        ' out of this method.
        Dim regionCode = New RegionInfo(regionName).TwoLetterISORegionName
        ' Specific cultures are scanned in catalog order and the first culture whose region
        ' matches wins; cultures that RegionInfo cannot build are skipped, and Nothing is returned
        ' when none match.
        For Each ci As CultureInfo In CultureInfo.GetCultures(CultureTypes.SpecificCultures)
            Try
                If New RegionInfo(ci.Name).TwoLetterISORegionName = regionCode Then Return ci
            Catch ex As ArgumentException
            End Try
        Next
        Return Nothing
    End Function

    Public Shared Function GetLanguageName_ISO3166() As String()
        ' Same table and filtering as GetAllRegionNameAllInfo_ISO3166, but it returns full culture
        ' names and prints each name with its display name.
        Dim _ret As New List(Of String)

        Dim regionNames As String() = New String() {
                        StringDecoder._542, StringDecoder.DecodeString077, StringDecoder._544, StringDecoder._545, StringDecoder._546, StringDecoder._547, StringDecoder._548, StringDecoder._549, StringDecoder._550, StringDecoder._551, StringDecoder._552, StringDecoder.DecodedText097, StringDecoder.DecodedText157, StringDecoder.DecodeString034, StringDecoder._556, StringDecoder._557,
        StringDecoder._558, StringDecoder._559, StringDecoder.DecodeString106, StringDecoder._561, StringDecoder.DecodeText025, StringDecoder.DecodeText150, StringDecoder._564, StringDecoder._502, StringDecoder._565, StringDecoder._566, StringDecoder._567, StringDecoder._568, StringDecoder._569, StringDecoder._570, StringDecoder.DecodeString046, StringDecoder._572,
        StringDecoder._573, StringDecoder.DecodeText29, StringDecoder._574, StringDecoder._575, StringDecoder._576, StringDecoder._577, StringDecoder._578, StringDecoder._579, StringDecoder._580, StringDecoder._581, StringDecoder._582, StringDecoder._583, StringDecoder._584, StringDecoder._585, StringDecoder.DecodeString026, StringDecoder._587,
        StringDecoder._588, StringDecoder._589, StringDecoder._590, StringDecoder._591, StringDecoder._592, StringDecoder.DecodedText189, StringDecoder._594, StringDecoder._595, StringDecoder.DecodedText182, StringDecoder.DecodeText9, StringDecoder._598, StringDecoder.DecodeString035, StringDecoder._600, StringDecoder._601, StringDecoder._602, StringDecoder._603,
        StringDecoder._604, StringDecoder._605, StringDecoder._606, StringDecoder._607, StringDecoder._608, StringDecoder._609, StringDecoder.DecodedText161, StringDecoder._611, StringDecoder._612, StringDecoder._613, StringDecoder.DecodedText153, StringDecoder._615, StringDecoder._616, StringDecoder._617, StringDecoder._618, StringDecoder._619,
        StringDecoder._620, StringDecoder._621, StringDecoder._622, StringDecoder._623, StringDecoder._624, StringDecoder._625, StringDecoder._626, StringDecoder._503, StringDecoder._627, StringDecoder.DecodeText114, StringDecoder._629, StringDecoder._630, StringDecoder._631, StringDecoder._632, StringDecoder._633, StringDecoder.DecodeString054,
        StringDecoder._635, StringDecoder._636, StringDecoder._637, StringDecoder.DecodeText011, StringDecoder._639, StringDecoder.DecodedText017, StringDecoder._641, StringDecoder.DecodeString089, StringDecoder._643, StringDecoder.DecodeString079, StringDecoder.DecodeText024, StringDecoder._646, StringDecoder._647, StringDecoder._648
        }
        Dim regionInfos As Dictionary(Of String, RegionInfo) = New Dictionary(Of String, RegionInfo)()

        For Each regionName As String In regionNames

            Try
                regionInfos.Add(regionName, New RegionInfo(regionName))
                Dim cultureInfo = GetRegionCulture(regionName)
                Console.WriteLine(cultureInfo.Name & StringDecoder.DecodedText156 & cultureInfo.DisplayName)
                _ret.Add(cultureInfo.Name)
            Catch ex As Exception
                ' IGNORE
            End Try
        Next

        Return _ret.ToArray
    End Function

    ' 查找语言编码
    Public Shared Function GetAllRegionName_ISO3166() As String()
        ' Returns the fixed region table unchanged, including any repeated or unsupported names.
        Dim regionNames As String() = New String() {
                        StringDecoder._542, StringDecoder.DecodeString077, StringDecoder._544, StringDecoder._545, StringDecoder._546, StringDecoder._547, StringDecoder._548, StringDecoder._549, StringDecoder._550, StringDecoder._551, StringDecoder._552, StringDecoder.DecodedText097, StringDecoder.DecodedText157, StringDecoder.DecodeString034, StringDecoder._556, StringDecoder._557,
        StringDecoder._558, StringDecoder._559, StringDecoder.DecodeString106, StringDecoder._561, StringDecoder.DecodeText025, StringDecoder.DecodeText150, StringDecoder._564, StringDecoder._502, StringDecoder._565, StringDecoder._566, StringDecoder._567, StringDecoder._568, StringDecoder._569, StringDecoder._570, StringDecoder.DecodeString046, StringDecoder._572,
        StringDecoder._573, StringDecoder.DecodeText29, StringDecoder._574, StringDecoder._575, StringDecoder._576, StringDecoder._577, StringDecoder._578, StringDecoder._579, StringDecoder._580, StringDecoder._581, StringDecoder._582, StringDecoder._583, StringDecoder._584, StringDecoder._585, StringDecoder.DecodeString026, StringDecoder._587,
        StringDecoder._588, StringDecoder._589, StringDecoder._590, StringDecoder._591, StringDecoder._592, StringDecoder.DecodedText189, StringDecoder._594, StringDecoder._595, StringDecoder.DecodedText182, StringDecoder.DecodeText9, StringDecoder._598, StringDecoder.DecodeString035, StringDecoder._600, StringDecoder._601, StringDecoder._602, StringDecoder._603,
        StringDecoder._604, StringDecoder._605, StringDecoder._606, StringDecoder._607, StringDecoder._608, StringDecoder._609, StringDecoder.DecodedText161, StringDecoder._611, StringDecoder._612, StringDecoder._613, StringDecoder.DecodedText153, StringDecoder._615, StringDecoder._616, StringDecoder._617, StringDecoder._618, StringDecoder._619,
        StringDecoder._620, StringDecoder._621, StringDecoder._622, StringDecoder._623, StringDecoder._624, StringDecoder._625, StringDecoder._626, StringDecoder._503, StringDecoder._627, StringDecoder.DecodeText114, StringDecoder._629, StringDecoder._630, StringDecoder._631, StringDecoder._632, StringDecoder._633, StringDecoder.DecodeString054,
        StringDecoder._635, StringDecoder._636, StringDecoder._637, StringDecoder.DecodeText011, StringDecoder._639, StringDecoder.DecodedText017, StringDecoder._641, StringDecoder.DecodeString089, StringDecoder._643, StringDecoder.DecodeString079, StringDecoder.DecodeText024, StringDecoder._646, StringDecoder._647, StringDecoder._648
        }

        Return regionNames
    End Function

    ' 通过ISO3166语言名获取国家编码
    Public Shared Function GetRegionName_ISO3166(LanguageName As String) As String
        ' RegionInfo needs a specific culture's LCID, so a neutral name such as "de" throws
        ' ArgumentException, while "de-AT" returns "AT".
        Dim cultureInfo = New CultureInfo(LanguageName)
        Dim regionInfo = New RegionInfo(cultureInfo.LCID)
        Return regionInfo.TwoLetterISORegionName
    End Function

    ' 通过ISO3166语言名获取国家描述
    Public Shared Function GetRegionNameDs_ISO3166(LanguageName As String) As String
        ' Same lookup as GetRegionName_ISO3166 but returns the region's display name, with the
        ' same exception for neutral culture names.
        Dim cultureInfo = New CultureInfo(LanguageName)
        Dim regionInfo = New RegionInfo(cultureInfo.LCID)
        Return regionInfo.DisplayName
    End Function

End Class
End Namespace
