' Writes a project's master default-language and current-version declarations into its source
' files. For each compilation unit it goes through the members tagged with one of two keys. A
' member that already names the configured value is left alone. Otherwise the member's text is
' replaced, keeping its trivia, and the file is reparsed, optionally backed up and rewritten. If
' either declaration is still missing afterwards, the missing text is appended to the project's
' default-language document, or a new document is created for it. ShowStrRmTem only trims marker
' strings from text shown in status messages.
Imports System.IO
Imports System.Text
Imports System.Collections.Immutable
Imports Microsoft.CodeAnalysis
Imports Microsoft.CodeAnalysis.Editing
Imports Microsoft.CodeAnalysis.MSBuild
Imports Microsoft.CodeAnalysis.VisualBasic
Imports Microsoft.CodeAnalysis.CSharp
Imports Microsoft.CodeAnalysis.VisualBasic.Syntax
Imports Microsoft.CodeAnalysis.CSharp.Syntax
Imports Microsoft.CodeAnalysis.Emit
Imports Microsoft.Build
Imports MultiLangDll
Imports NetConfig

''' <summary>
''' Has only shared members and keeps no instance state, so callers use it without creating an
''' instance.
''' </summary>
Public Class AddProjectLangAttr

    ''' <summary>
    ''' Runs as one pass: it first rewrites matching members in place and then adds whatever
    ''' declarations are still missing; issetM and issetV carry the result from the first stage to
    ''' the second.
    ''' </summary>
    Public Shared Sub UpdateProjectDocuments(project As Project, compilation As Compilation)

        ' 查找默认语言文件
        Dim docTreeDefaultlang = project.Documents.FirstOrDefault(Function(i) (i.Name.ToLower = MessageTexts._26() Or i.Name.ToLower = MessageTexts._27()))

        Dim docDefaultlang As ProjectHost.ProjectHnadler.DocItem = Nothing
        If docTreeDefaultlang IsNot Nothing Then
            ' The syntax tree and its full text are snapshotted here, before any edit; the append
            ' step later writes DocTreeStr plus the new text, so it relies on this snapshot being
            ' the file's current content.
            docDefaultlang = New ProjectHost.ProjectHnadler.DocItem With {
                            .Doc = docTreeDefaultlang,
                           .FilePath = docTreeDefaultlang.FilePath,
                           .FileName = IO.Path.GetFileName(.FilePath),
                           .DocCodeTree = docTreeDefaultlang.GetSyntaxTreeAsync.Result,
                           .DocTreeStr = .DocCodeTree.GetRoot.ToFullString
                           }
        End If

        Try

            Call MInfo.Send(InfoType.Status, MessageTexts._34.Mu, ShowLogType.ShowStatus)

            ' These flags record whether the master-language and version declarations were found
            ' or written in any unit; together they decide whether the fallback stage runs.
            Dim issetM As Boolean = False
            Dim issetV As Boolean = False
            Dim compilationUnits = New Object() {}

            ' CuDeep is the running difference between the edited text length and the original
            ' text length, used to map original span positions onto the already modified text.
            Dim CuDeep As Integer = 0
            For Each compilationUnit In compilationUnits

                ' Set when at least one member of this unit is rewritten; only then is the unit
                ' reparsed and saved.
                Dim iscute As Boolean = False

                ' Offsets are relative to one unit's text, so the shift must restart at zero for
                ' each unit.
                CuDeep = 0 '加0重置

                For Each cu As KeyValuePair(Of String, Object) In compilationUnit.Members
                    ' A stop request returns from the whole method at once, so edits already made
                    ' to the current unit's text are not saved and the fallback stage is skipped.
                    If ProjectHost.VProjectHnadler.VIsStop Then Return

                    Dim choleMem = cu.Value

                    Select Case cu.Key

                        Case MessageTexts._36
                            ' The first template is used when project.Language equals _07, the
                            ' same test that later picks the Visual Basic parser; any other
                            ' language gets the second template.
                            Dim v As String = MessageTexts._38() & MConfig.BaseCurrentMasterDefaultLang & MessageTexts._39()
                            If Not project.Language = MessageTexts._07 Then v = MessageTexts._40() & MConfig.BaseCurrentMasterDefaultLang & MessageTexts._41()

                            Dim StrValue As String = v
                            Dim treeNod = CType(choleMem, SyntaxNode)

                            ' Lowercasing both sides makes the check case-insensitive; if the
                            ' configured language is already present the member counts as set and
                            ' is not rewritten.
                            If treeNod.ToFullString.ToLower.IndexOf(MessageTexts._42 & MConfig.BaseCurrentMasterDefaultLang.ToLower & MessageTexts._42) > -1 Then
                                Call MInfo.Send(InfoType.Info, MessageTexts._43.Mu & ShowStrRmTem(treeNod.ToFullString), ShowLogType.ShowMsg)
                                issetM = True
                                WriteLog(treeNod.ToFullString, ShowLogType.ShowLog)
                                Continue For
                            End If

                            Dim NewMem As String = String.Empty

                            ' Leading and trailing trivia are copied around the new text so that
                            ' indentation, comments and line breaks of the replaced member
                            ' survive.
                            For Each a In treeNod.GetLeadingTrivia
                                NewMem &= a.ToFullString
                            Next

                            v = NewMem & v

                            NewMem = String.Empty

                            For Each a In treeNod.GetTrailingTrivia
                                NewMem &= a.ToFullString
                            Next

                            v &= NewMem

                            ' The original FullSpan is shifted by CuDeep to locate the member in
                            ' the edited text, for example span 10 to 20 after an earlier shift of
                            ' 5 becomes characters 15 to 25.
                            Dim StrBS As String = compilationUnit.Text.Substring(0, treeNod.FullSpan.Start + CuDeep)
                            Dim StrBW As String = compilationUnit.Text.Substring(treeNod.FullSpan.End + CuDeep, compilationUnit.Text.Length - (treeNod.FullSpan.End + CuDeep))
                            compilationUnit.Text = StrBS & v & StrBW

                            ' Example: a 10-character member replaced by 25 characters adds 15, so
                            ' the next member, originally at 40, is cut at 55; this holds only if
                            ' members arrive in ascending position order.
                            CuDeep += v.Length - treeNod.FullSpan.Length '得到这次增加的字符数

                            Call MInfo.Send(InfoType.Info, MessageTexts._47.Mu & ShowStrRmTem(treeNod.ToFullString) & MessageTexts._48.Mu & ShowStrRmTem(StrValue), ShowLogType.ShowMsg)
                            issetM = True

                            iscute = True

                            WriteLog(treeNod.ToFullString, ShowLogType.ShowLog)
                            Continue For

                        Case MessageTexts._37
                            ' Same replacement as the master-language branch, but driven by the
                            ' configured version value and setting issetV.
                            Dim v As String = MessageTexts._49() & MConfig.BaseCurrentVersionLang & MessageTexts._50()
                            If Not project.Language = MessageTexts._07 Then v = MessageTexts._51() & MConfig.BaseCurrentVersionLang & MessageTexts._52()

                            Dim StrValue As String = v
                            Dim treeNod = CType(choleMem, SyntaxNode)

                            ' Same check for the version marker. The version text is lowercased
                            ' and compared against the lowercased node text.
                            If treeNod.ToFullString.ToLower.IndexOf(MessageTexts._42 & MConfig.BaseCurrentVersionLang.ToLower & MessageTexts._42) > -1 Then
                                Call MInfo.Send(InfoType.Info, MessageTexts._43.Mu & ShowStrRmTem(treeNod.ToFullString), ShowLogType.ShowMsg)
                                WriteLog(treeNod.ToFullString, ShowLogType.ShowLog)
                                issetV = True
                                Continue For
                            End If

                            ' Logs the old node text and the target version before rewriting, for
                            ' the log view only.
                            Call MInfo.Send(InfoType.Info, MessageTexts._53() & treeNod.ToFullString & MessageTexts._54() & MConfig.BaseCurrentVersionLang, ShowLogType.ShowLog)

                            Dim NewMem As String = String.Empty

                            For Each a In treeNod.GetLeadingTrivia
                                NewMem &= a.ToFullString
                            Next

                            v = NewMem & v

                            NewMem = String.Empty

                            For Each a In treeNod.GetTrailingTrivia
                                NewMem &= a.ToFullString
                            Next

                            v &= NewMem

                            Call MInfo.Send(InfoType.Info, MessageTexts._55() & v, ShowLogType.ShowLog)

                            ' Uses the same shifted slicing as the master branch and shares CuDeep
                            ' with it, so rewrites of both kinds in one unit keep their offsets
                            ' consistent.
                            Dim StrBS As String = compilationUnit.Text.Substring(0, treeNod.FullSpan.Start + CuDeep)
                            Dim StrBW As String = compilationUnit.Text.Substring(treeNod.FullSpan.End + CuDeep, compilationUnit.Text.Length - (treeNod.FullSpan.End + CuDeep))
                            compilationUnit.Text = StrBS & v & StrBW

                            CuDeep += v.Length - treeNod.FullSpan.Length '得到这次增加的字符数

                            Call MInfo.Send(InfoType.Info, MessageTexts._47.Mu & ShowStrRmTem(treeNod.ToFullString) & MessageTexts._48.Mu & ShowStrRmTem(StrValue), ShowLogType.ShowMsg)
                            issetV = True

                            iscute = True

                    End Select

                Next

                ' The unit's text was edited as a plain string, so it is reparsed with the parser
                ' for the project's language before being saved.
                If iscute Then

                    If project.Language = MessageTexts._07 Then
                        compilationUnit.SyntaxTree = Microsoft.CodeAnalysis.VisualBasic.SyntaxFactory.ParseSyntaxTree(compilationUnit.Text, project.ParseOptions)
                    Else
                        compilationUnit.SyntaxTree = Microsoft.CodeAnalysis.CSharp.SyntaxFactory.ParseSyntaxTree(compilationUnit.Text, project.ParseOptions)
                    End If

                    ' WithSyntaxRoot returns a new Document, which is why the result is stored
                    ' back on the unit.
                    compilationUnit.Document = compilationUnit.Document.WithSyntaxRoot(compilationUnit.SyntaxTree.GetRoot)

                    Try
                        ' The backup is optional here, and the file is written in the original
                        ' tree's encoding so the character set does not change; a write failure is
                        ' reported and the loop moves on to the next unit.
                        If MConfig.IsEnabledFileBack Then BaseCommon.FileBak(compilationUnit.Document.FilePath, compilationUnit.SyntaxTree.Encoding.CodePage)
                        File.WriteAllText(compilationUnit.Document.FilePath, compilationUnit.Text, compilationUnit.SyntaxTree.Encoding)
                        MInfo.Send(InfoType.Info, MessageTexts._66.Mu + compilationUnit.Document.FilePath)
                    Catch ex As Exception
                        MInfo.Send(InfoType.Error, MessageTexts._67.Mu + ex.Message + MessageTexts._68() + compilationUnit.Document.FilePath)
                    End Try

                End If

                ' Reports the language of the unit's current tree whenever the unit had members,
                ' whether or not it was changed.
                If compilationUnit.Members.Count > 0 Then
                    MInfo.Send(InfoType.Info, MessageTexts._70.Mu + compilationUnit.SyntaxTree.GetRoot.Language.Trim.ToUpper)
                End If

            Next

            If issetM = True AndAlso issetV = True Then
                MInfo.Send(InfoType.Info, MessageTexts._74, MessageTexts._75.Mu, ShowLogType.ShowMsg)
            End If

            ' Only declarations that were neither found nor written are built here; a set flag
            ' leaves that text empty so it adds nothing.
            If issetM = False OrElse issetV = False Then
                Dim NewMemAdd As String = String.Empty
                Dim NewMemAddVar As String = String.Empty

                If issetM = False Then
                    NewMemAdd = MessageTexts._38() & MConfig.BaseCurrentMasterDefaultLang & MessageTexts._76()
                    If Not project.Language = MessageTexts._07 Then NewMemAdd = MessageTexts._40() & MConfig.BaseCurrentMasterDefaultLang & MessageTexts._77()
                    WriteLog(MessageTexts._78.Mu & NewMemAdd, ShowLogType.ShowLog)
                Else
                    WriteLog(MessageTexts._79.Mu, ShowLogType.ShowLog)
                End If

                If issetV = False Then
                    NewMemAddVar &= MessageTexts._49() & MConfig.BaseCurrentVersionLang & MessageTexts._80()
                    If Not project.Language = MessageTexts._07 Then NewMemAddVar = MessageTexts._51() & MConfig.BaseCurrentVersionLang & MessageTexts._81()
                    WriteLog(MessageTexts._82.Mu & NewMemAddVar, ShowLogType.ShowLog)
                Else
                    WriteLog(MessageTexts._83.Mu, ShowLogType.ShowLog)
                End If

                ' When a default-language document exists, the missing declarations are appended
                ' to it rather than put in a new file.
                If Not IsNothing(docDefaultlang) Then

                    Try
                        MInfo.Send(InfoType.Status, MessageTexts._84.Mu & docDefaultlang.Doc.FilePath, ShowLogType.ShowMsg)

                        ' The text is rebuilt because only the missing declarations may be
                        ' appended.
                        NewMemAdd = String.Empty

                        If issetM = False Then
                            NewMemAdd = MessageTexts._38() & MConfig.BaseCurrentMasterDefaultLang & MessageTexts._76()
                            If Not project.Language = MessageTexts._07 Then NewMemAdd = MessageTexts._40() & MConfig.BaseCurrentMasterDefaultLang & MessageTexts._77()
                            MInfo.Send(InfoType.Info, MessageTexts._85.Mu & NewMemAdd, ShowLogType.ShowMsg)
                        End If

                        If issetV = False Then
                            NewMemAddVar = MessageTexts._49() & MConfig.BaseCurrentVersionLang & MessageTexts._80()
                            If Not project.Language = MessageTexts._07 Then NewMemAddVar = MessageTexts._51() & MConfig.BaseCurrentVersionLang & MessageTexts._81()
                            MInfo.Send(InfoType.Info, MessageTexts._85.Mu & NewMemAddVar, ShowLogType.ShowMsg)
                        End If

                        ' Unlike the per-unit save, this backup is unconditional, and it runs
                        ' before the overwrite; its returned path is reported.
                        Dim StrPath = BaseCommon.FileBak(docDefaultlang.Doc.FilePath, docDefaultlang.DocCodeTree.Encoding.CodePage)
                        MInfo.Send(InfoType.Info, MessageTexts._86.Mu & StrPath, ShowLogType.ServerExclusive)

                        ' The new file content is the snapshot text, then the separator string,
                        ' then the master and version text, written in the document's original
                        ' encoding.
                        File.WriteAllText(docDefaultlang.Doc.FilePath, docDefaultlang.DocTreeStr & MessageTexts._32() & NewMemAdd & NewMemAddVar, docDefaultlang.DocCodeTree.Encoding)
                        MInfo.Send(InfoType.Info, MessageTexts._74(), MessageTexts._87.Mu, ShowLogType.ShowMsg)

                        MInfo.Send(InfoType.Status, MessageTexts._88.Mu & docDefaultlang.Doc.FilePath, ShowLogType.ShowMsg)

                    Catch ex As Exception
                        MInfo.Send(InfoType.Info, MessageTexts._74(), MessageTexts._89.Mu, ShowLogType.ShowMsg)
                        MInfo.Send(InfoType.Error, MessageTexts._90.Mu & ex.Message & MessageTexts._68() & docDefaultlang.Doc.FilePath, ShowLogType.ShowMsg)
                    End Try

                Else
                    ' 如果没有找到默认语言文件，则自动创建
                    WriteLog(MessageTexts._91.Mu, ShowLogType.ShowLog)

                    Dim DefLangFile As String = String.Empty
                    ' Only the two listed project languages set a file name; any other value
                    ' leaves DefLangFile empty.
                    Select Case MConfig.ProjectLang
                        Case ProjectLangEnum.Charp
                            DefLangFile = MessageTexts._92()
                        Case ProjectLangEnum.VB
                            DefLangFile = MessageTexts._93()
                    End Select

                    ' Roslyn's AddDocument returns a document in a new solution snapshot and
                    ' writes nothing to disk; the text is saved only by the version branch below.
                    Dim newDoc = project.AddDocument(MessageTexts._94() & DefLangFile, NewMemAdd & NewMemAddVar, New String() {MessageTexts._95()}, $"{Path.GetDirectoryName(project.FilePath)}{MessageTexts._96()}{DefLangFile}")

                    docDefaultlang = New ProjectHost.ProjectHnadler.DocItem With {
                            .Doc = newDoc,
                           .FilePath = newDoc.FilePath,
                           .FileName = IO.Path.GetFileName(.FilePath),
                           .DocCodeTree = newDoc.GetSyntaxTreeAsync.Result,
                           .DocTreeStr = .DocCodeTree.GetRoot.ToFullString
                           }

                    ' 自动备份项目文件
                    Dim StrPath = BaseCommon.FileBak(MConfig.BaseProjectFilePath, String.Empty)

                    ' The target version decides whether the new file is written: below 5 except
                    ' 3.1 it is only reported, at 5 or above or exactly 3.1 it is written, and
                    ' Nothing takes the last branch.
                    Dim ProjectVer = BaseCommon.GetTragetVersion
                    ' Example: 4.8 takes this branch and only posts messages, while 3.1 and 6 go
                    ' on to the file write below.
                    If Not IsNothing(ProjectVer) AndAlso ProjectVer < 5 And ProjectVer <> 3.1 Then
                        MInfo.Send(InfoType.Status, MessageTexts._84.Mu & docDefaultlang.Doc.FilePath, ShowLogType.ShowMsg)

                        NewMemAdd = String.Empty

                        If issetM = False Then
                            MInfo.Send(InfoType.Info, MessageTexts._97.Mu & MConfig.BaseCurrentMasterDefaultLang & MessageTexts._98 & NewMemAdd, ShowLogType.ShowMsg)
                        End If

                        If issetV = False Then
                            MInfo.Send(InfoType.Info, MessageTexts._99.Mu & MConfig.BaseCurrentVersionLang & MessageTexts._100 & NewMemAddVar, ShowLogType.ShowMsg)
                        End If

                        WriteLog(MessageTexts._101.Mu, ShowLogType.ShowLog)

                    ElseIf Not IsNothing(ProjectVer) AndAlso (ProjectVer >= 5 Or ProjectVer = 3.1) Then
                        ' The directory of the target path is created first, then the new
                        ' document's full text is written as UTF-8; a failure is logged together
                        ' with the exception.
                        Try
                            Dim TargetPath = $"{Path.GetDirectoryName(project.FilePath)}{MessageTexts._96}{DefLangFile}"
                            DirRemoveFileNameCreateDir(TargetPath)
                            Dim strLink = newDoc.GetSyntaxTreeAsync.Result.GetRoot.ToFullString
                            Call File.WriteAllText(TargetPath, strLink, System.Text.Encoding.UTF8)
                            WriteLog(MessageTexts._102.Mu, ShowLogType.ShowLog)
                        Catch ex As Exception
                            WriteLog(MessageTexts._103.Mu, ex, ShowLogType.ShowMsg)
                            WriteLog(MessageTexts._102.Mu, ShowLogType.ShowLog)
                        End Try
                    Else
                        ' Reached when no target version could be read, so the file is neither
                        ' written nor reported as skipped.
                        MInfo.Send(InfoType.Info, MessageTexts._104.Mu & ProjectVer.ToString(), ShowLogType.ServerExclusive)
                    End If

                End If

            End If

        Catch ex As Exception

            ' Any exception not caught by an inner handler ends the whole update with this single
            ' error message.
            MInfo.Send(InfoType.Error, MessageTexts._90.Mu & ex.Message, ShowLogType.ServerExclusive)

        End Try

    End Sub

    ''' <summary>
    ''' Removes every occurrence of each of the three marker strings in turn; empty input returns an
    ''' empty string, and the result is used only for display and logging.
    ''' </summary>
    Public Shared Function ShowStrRmTem(VContent As String) As String

        Dim i = {MessageTexts._32(), MessageTexts._105(), MessageTexts._106()}

        Dim s = VContent
        For Each item In i
            s = s.Replace(item, String.Empty)
        Next

        Return s

    End Function

End Class
