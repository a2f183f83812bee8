' Shared helpers built on Roslyn and file I/O. They check whether a syntax node sits under an
' ancestor of a given kind that binds to an expected symbol, make numbered backup copies of files,
' test paths against the configured FileCodeScan_AssList, and read scan settings such as the
' newline style, the global-using text and the target framework version. Most of them read their
' settings from Arh.VCurrentOpPara, so that object must be filled before they run. Methods that
' wrap their work in Try log the failure through WriteLog and return False, an empty string,
' Nothing or 0 instead of throwing.
Imports BNBaseSharedLib
Imports Microsoft.CodeAnalysis
Imports GalmeRen.StringExtensions
Imports MultiLangDll.StringExtensions

Public Class BaseCommon

    ''' <summary>
    ''' 验证上级节点是否为指定类型 由于Null类型再Parent搜索不到所以采用VerifyKind验证
    ''' </summary>
    ''' <param name="VMetadataName">验证名称</param>
    ''' <param name="VParentLevel">检测上级数0无限制</param>
    ''' <param name="VKind">验证类型 指定CDK类型 0无效</param>
    ''' <returns></returns>
    Public Shared Function VerifyParentType(ByRef node As SyntaxNode, ByRef vSemanticModel As SemanticModel, VErifyTypeName As String, VMetadataName As String, VParentLevel As Integer, VKind As Integer) As Boolean
        ' Delegates the ancestor walk to VerifyParentTypeVB, then logs the outcome with the node's
        ' language, its span start and length run together without a separator, and its full text.
        Dim reVal As Boolean = False

        reVal = VerifyParentTypeVB(node, vSemanticModel, VErifyTypeName, VMetadataName, VParentLevel, VKind)
        WriteLog("Verify:" & node.Language & reVal.ToString & ":" & node.GetLocation.SourceSpan.Start.ToString & node.GetLocation.SourceSpan.Length.ToString & ":" & node.ToFullString, ShowLogType.Warning)
        Return reVal
    End Function
    ''' <summary>
    ''' Walks up from node.Parent, counting levels from 1, and decides on the first ancestor whose
    ''' RawKind equals VKind. Every branch inside that match returns, so ancestors further up are
    ''' never examined, even when the first match fails a name check. Reaching the root without a
    ''' kind match returns False.
    ''' </summary>
    Private Shared Function VerifyParentTypeVB(ByRef node As SyntaxNode, ByRef vSemanticModel As SemanticModel, VErifyTypeName As String, VMetadataName As String, VParentLevel As Integer, VKind As Integer) As Boolean

        Dim VSymbolInfo As New SymbolInfo
        Dim vSymbol As ISymbol = Nothing
        Dim temp = node.Parent
        Dim VSearchLevel As Integer = 0

        While Not IsNothing(temp)
            VSearchLevel += 1
            ' With VParentLevel 2, the parent and the grandparent are checked, and reaching a
            ' third ancestor returns False; a value of 0 or less walks to the root.
            If VParentLevel > 0 AndAlso VSearchLevel > VParentLevel Then Return False

            If temp.RawKind = VKind Then
                Try
                    ' Binds the ancestor itself, not the starting node; Symbol is Nothing when
                    ' binding fails or yields only candidates, and that counts as no match.
                    VSymbolInfo = vSemanticModel.GetSymbolInfo(temp)
                    vSymbol = VSymbolInfo.Symbol
                    WriteLog("Verify:" & VSearchLevel.ToString() & ":" & node.ToFullString, ShowLogType.Debug)
                    If (IsNothing(VSymbolInfo) OrElse IsNothing(vSymbol)) Then
                        Return False
                    End If
                    ' Compares the full display string of the containing type exactly, and only
                    ' when a type name is given; a symbol with no containing type throws here and
                    ' ends in the Catch with False.
                    If Not IsNothing(VErifyTypeName) AndAlso Not String.IsNullOrWhiteSpace(VErifyTypeName) AndAlso vSymbol.ContainingType.ToDisplayString <> VErifyTypeName Then
                        WriteLog("ErifyTypeName:False:" & vSymbol.ToString & ":" & VErifyTypeName, ShowLogType.Debug)
                        Return False
                    End If
                    ' MetadataName is compared case-sensitively; for a generic type symbol it
                    ' carries the arity suffix, e.g. List`1, so a bare name does not match it.
                    If Not IsNothing(VMetadataName) AndAlso Not String.IsNullOrWhiteSpace(VMetadataName) AndAlso vSymbol.MetadataName <> VMetadataName Then
                        WriteLog("MetadataName:False:" & vSymbol.ToString & ":" & VMetadataName, ShowLogType.Debug)
                        Return False
                    End If
                    Return True
                Catch ex As Exception
                    WriteLog("Er058080203272", ex, ShowLogType.Debug)
                    Return False
                End Try
            Else
                WriteLog("RawKind:Fail NK:" & temp.RawKind.ToString & ":VK:" & VKind.ToString & ":S" & temp.GetLocation.SourceSpan.Start.ToString & ":" & temp.GetLocation.SourceSpan.Length.ToString, ShowLogType.Debug)
            End If
            temp = temp.Parent
        End While

        Return False
    End Function
    ''' <summary>
    ''' Copies an existing file to a fresh backup path and returns that path; a missing source or
    ''' any failure returns an empty string, and the failure is logged.
    ''' </summary>
    Public Shared Function FileBak(FilePath As String) As String
        Dim bakstr As String = ""
        Try
            If Not IO.File.Exists(FilePath) Then Return ""
            ' The chosen path does not exist yet, which File.Copy needs because it is called
            ' without overwrite; the subfolders below the backup root are created next.
            bakstr = CodeScanUpdateGetBakPath(FilePath)
            Dim dir = IO.Path.GetDirectoryName(bakstr)
            If Not IO.Directory.Exists(dir) Then IO.Directory.CreateDirectory(dir)
            System.IO.File.Copy(FilePath, bakstr)

            Arh.VProjectHnadler.OpertionInfo(OpertaionInfo.FileBack, FilePath, bakstr, ShowLogType.Error)
            WriteLog("Bak:" & FilePath & ":" & bakstr, ShowLogType.Debug)
            Return bakstr
        Catch ex As Exception
            WriteLog(Mu("备份失败:") & FilePath & Mu(" 目标:") & bakstr, ex)
        End Try
        Return ""
    End Function
    ''' <summary>
    ''' Maps a path into FileBackPath. A file under the project directory keeps its relative
    ''' subfolders, e.g. project C:\P\a.vbproj and file C:\P\src\x.vb give FileBackPath &amp;
    ''' \src\x.vb. Any other file keeps only its name.
    ''' </summary>
    Public Shared Function CodeScanUpdateGetBakPath(ByVal VFileSavePath As String) As String
        Dim VFileSavePathTemp = VFileSavePath
        ' Replace removes every occurrence of the project directory, and an unchanged string is
        ' how a path outside the project is detected.
        VFileSavePath = VFileSavePath.Replace(IO.Path.GetDirectoryName(Arh.VCurrentOpPara.BaseProjectFilePath), "")
        If VFileSavePath <> VFileSavePathTemp Then
            VFileSavePath = Arh.VCurrentOpPara.FileBackPath & VFileSavePath
        Else
            VFileSavePath = Arh.VCurrentOpPara.FileBackPath & "\" & IO.Path.GetFileName(VFileSavePathTemp)
        End If
        VFileSavePath = VFileSavePath.Replace("\\", "\")
        Dim str As String = IO.Path.GetDirectoryName(VFileSavePath)
        Dim str2 As String = IO.Path.GetFileNameWithoutExtension(VFileSavePath)
        Dim str3 As String = IO.Path.GetExtension(VFileSavePath)
        Dim num As Integer = 0

        ' Appends a counter to the base name until the name is free: if x.vb exists, x1.vb is
        ' tried, then x2.vb, and the first free path is returned.
        While IO.File.Exists(VFileSavePath)
            num += 1
            VFileSavePath = str & "\" & str2 & num.ToString() & str3
        End While

        Return VFileSavePath
    End Function
    ''' <summary>
    ''' 检测文件名称是否被排除
    ''' </summary>
    ''' <param name="VMode"></param>
    ''' <returns></returns>
    Public Shared Function FileScanAssIsExists(VContent As String, VMode As FileScanAssModeEnum)
        ' Returns True on the first enabled entry whose Mode equals VMode and whose value matches;
        ' an empty list, no match or an unexpected exception gives False.
        Try
            Dim IsExists As Boolean = False
            Dim asi As FileScanAssItem = Nothing
            For Each item In Arh.VCurrentOpPara.FileCodeScan_AssList
                If Not item.IsEnabled Then Continue For
                If item.Mode <> VMode Then Continue For

                ' Reshapes VContent for the mode: FileName keeps only the file name, PathName
                ' leaves it whole, and RelPathName strips the project directory and its backslash,
                ' so C:\P\src\x.vb becomes src\x.vb.
                Select Case VMode
                    Case FileScanAssModeEnum.FileName
                        VContent = IO.Path.GetFileName(VContent)
                    Case FileScanAssModeEnum.PathName
                    Case FileScanAssModeEnum.RelPathName
                        VContent = VContent.Replace(IO.Path.GetDirectoryName(Arh.VCurrentOpPara.BaseProjectFilePath) & "\", "")
                End Select
                ' Regex.IsMatch succeeds on a match anywhere unless the pattern is anchored;
                ' IsRegexIg selects case-insensitive matching in both the regex and plain
                ' branches.
                If item.IsRegex Then
                    If item.IsRegexIg Then
                        Try
                            If System.Text.RegularExpressions.Regex.IsMatch(VContent, item.VValue, System.Text.RegularExpressions.RegexOptions.IgnoreCase) Then
                                asi = item
                                IsExists = True
                                Exit For
                            End If
                        Catch ex As Exception
                            ' An invalid pattern switches IsRegex off on the entry in the shared
                            ' list, so later calls compare its value as plain text; this call
                            ' moves on to the next entry.
                            item.IsRegex = False
                            WriteLog(Mu("Er044002203221正则表达式错误跳过正则验证..:") & item.VValue, ex, ShowLogType.Error)
                            Arh.VProjectHnadler.OpertionInfo(OpertaionInfo.Exception_, Mu("扫描排除正则表达式错误跳过正则验证..:") & item.VValue, ShowLogType.Debug)
                        End Try
                    Else
                        Try
                            If System.Text.RegularExpressions.Regex.IsMatch(VContent, item.VValue) Then
                                asi = item
                                IsExists = True
                                Exit For
                            End If
                        Catch ex As Exception
                            item.IsRegex = False
                            WriteLog(Mu("Er634002203211正则表达式错误关闭正则验证..:") & item.VValue, ex, ShowLogType.Error)
                            Arh.VProjectHnadler.OpertionInfo(OpertaionInfo.Exception_, Mu("扫描排除正则表达式错误跳过正则验证..:") & item.VValue, ShowLogType.Debug)
                        End Try
                    End If
                Else
                    ' A plain entry must equal the whole reshaped content; with IsRegexIg, both
                    ' sides are lowercased first.
                    If item.IsRegexIg Then
                        If CStr(item.VValue).ToLower = CStr(VContent).ToLower Then
                            asi = item
                            IsExists = True
                            Exit For
                        End If
                    Else
                        If CStr(item.VValue) = CStr(VContent) Then
                            asi = item
                            IsExists = True
                            Exit For
                        End If
                    End If
                End If
            Next
            If IsExists Then
                WriteLog("ContentVerfiy:" & IsExists.ToString & ":" & asi.VValue & ":" & VContent, ShowLogType.Debug)
            Else
                WriteLog("ContentVerfiy:" & IsExists.ToString & ":" & VContent, ShowLogType.Debug)
            End If
            Return IsExists
        Catch ex As Exception
            WriteLog("Er133121203283", ex, ShowLogType.Info)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' 获取项目脚本扫描换行符
    ''' </summary>
    ''' <returns></returns>
    Public Shared Function GetFileCodeScan_NewRowStr() As String
        ' Any setting other than the three listed falls back to CR LF.
        Select Case Arh.VCurrentOpPara.FileCodeScan_NewRowStr
            Case NewRowStr._r_
                Return vbCr
            Case NewRowStr._n_
                Return vbLf
            Case NewRowStr._rn_
                Return vbCrLf
            Case Else
                Return vbCrLf
        End Select
    End Function

    ''' <summary>
    ''' 新建一个全局命名空间默认不带引号!instStaMaiDll.Arh.VCurrentOpPara.FileCodeScan_WinLocal_EnDefault
    ''' 需要引入文件
    ''' System.net.http
    ''' System.text.json
    ''' </summary>
    ''' <returns></returns>
    Public Shared Function CSharpAddGoLNameSpace() As SyntaxTree
        Try
            Dim t = Arh.VCurrentOpPara.FileCodeScan_WinLocal_EnDefault
            ' Empty or whitespace text returns Nothing; otherwise the text is parsed as a
            ' standalone C# tree with default parse options and a fixed file name.
            If String.IsNullOrWhiteSpace(t) Then
                WriteLog(Mu("Er043202203264全局引用值为空!"), ShowLogType.Debug)
                Return Nothing
            End If

            ' ParseSyntaxTree records malformed source as diagnostics on the tree rather than
            ' throwing, so the Catch covers other failures only.
            Dim sync = Microsoft.CodeAnalysis.CSharp.SyntaxFactory.ParseSyntaxTree(t, Nothing, "DORNEREXImplicitNamespaceImports.cs", System.Text.Encoding.UTF8)
            WriteLog("Using:" & sync.GetRoot.ToFullString, ShowLogType.Debug)
            Return sync
        Catch ex As Exception
            WriteLog("Er143202203202", ex)
        End Try
        Return Nothing
    End Function
    ''' <summary>
    ''' True only when the project file's ImplicitUsings text is enable in any letter case; a
    ''' missing or empty element, another value such as true, or a read or parse error gives False.
    ''' </summary>
    Private Function IsEnabledImplicitUsings() As Boolean
        Try
            Dim xlm As New System.Xml.XmlDocument
            xlm.XmlResolver = Nothing
            xlm.LoadXml(IO.File.ReadAllText(Arh.VCurrentOpPara.BaseProjectFilePath, System.Text.Encoding.UTF8))
            Dim name As String = ""
            Dim value As String = ""
            ' The path has no namespace prefix, so it finds only elements outside an XML
            ' namespace, as in SDK-style project files.
            Dim n = xlm.SelectSingleNode("//PropertyGroup/ImplicitUsings")
            If IsNothing(n) OrElse n.ChildNodes.Count = 0 Then
                WriteLog("FindFail:ImplicitUsings", ShowLogType.Debug)
                xlm = Nothing
                Return False
            End If

            If n.ChildNodes(0).Value.ToLower = "enable".ToLower Then
                WriteLog("Find:ImplicitUsings:Succeed", ShowLogType.Debug)
                Return True
            Else
                WriteLog("Find:ImplicitUsings:Fail:" & n.ChildNodes(0).Value, ShowLogType.Debug)
                Return False
            End If
        Catch ex As Exception
            WriteLog("Er133202203200", ex, ShowLogType.Error)
        End Try
        Return False
    End Function
    ''' <summary>
    ''' 正则获取一个文本的版本号
    ''' </summary>
    ''' <returns></returns>
    Public Shared Function GetTragetVersion() As Single
        Try
            ' Lowercases the version, removes every v and trims it; text that still does not parse
            ' gives 0, as does any exception.
            Dim str = Arh.VCurrentOpPara.ProjectTargetFrameworkVersion.ToLower.Replace("v", "").Trim
            ' With more than two dot-separated parts, the first part keeps its dot and the rest
            ' are joined without dots: v4.7.2 becomes 4.72, while 4.8 passes through unchanged.
            If str.Split({"."}, StringSplitOptions.RemoveEmptyEntries).Count > 2 Then
                Dim strs = str.Split({"."}, StringSplitOptions.RemoveEmptyEntries)
                Dim x As Integer = 0
                str = ""
                For Each aStr In strs
                    If x = 0 Then
                        str = str & aStr & "."
                    Else
                        str = str & aStr
                    End If
                    x += 1
                Next
            End If
            Dim vSingle As Single = 0
            If Single.TryParse(str, vSingle) Then
                WriteLog(Mu("项目目标版本号:") & vSingle.ToString, ShowLogType.Info)
                Return vSingle
            Else
                WriteLog(Mu("获取项目目标版本号失败:") & Arh.VCurrentOpPara.ProjectTargetFrameworkVersion, ShowLogType.Info)
                Return 0
            End If
        Catch ex As Exception
            WriteLog("Er222012203295", ex)
        End Try
        Return 0
    End Function
End Class
