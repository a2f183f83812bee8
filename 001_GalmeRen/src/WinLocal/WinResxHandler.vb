' Localizes WinForms designer files of a Roslyn project. Load collects each .Designer.vb or
' .Designer.cs document, chosen by VCurrentLang, together with its syntax tree into VWindowsList,
' and StartHandler, which must run after Load, walks that map. For each document, a visitor fills
' a parameter collection with resource values and ContentItemList with text edits. The matching
' .resx is then generated through Common.GenResx, and unless resx-only mode is set, FileTextEidt
' rewrites and saves the designer source. The resx and the source file are each backed up before
' they are changed, and a failure in one document is logged without stopping the rest.
Imports System.Xml
Imports BrivaLiaSharedLib
Imports Microsoft.CodeAnalysis
Imports MultiLangDll

Namespace WinLocal
Public Class WinResxHandler
    Public project As Project = Nothing
    Public VWindowsList As New Dictionary(Of Document, SyntaxTree)
    Public vSemanticModel As SemanticModel = Nothing
    Public Sub New(ByRef VProject As Project, ByVal VCurrentLang As ProjectLangEnum)
        project = VProject
        Me.VCurrentLang = VCurrentLang
    End Sub
    ''' <summary>
    ''' Read from the shared options when the instance is created and passed unchanged to both
    ''' visitors.
    ''' </summary>
    Public VRegex As String = Arh.VCurrentOpPara.FileCodeScan_RgexStr
    Public VCom As Compilation
    Public VCurrentLang As ProjectLangEnum = ProjectLangEnum.VB
    Public Sub Load()
        Dim VDocuments As Object = Nothing

        Select Case VCurrentLang
            Case ProjectLangEnum.VB
                ' The suffix match is case-insensitive because both sides are lowered, so a file
                ' named Form1.designer.VB also matches.
                VDocuments = (From x As Document In project.Documents Where CType(x, TextDocument).FilePath.ToLower.EndsWith(".Designer.vb".ToLower) Select x).ToList

            Case ProjectLangEnum.Csharp
                VDocuments = (From x As Document In project.Documents Where CType(x, TextDocument).FilePath.ToLower.EndsWith(".Designer.cs".ToLower) Select x).ToList

        End Select

        For Each x As Document In VDocuments
            ' Result blocks until each tree is parsed, so Load runs synchronously.
            VWindowsList.Add(x, x.GetSyntaxTreeAsync.Result)
        Next
        WriteLog("LoadDocCount:" & VDocuments.Count.ToString, ShowLogType.Normal)
    End Sub
    Public Sub StartHandler(ByRef VCom As Compilation)
        Dim VName As String = ""
        Dim VTextStr As String = ""
        Dim VResxFileName As String = ""
        Dim VDocSemanticModel As SemanticModel = Nothing

        Dim VFieldType As Dictionary(Of String, String) = Nothing

        Dim VResxType As New Dictionary(Of String, String)
        Dim ContentItemList As New List(Of FileTextEidt.ContentItem)


        Dim VDoc2 As XmlDocument = Nothing


        Dim VTotal = VWindowsList.Count, VIndex = 0
        For Each VDocKv In VWindowsList
            ' The stop flag is checked once per document and ends the whole run; documents already
            ' saved stay as they are.
            If Arh.VProjectHnadler.VIsStop = True Then
                Exit Sub
            End If

            VIndex += 1
            Try
                VName = IO.Path.GetFileName(CType(VDocKv.Key, TextDocument).FilePath)
                Arh.VProjectHnadler.OpertionInfo(OpertaionInfo.Percentage, "正在本地化处理: ".Mu & VIndex.ToString & " / " & VTotal.ToString & " " & IO.Path.GetFileNameWithoutExtension(CType(VDocKv.Key, TextDocument).FilePath), ShowLogType.Normal)

                ' ContentItemList is reused across iterations and handed to the visitor, so it is
                ' cleared first to drop the previous document's edits.
                ContentItemList.Clear()
                ' ToFullString keeps comments and whitespace, so this string is the complete file
                ' text that FileTextEidt later edits and saves.
                VTextStr = VDocKv.Value.GetRoot.ToFullString
                Dim VParameterCollection As New Dictionary(Of String, String)
                VDocSemanticModel = VCom.GetSemanticModel(VDocKv.Value)

                Select Case VCurrentLang
                    Case ProjectLangEnum.VB
                        Dim VWinVisitVB As New WindowsVisitVB(VDocSemanticModel, VParameterCollection, ContentItemList, VRegex)
                        VWinVisitVB.Visit(VDocKv.Value.GetRoot)
                        VWinVisitVB.InitialAllValue()
                        VWinVisitVB.InitailAllControlInsertPoint()

                        VResxFileName = VWinVisitVB.ResxName
                        VFieldType = VWinVisitVB.VFieldType
                        ' Only the VB path honors the skip-verification option; the C# path below
                        ' always runs Common.VerifyParentIsWinwow.
                        If Arh.VCurrentOpPara.FileCodeScan_WinLocal_NoWinClassVerify = False Then
                            If Common.VerifyParentIsWinwow(VDocSemanticModel, VWinVisitVB.VClassNameSyntaxNode) = False Then
                                WriteLog("不是窗口程序跳过处理:".Mu & VName, ShowLogType.Normal)
                                Continue For
                            End If
                        Else
                            WriteLog("已开启跳过窗体类型验证跳过:".Mu & VName, ShowLogType.Normal)
                        End If
                    Case ProjectLangEnum.Csharp
                        Dim Windcs = New WindowsVisitCharp(VDocSemanticModel, VParameterCollection, ContentItemList, VRegex)
                        Windcs.Visit(VDocKv.Value.GetRoot)
                        Windcs.InitialAllValue()
                        Windcs.InitailAllControlInsertPoint()
                        VResxFileName = Windcs.ResxName
                        VFieldType = Windcs.VFieldType
                        If Common.VerifyParentIsWinwow(VDocSemanticModel, Windcs.VClassNameSyntaxNode) = False Then
                            WriteLog("不是窗口程序跳过处理:".Mu & VName, ShowLogType.Normal)
                            Continue For
                        End If
                End Select


                ' The resx file is looked for beside the designer file, under the name the visitor
                ' reported in ResxName.
                Dim FFilePath As String = IO.Path.GetDirectoryName(CType(VDocKv.Key, TextDocument).FilePath) & "\" & VResxFileName
                If Common.IsReadResxIsEnabledLocatol(FFilePath, VDoc2) = True Then
                    WriteLog("已开启本地化跳过:".Mu & VName, ShowLogType.Normal)
                    Continue For
                End If

                '备份
                Call BaseCommon.FileBak(FFilePath)

                Dim TypeInfoDir As New Dictionary(Of String, String)
                ' Builds field name to "TypeName,AssemblyName" entries for GenResx, skipping
                ' me/this, types with no namespace (no dot in the name) and types whose assembly
                ' name is blank; e.g. a value Ns.MyButton gets "," and its containing assembly's
                ' display name appended.
                For Each kv In VFieldType
                    Try
                        ' GetTypeByMetadataName returns Nothing for a type the compilation cannot
                        ' resolve; the member access on Vx then throws, and the catch logs and
                        ' skips that field.
                        Dim Vx = VCom.GetTypeByMetadataName(kv.Value)
                        WriteLog("TypeInfo:" & kv.Key & ":" & kv.Value, ShowLogType.Debug)
                        If kv.Key.ToLower = "me" Or kv.Key.ToLower = "this" Then
                            WriteLog("TypeInfoNoHandler:" & kv.Key, ShowLogType.Debug)
                            Continue For
                        End If
                        '只解决命名空间里的类型
                        If kv.Value.Split(New String() {"."}, StringSplitOptions.RemoveEmptyEntries).Count <= 1 Then
                            WriteLog("TypeInfoNoHandler:" & kv.Key & ":" & kv.Value, ShowLogType.Debug)
                            Continue For
                        End If
                        WriteLog("TypeInfo:" & Vx.ToDisplayString(), ShowLogType.Debug)
                        WriteLog("TypeInfo:" & Vx.ContainingAssembly.ToDisplayString(), ShowLogType.Debug)
                        If String.IsNullOrWhiteSpace(Vx.ContainingAssembly.ToDisplayString) Then
                            WriteLog("TypeInfoNoHandlerEm" & kv.Key & ":" & kv.Value, ShowLogType.Debug)
                            Continue For
                        End If
                        TypeInfoDir.Add(kv.Key, kv.Value & ",".ToString & Vx.ContainingAssembly.ToDisplayString)
                    Catch ex As Exception
                        WriteLog("TypeInfoErro:" & kv.Key & ":" & kv.Value & ":" & ex.Message, ShowLogType.Debug)
                    End Try

                Next
                ' When GenResx fails, the source edits are skipped for this document too.
                If Common.GenResx(VParameterCollection, FFilePath, VDoc2, TypeInfoDir) = False Then
                    WriteLog("本地化Resx资源开启失败:".Mu & VName, ShowLogType.Normal)
                    Continue For
                End If

                ' In resx-only mode the resx is updated, but the designer file is neither backed
                ' up nor changed.
                If Arh.VCurrentOpPara.FileCodeScan_WinLocal_OnlyResxUpdate = True Then
                    WriteLog("已开启跳过代码更新跳过..:".Mu & VName, ShowLogType.Normal)
                    Continue For
                End If

                WriteLog("开启本地化:".Mu & VName, ShowLogType.Normal)
                '开始
                '备份
                Call BaseCommon.FileBak(CType(VDocKv.Key, TextDocument).FilePath)
                Dim VTempSstr As String = ""

                Dim VOpertionList As New List(Of FileTextEidt.ContentItem)
                ' A copy is passed because FileTextEidt empties the list it receives while
                ' applying the edits.
                VOpertionList.AddRange(ContentItemList)

                Dim VEidtHandler As New FileTextEidt(VTextStr, VOpertionList)
                VEidtHandler.StartExecute()
                VEidtHandler.Save(CType(VDocKv.Key, TextDocument).FilePath)
            Catch ex As Exception
                Call WriteLog("Er420161203251", ex, ShowLogType.Mini)
            End Try
        Next

    End Sub
End Class
End Namespace
