' Shared helpers for a code-scanning tool. Some read the shared MConfig settings: the newline
' choice, the file-skip rules, the target framework string and the project and backup paths.
' Others use a Roslyn SemanticModel to test a syntax node's ancestors against an expected
' containing type and metadata name. FileBak calls CodeScanUpdateGetBakPath to pick a free backup
' path, copies the file there and reports the copy through MInfo. Most methods catch their own
' exceptions, log them with WriteLog and return a neutral value (False, Nothing or an empty
' string) rather than throwing.
Imports System.Text
Imports System.Text.RegularExpressions
Imports Microsoft.CodeAnalysis
Imports Microsoft.CodeAnalysis.VisualBasic
Imports MultiLangDll
Public Class BaseCommon
    ''' <summary>
    ''' Maps the configured newline setting to its string; any value other than Lf, Cr or CrLf falls
    ''' back to CrLf.
    ''' </summary>
    Public Shared Function GetFileCodeScan_NewRowStr() As String
        Select Case MConfig.FileCodeScan_NewRowStr
            Case NetConfig.NewRowStr.Lf
                Return vbLf
            Case NetConfig.NewRowStr.Cr
                Return vbCr
            Case NetConfig.NewRowStr.CrLf
                Return vbCrLf
            Case Else
                Return vbCrLf
        End Select
    End Function
    ''' <summary>
    ''' Public entry point that delegates to VerifyParentTypeVB whatever node.Language is, then logs
    ''' the outcome at Warning level on every call, so callers in hot loops will produce one log
    ''' line per node.
    ''' </summary>
    Public Shared Function VerifyParentType(ByRef node As SyntaxNode, ByRef vSemanticModel As SemanticModel, VErifyTypeName As String, VMetadataName As String, VParentLevel As Integer, VKind As Integer) As Boolean
        Dim mResult As Boolean = False
        mResult = VerifyParentTypeVB(node, vSemanticModel, VErifyTypeName, VMetadataName, VParentLevel, VKind)
        Dim mLog As String = "指定类型的上层节点:"
        mLog += node.Language + mResult.ToString + "   "
        mLog += node.GetLocation.SourceSpan.Start.ToString + node.GetLocation.SourceSpan.Length.ToString + "   "
        mLog += node.ToFullString
        mLog.WriteLog(NetConfig.ShowLogType.Warning)
        Return mResult
    End Function
    ''' <summary>
    ''' Returns True on the first enabled rule of the requested mode that matches, or False if none
    ''' match or anything throws. With no explicit return type, the Boolean result comes back as
    ''' Object.
    ''' </summary>
    Public Shared Function FileScanAssIsExists(VContent As String, VMode As NetConfig.FileScanAssModeEnum)
        Try
            Dim mResult As Boolean = False
            Dim mItem As NetConfig.FileScanAssItem = Nothing
            For Each mKeyvaluepair As NetConfig.FileScanAssItem In MConfig.FileCodeScan_AssList
                If Not mKeyvaluepair.IsEnabled Then
                    Continue For
                End If
                If mKeyvaluepair.Mode <> VMode Then
                    Continue For
                End If
                ' VContent is reassigned inside the loop, but both transforms give the same result
                ' when applied again, so later rules still see the same normalized value. FilePath
                ' mode compares the full path unchanged.
                Select Case VMode
                    Case NetConfig.FileScanAssModeEnum.FileName
                        VContent = IO.Path.GetFileName(VContent)
                    Case NetConfig.FileScanAssModeEnum.FilePath
                    Case NetConfig.FileScanAssModeEnum.RelativeFilePath
                        ' Replace removes every occurrence of the project directory plus a
                        ' backslash, not just a leading one. For example, with project
                        ' C:\p\a.vbproj, C:\p\src\x.vb becomes src\x.vb.
                        VContent = VContent.Replace(IO.Path.GetDirectoryName(MConfig.BaseProjectFilePath) + "\", String.Empty)
                End Select
                If mKeyvaluepair.IsRegex Then
                    ' For regex rules, IsRegexIg selects case-insensitive matching. For plain
                    ' rules further down, the same flag switches to a ToLower comparison of the
                    ' whole string.
                    If mKeyvaluepair.IsRegexIg Then
                        Try
                            If Regex.IsMatch(VContent, mKeyvaluepair.VValue, RegexOptions.IgnoreCase) Then
                                mItem = mKeyvaluepair
                                mResult = True
                                Exit For
                            End If
                        Catch ex As Exception
                            ' A pattern that fails to parse or match has IsRegex cleared on the
                            ' shared config item. Every later call therefore treats that rule as a
                            ' plain string comparison, and this iteration counts as no match.
                            mKeyvaluepair.IsRegex = False
                            Call ("正则表达式有误，已自动关闭：".Mu + mKeyvaluepair.VValue).WriteLog(ex, NetConfig.ShowLogType.Error)
                            MInfo.Send(NetConfig.InfoType.ConfigPropertyError, "正则表达式程序集过滤有误,将视为非正则,内容：".Mu + mKeyvaluepair.VValue, NetConfig.ShowLogType.Debug)
                        End Try
                    Else
                        Try
                            If Regex.IsMatch(VContent, mKeyvaluepair.VValue) Then
                                mItem = mKeyvaluepair
                                mResult = True
                                Exit For
                            End If
                        Catch ex As Exception
                            mKeyvaluepair.IsRegex = False
                            Call ("正则表达式有误，已自动关闭：".Mu + mKeyvaluepair.VValue).WriteLog(ex, NetConfig.ShowLogType.Error)
                            MInfo.Send(NetConfig.InfoType.ConfigPropertyError, "正则表达式程序集过滤有误,将视为非正则,内容：".Mu + mKeyvaluepair.VValue, NetConfig.ShowLogType.Debug)
                        End Try
                    End If
                Else
                    If mKeyvaluepair.IsRegexIg Then
                        If mKeyvaluepair.VValue.ToLower = VContent.ToLower Then
                            mItem = mKeyvaluepair
                            mResult = True
                            Exit For
                        End If
                    Else
                        If mKeyvaluepair.VValue = VContent Then
                            mItem = mKeyvaluepair
                            mResult = True
                            Exit For
                        End If
                    End If
                End If
            Next
            ' Only a match includes the matching rule's value in the debug log line.
            If mResult Then
                Dim mFigure As String = String.Empty
                If Not IsNothing(mItem) AndAlso Not IsNothing(mItem.VValue) Then
                    mFigure = mItem.VValue
                End If
                Call ("跳过文件:" + mResult.ToString + "   " + mFigure + "   " + VContent).WriteLog(NetConfig.ShowLogType.Debug)
            Else
                Call ("跳过文件:" + mResult.ToString + "   " + VContent).WriteLog(NetConfig.ShowLogType.Debug)
            End If
            Return mResult
        Catch ex As Exception
            Call "文件过滤检测发生异常".WriteLog(ex, NetConfig.ShowLogType.Info)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Walks up from node.Parent, counting each ancestor visited. Ancestors whose RawKind differs
    ''' from VKind are logged and skipped. The first ancestor of kind VKind decides the result, and
    ''' the walk stops once the count exceeds VParentLevel. For example, with VParentLevel = 2 only
    ''' the parent and grandparent are examined; a VKind node three levels up yields False.
    ''' </summary>
    Private Shared Function VerifyParentTypeVB(ByRef node As SyntaxNode, ByRef vSemanticModel As SemanticModel, VErifyTypeName As String, VMetadataName As String, VParentLevel As Integer, VKind As Integer) As Boolean
        '检查指定节点类型的上层节点是否为指字类型，但不能跨type定层
        Dim VSymbolInfo As Microsoft.CodeAnalysis.SymbolInfo = Nothing
        Dim VISymbol As ISymbol = Nothing
        Dim VPNode As SyntaxNode = node.Parent
        Dim VI As Integer = 0
        Do While Not IsNothing(VPNode)
            VI += 1
            If VI > VParentLevel Then
                Return False
            End If
            ' Skipped ancestors still use up the level budget, because VI is incremented before
            ' this test.
            If VPNode.RawKind <> VKind Then
                Call ("检测到跨层：" + VPNode.RawKind.ToString + "选择的层节点：" + VKind.ToString + MessageTexts._305() + VPNode.GetLocation.SourceSpan.Start.ToString + "   " + VPNode.GetLocation.SourceSpan.Length.ToString).WriteLog(NetConfig.ShowLogType.Debug)
                VPNode = VPNode.Parent
                Continue Do
            End If
            Try
                ' The symbol comes from the ancestor node of kind VKind, not from the original
                ' node, so VKind must be a kind that the semantic model can bind to a symbol.
                VSymbolInfo = vSemanticModel.GetSymbolInfo(VPNode)
                VISymbol = VSymbolInfo.Symbol
                Dim mLog As String = "指定类型的上层节点:"
                mLog += VI.ToString + "   "
                mLog += node.ToFullString
                mLog.WriteLog(NetConfig.ShowLogType.Debug)
                If IsNothing(VSymbolInfo) OrElse IsNothing(VISymbol) Then
                    Return False
                Else
                    ' An empty or whitespace filter means "don't check". When both filters are
                    ' empty, any resolved symbol yields True.
                    If Not IsNothing(VErifyTypeName) AndAlso Not String.IsNullOrWhiteSpace(VErifyTypeName) Then
                        ' If the symbol has no containing type, this line throws, and the catch
                        ' turns that into False.
                        If VISymbol.ContainingType.ToDisplayString <> VErifyTypeName Then
                            Call ("检测到父类型不相符:" + VISymbol.ToString + "   " + VErifyTypeName).WriteLog(NetConfig.ShowLogType.Debug)
                            Return False
                        End If
                    End If
                    If Not IsNothing(VMetadataName) AndAlso Not String.IsNullOrWhiteSpace(VMetadataName) Then
                        If VISymbol.MetadataName <> VMetadataName Then
                            Call ("检测到父类型名称不相符:" + VISymbol.ToString + "   " + VMetadataName).WriteLog(NetConfig.ShowLogType.Debug)
                            Return False
                        End If
                    End If
                    Return True
                End If
            Catch ex As Exception
                Call "检测上层父节点发生异常".WriteLog(ex, NetConfig.ShowLogType.Debug)
                Return False
            End Try
        Loop
        Return False
    End Function
    ''' <summary>
    ''' Applies the same symbol checks as VerifyParentTypeVB, but only to the immediate parent, with
    ''' no kind filter and no level walk. Any exception, including one caused by the parent, is
    ''' logged and returns False.
    ''' </summary>
    Public Shared Function VerifyParentNode(ByRef node As SyntaxNode, ByRef vSemanticModel As SemanticModel, VErifyTypeName As String, VMetadataName As String) As Boolean
        '检查节点的直接父节点类型是否为选定类型
        Dim VSymbolInfo As Microsoft.CodeAnalysis.SymbolInfo = Nothing
        Dim VISymbol As ISymbol = Nothing
        Dim pNode As SyntaxNode = node.Parent
        Try
            VSymbolInfo = vSemanticModel.GetSymbolInfo(pNode)
            VISymbol = VSymbolInfo.Symbol
            Call ("父节点检查:" + node.ToFullString + "：我的父节点类型：" + pNode.RawKind.ToString).WriteLog(NetConfig.ShowLogType.Debug)
            If IsNothing(VSymbolInfo) OrElse IsNothing(VISymbol) Then
                Return False
            Else
                If Not IsNothing(VErifyTypeName) AndAlso Not String.IsNullOrWhiteSpace(VErifyTypeName) Then
                    If VISymbol.ContainingType.ToDisplayString <> VErifyTypeName Then
                        Call ("检测到父类型不相符:" + VISymbol.ToString + "   " + VErifyTypeName).WriteLog(NetConfig.ShowLogType.Debug)
                        Return False
                    End If
                End If
                If Not IsNothing(VMetadataName) AndAlso Not String.IsNullOrWhiteSpace(VMetadataName) Then
                    If VISymbol.MetadataName <> VMetadataName Then
                        Call ("检测到父类型名称不相符:" + VISymbol.ToString + "   " + VMetadataName).WriteLog(NetConfig.ShowLogType.Debug)
                        Return False
                    End If
                End If
                Return True
            End If
        Catch ex As Exception
            Call "检测上层父节点发生异常".WriteLog(ex, NetConfig.ShowLogType.Info)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Converts the configured target framework string into a Single by removing "net" and joining
    ''' everything after the first dot. For example, "4.7.2" splits into three parts and becomes
    ''' "4.72", and "net6.0" becomes "6.0" and parses as 6. Parsing uses the current culture. On
    ''' failure or exception the method returns Nothing, which for Single is 0.
    ''' </summary>
    Public Shared Function GetTragetVersion() As Single
        '获取当前项目的框架版本号，用于判断是否含有using，非常重要
        Try
            Dim mFrameworkVersion As String = MConfig.ProjectTargetFrameworkVersion.ToLower.Replace("net", String.Empty).Trim
            Dim mVersioin As Single
            ' Only strings with more than two dot-separated parts are rebuilt. Two-part values are
            ' parsed as they are.
            If mFrameworkVersion.Split({"."}, StringSplitOptions.RemoveEmptyEntries).Count > 2 Then
                Dim mSplistList As String() = mFrameworkVersion.Split({"."}, StringSplitOptions.RemoveEmptyEntries)
                Dim mI As Integer = 0
                mFrameworkVersion = String.Empty
                For Each mStr As String In mSplistList
                    If mI = 0 Then
                        mFrameworkVersion += mStr + "."
                    Else
                        mFrameworkVersion += mStr
                    End If
                    mI += 1
                Next
            End If
            mVersioin = 0
            If Single.TryParse(mFrameworkVersion, mVersioin) Then
                Call ("当前项目目标版本：".Mu + mVersioin.ToString).WriteLog(NetConfig.ShowLogType.Info)
                Return mVersioin
            Else
                Call ("当前项目目标版本(解析失败):".Mu + MConfig.ProjectTargetFrameworkVersion).WriteLog(NetConfig.ShowLogType.Info)
                Return Nothing
            End If
        Catch ex As Exception
            Call "获取当前项目的框架版本号发生异常，建议检查config.xml里的:TargetFrameworkVersion项，手动修改以继续，此时统一将目标判断为高版本，请检查是否有相关后果".WriteLog(ex, NetConfig.ShowLogType.Warning)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Builds a backup path by removing the project directory from the file path and prefixing
    ''' MConfig.FileBackPath, which keeps the file's relative folder layout under the backup root.
    ''' Then it appends 1, 2, ... to the file name until no existing file has that name. For
    ''' example, if Back\src\x.vb exists, the result is Back\src\x1.vb.
    ''' </summary>
    Public Shared Function CodeScanUpdateGetBakPath(VFileSavePath As String) As String
        Dim mOldPath As String = VFileSavePath
        VFileSavePath = VFileSavePath.Replace(IO.Path.GetDirectoryName(MConfig.BaseProjectFilePath), String.Empty)

        ' If the file path does not contain the project directory, nothing was removed, so the
        ' file goes flat into the backup root under its own name.
        If VFileSavePath <> mOldPath Then
            VFileSavePath = MConfig.FileBackPath + VFileSavePath
        Else
            '极特殊情况，Startup项目
            VFileSavePath = MConfig.FileBackPath + IO.Path.DirectorySeparatorChar + IO.Path.GetFileName(mOldPath)
        End If

        VFileSavePath = VFileSavePath.Replace("/", IO.Path.DirectorySeparatorChar)

        Dim mfileDirectory As String = IO.Path.GetDirectoryName(VFileSavePath)
        Dim mfilename As String = IO.Path.GetFileNameWithoutExtension(VFileSavePath)
        Dim mfileExtension As String = IO.Path.GetExtension(VFileSavePath)

        Dim i As Integer = 0
        ' The numbered name is always built from the original base name, so each attempt replaces
        ' the previous suffix instead of stacking suffixes.
        Do While IO.File.Exists(VFileSavePath)
            i += 1
            VFileSavePath = mfileDirectory + IO.Path.DirectorySeparatorChar + mfilename + i.ToString + mfileExtension
        Loop
        Return VFileSavePath
    End Function
    ''' <summary>
    ''' Returns True only when the node's great-grandparent is a parameter list. The syntax kind
    ''' enum is taken from the VB library when VCurrentLang is VB and from the C# library for any
    ''' other language. A missing ancestor or an exception gives False.
    ''' </summary>
    Public Shared Function VerifyOptionalParam(ByRef node As SyntaxNode, VCurrentLang As ProjectHost.ProjectHnadler.LangEnum) As Boolean
        Try
            If Not IsNothing(node) Then
                With node
                    If Not IsNothing(.Parent) AndAlso Not IsNothing(.Parent.Parent) AndAlso Not IsNothing(.Parent.Parent.Parent) Then
                        With .Parent
                            With .Parent
                                With .Parent
                                    If VCurrentLang = ProjectHost.ProjectHnadler.LangEnum.VB Then
                                        If .IsKind(Microsoft.CodeAnalysis.VisualBasic.SyntaxKind.ParameterList) Then
                                            Return True
                                        End If
                                    Else
                                        If .IsKind(Microsoft.CodeAnalysis.CSharp.SyntaxKind.ParameterList) Then
                                            Return True
                                        End If
                                    End If
                                End With
                            End With
                        End With
                    End If
                End With
            End If
        Catch ex As Exception
            Call "Option节点检查失败".WriteLog(ex, NetConfig.ShowLogType.Debug)
        End Try
        Return False
    End Function
    ''' <summary>
    ''' Loads the project file as UTF-8 XML and selects a single node with a path from MessageTexts.
    ''' It returns True only if that node's first child value equals another MessageTexts value,
    ''' ignoring case. A missing node, a node with no children or an exception gives False. As an
    ''' instance method, it needs a BaseCommon instance, unlike the other members here.
    ''' </summary>
    Private Function IsEnabledImplicitUsings() As Boolean
        Try
            Dim mXmlDocument As New Xml.XmlDocument
            mXmlDocument.LoadXml(IO.File.ReadAllText(MConfig.BaseProjectFilePath, Encoding.UTF8))
            Dim mNode As Xml.XmlNode = mXmlDocument.SelectSingleNode(MessageTexts._320())
            If IsNothing(mNode) OrElse mNode.ChildNodes.Count = 0 Then
                MessageTexts._321().WriteLog(NetConfig.ShowLogType.Debug)
                mXmlDocument = Nothing
                Return False
            End If
            If mNode.ChildNodes(0).Value.ToLower = MessageTexts._322().ToLower Then
                MessageTexts._323().WriteLog(NetConfig.ShowLogType.Debug)
                Return True
            End If
            Call (MessageTexts._324() + mNode.ChildNodes(0).Value).WriteLog(NetConfig.ShowLogType.Debug)
            Return False
        Catch ex As Exception
            MessageTexts._325().WriteLog(ex, NetConfig.ShowLogType.Error)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns the backup path on success. It returns an empty string if the source file is
    ''' missing, or if creating the directory or copying fails.
    ''' </summary>
    Public Shared Function FileBak(FilePath As String, Optional EncodingPage As String = "") As String
        Dim mBakPath As String = String.Empty
        Try
            If Not IO.File.Exists(FilePath) Then
                Return String.Empty
            End If
            mBakPath = CodeScanUpdateGetBakPath(FilePath)
            If Not IO.Directory.Exists(IO.Path.GetDirectoryName(mBakPath)) Then
                IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(mBakPath))
            End If
            ' The backup path was free when computed, so Copy without overwrite normally succeeds;
            ' on failure the error is logged and an empty string is returned.
            IO.File.Copy(FilePath, mBakPath)
            ' The backup is announced through MInfo with the source path, the backup path and the
            ' caller's encoding page, and only after the copy succeeded.
            MInfo.Send(NetConfig.InfoType.FileBak, FilePath, mBakPath, EncodingPage, NetConfig.ShowLogType.Error)
            Call (MessageTexts._309() + FilePath + "   " + mBakPath).WriteLog(NetConfig.ShowLogType.Debug)
        Catch ex As Exception
            Call (MessageTexts._292().Mu + FilePath + MessageTexts._293().Mu + mBakPath).WriteLog(ex, NetConfig.ShowLogType.Info)
            mBakPath = String.Empty
        End Try
        ' This runs after the try block whether or not the copy succeeded, but it is not reached
        ' when the source file did not exist.
        Common.FileUserContentBak(FilePath)
        Return mBakPath
    End Function
    ''' <summary>
    ''' Parses text into a C# syntax tree using the given project's parse options, logging the
    ''' resulting text. Returns Nothing when the text is blank or parsing throws.
    ''' </summary>
    Public Shared Function CSharpAddGoLNameSpace(ByRef Project As Microsoft.CodeAnalysis.Project) As SyntaxTree
        Try
            Dim mCode As String = String.Empty
            If String.IsNullOrWhiteSpace(mCode) Then
                MessageTexts._316().Mu.WriteLog(NetConfig.ShowLogType.Debug)
                Return Nothing
            End If
            Dim mParseOptions As ParseOptions = New Microsoft.CodeAnalysis.CSharp.CSharpParseOptions(Microsoft.CodeAnalysis.CSharp.LanguageVersion.CSharp1, DocumentationMode.Parse, SourceCodeKind.Regular, Nothing)
            mParseOptions = Project.ParseOptions
            Call (MessageTexts._317().Mu + Project.ParseOptions.Language).WriteLog(NetConfig.ShowLogType.Debug)
            ' The tree is given a path from MessageTexts._187 and UTF-8 encoding, so later
            ' diagnostics or writes refer to that path.
            Dim mSyntaxTree As SyntaxTree = Microsoft.CodeAnalysis.CSharp.SyntaxFactory.ParseSyntaxTree(mCode, mParseOptions, MessageTexts._187(), Encoding.UTF8)
            Call (MessageTexts._318() + mSyntaxTree.GetRoot.ToFullString).WriteLog(NetConfig.ShowLogType.Debug)
            Return mSyntaxTree
        Catch ex As Exception
            MessageTexts._319().WriteLog(ex, NetConfig.ShowLogType.Info)
            Return Nothing
        End Try
    End Function
End Class
