' Adds an AssemblyResolve handler to a project's application entry file, so that satellite
' ".resources" assemblies are loaded from culture-named folders beside the running executable. The
' constructor picks the candidate documents by file name. StartHandler then runs a verify visitor
' over each document, which reports three things: whether the handler is already there, whether
' the class checks out, and the text offsets for the method and for its registration lines. The
' method text from GetVbMent or GetCharpMent, plus one registration line per offset, is queued as
' FileTextEidt edits and saved to the document's file path.
Imports Microsoft.CodeAnalysis
Imports MultiLangDll
Namespace MainInsert
    Public Class WinMainHandler
        Public project As Project = Nothing
        Public VWindowsList As List(Of Document) = New List(Of Document)()
        Public vSemanticModel As SemanticModel = Nothing
        Public VCom As Compilation
        ''' <summary>
        ''' This default is replaced by the constructor argument.
        ''' </summary>
        Public VCurrentLang As Arh.ProjectHnadler.LangEnum = Arh.ProjectHnadler.LangEnum.VB
        ''' <summary>
        ''' If an exception is thrown, it is only logged. VWindowsList then keeps its empty initial
        ''' list, so StartHandler does nothing. Any LangEnum value other than VB or CSharp also
        ''' leaves the list empty.
        ''' </summary>
        Public Sub New(ByRef VProject As Project, VCurrentLang As Arh.ProjectHnadler.LangEnum)
            Try
                project = VProject
                Me.VCurrentLang = VCurrentLang
                Select Case VCurrentLang
                    Case Arh.ProjectHnadler.LangEnum.VB
                        ' The match is a case-insensitive suffix test, so for C# a path such as
                        ' "MyProgram.cs" is also selected.
                        VWindowsList = project.Documents.Where(Function(x) x.FilePath.ToLower.EndsWith("Application.Designer.vb".ToLower)).ToList()
                    Case Arh.ProjectHnadler.LangEnum.CSharp
                        VWindowsList = project.Documents.Where(Function(x) x.FilePath.ToLower.EndsWith("Program.cs".ToLower)).ToList()
                End Select

                WriteLog("MainLoadDocCount:" + VWindowsList.Count.ToString(), BNBaseSharedLib.ShowLogType.ShowNomarl)
            Catch ex As Exception
                WriteLog("Er556022203263", ex, BNBaseSharedLib.ShowLogType.ShowError)
            End Try
        End Sub
        Public Sub StartHandler()
            Try
                Dim VFileName As String = ""
                ' -1 means the visitor found no place to put the class method. This is checked
                ' after the language branch.
                Dim VClassInsertPoint As Integer = -1
                Dim VLoadInsertList As List(Of Integer) = New List(Of Integer)


                For Each VWindowsListitem As Document In VWindowsList
                    Arh.VProjectHnadler.OpertionInfo(BNBaseSharedLib.OpertaionInfo.OperationLog, Mu("正在添加加载优化: ") + IO.Path.GetFullPath(VWindowsListitem.FilePath), BNBaseSharedLib.ShowLogType.ShowNomarl)
                    ' The Result call blocks until the tree is available.
                    Dim VRoot As SyntaxNode = VWindowsListitem.GetSyntaxTreeAsync().Result().GetRoot()
                    Dim VContent As String = VRoot.ToFullString()
                    VFileName = IO.Path.GetFileName(VWindowsListitem.FilePath)
                    WriteLog(VWindowsListitem.FilePath, BNBaseSharedLib.ShowLogType.ShowNomarl)
                    Select Case VCurrentLang
                        Case Arh.ProjectHnadler.LangEnum.VB
                            Dim VVisitor As MainVerifyVisitorcVB = New MainVerifyVisitorcVB()
                            VVisitor.Visit(VRoot)
                            ' The visitor's offsets are later applied to VRoot.ToFullString(), so
                            ' they must be positions in that same text.
                            VClassInsertPoint = VVisitor.VClassEndInsertPoint
                            VLoadInsertList = VVisitor.VAllHandlerInsertPoint
                            ' The already-loaded check comes before class verification, so a file
                            ' that already has the handler is never edited twice.
                            If VVisitor.VIsAlreadyLoad Then
                                WriteLog(Mu("已添加优化跳过:") + VFileName, BNBaseSharedLib.ShowLogType.ShowNomarl)
                                Continue For
                            End If
                            If VVisitor.VClassVerify = False Then
                                WriteLog(Mu("类验证错误名称不为:MyApplication"), BNBaseSharedLib.ShowLogType.ShowNomarl)
                                Continue For
                            End If
                        Case Arh.ProjectHnadler.LangEnum.CSharp
                            Dim VVisitor As MainVerifyVisitorcCharp = New MainVerifyVisitorcCharp()
                            VVisitor.Visit(VRoot)
                            VClassInsertPoint = VVisitor.VClassEndInsertPoint
                            VLoadInsertList = VVisitor.VAllHandlerInsertPoint
                            If VVisitor.VIsAlreadyLoad Then
                                WriteLog(Mu("已添加优化跳过:") + VFileName, BNBaseSharedLib.ShowLogType.ShowNomarl)
                                Continue For
                            End If
                            If VVisitor.VClassVerify = False Then
                                WriteLog(Mu("类验证错误名称不为:MyApplication"), BNBaseSharedLib.ShowLogType.ShowNomarl)
                                Continue For
                            End If
                    End Select

                    WriteLog(Mu("正在添加加载优化:") + VFileName, BNBaseSharedLib.ShowLogType.ShowNomarl)
                    Dim VText As String = ""
                    Dim VeditList As List(Of FileTextEidt.ContentItem) = New List(Of FileTextEidt.ContentItem)
                    Dim VMent As String = ""
                    ' The resolver method is always queued first, at the class end. A file with no
                    ' class insertion point is skipped before any edit is built.
                    If VClassInsertPoint <> -1 Then
                        Select Case VCurrentLang
                            Case Arh.ProjectHnadler.LangEnum.VB
                                VMent = GetVbMent()
                            Case Arh.ProjectHnadler.LangEnum.CSharp
                                VMent = GetCharpMent()
                        End Select
                        VeditList.Add(New FileTextEidt.ContentItem(FileTextEidt.ModeEnum.Add, VClassInsertPoint, VMent))
                    Else
                        WriteLog(Mu("类插入点校验失败:") + VFileName, BNBaseSharedLib.ShowLogType.ShowNomarl)
                        Continue For
                    End If

                    ' Edits are saved only when at least one registration point exists. With none,
                    ' the queued method edit is discarded and the file stays untouched.
                    If VLoadInsertList.Count() > 0 Then
                        For Each VLoadInsertListitem In VLoadInsertList
                            Select Case VCurrentLang
                                Case Arh.ProjectHnadler.LangEnum.VB
                                    ' The Visual Basic insertion is a comment line followed by an
                                    ' AddHandler line, and each line ends with the newline string
                                    ' from BaseCommon.
                                    VMent = "'Method ""PELBENIAMultiLangGen_AssemblyResolve"" No Exists Auto Add here Code,ElsaNix:In Allow Set Close Auto Insert" + BaseCommon.GetFileCodeScan_NewRowStr()
                                    VMent = VMent + "AddHandler AppDomain.CurrentDomain.AssemblyResolve, AddressOf PELBENIAMultiLangGen_AssemblyResolve" + BaseCommon.GetFileCodeScan_NewRowStr()
                                Case Arh.ProjectHnadler.LangEnum.CSharp
                                    ' The C# text begins with a newline so that the marker comment
                                    ' starts on its own line at the insertion point.
                                    VMent = BaseCommon.GetFileCodeScan_NewRowStr() & "//Method ""PELBENIAMultiLangGen_AssemblyResolve"" No Exists Auto Add here Code,ElsaNix:In Allow Set Close Auto Insert" + BaseCommon.GetFileCodeScan_NewRowStr()
                                    VMent = VMent + "AppDomain.CurrentDomain.AssemblyResolve += PELBENIAMultiLangGen_AssemblyResolve;" + BaseCommon.GetFileCodeScan_NewRowStr()
                            End Select
                            VeditList.Add(New FileTextEidt.ContentItem(FileTextEidt.ModeEnum.Add, VLoadInsertListitem, VMent))
                        Next
                        ' Every edit is built against the untouched original text. StartExecute
                        ' applies the whole list, and Save writes the result to the document's own
                        ' file path.
                        Dim VTextInsert = New FileTextEidt(VRoot.ToFullString(), VeditList)
                        VTextInsert.StartExecute()
                        ' A failed save is logged and the loop moves on to the next document.
                        If VTextInsert.Save(VWindowsListitem.FilePath) = False Then
                            WriteLog("SaveFailed:" + VWindowsListitem.FilePath, BNBaseSharedLib.ShowLogType.ShowError)
                            Continue For
                        End If
                        WriteLog(Mu("添加加载优化完毕:") + VFileName, BNBaseSharedLib.ShowLogType.ShowNomarl)
                    Else
                        WriteLog(Mu("构造函数插入数为0失败:") + VFileName, BNBaseSharedLib.ShowLogType.ShowNomarl)
                        Continue For
                    End If

                Next
            Catch ex As Exception
                WriteLog(Mu("Er536022203252语言优化插入处理失败!"), ex, BNBaseSharedLib.ShowLogType.ShowError)
            End Try
        End Sub
        ''' <summary>
        ''' Builds the Visual Basic resolver source. It parses the requested name and acts only on
        ''' names ending in ".resources". It then loads &lt;exe folder&gt;\&lt;culture
        ''' name&gt;\&lt;name&gt;.dll from bytes. For example, "App.resources, Culture=fr-FR" maps
        ''' to "&lt;exe folder&gt;\fr-FR\App.resources.dll". In every other case, including errors,
        ''' it returns Nothing.
        ''' </summary>
        Private Function GetVbMent() As String
            Dim VRet As String = ""
            VRet = VRet + "Private Function PELBENIAMultiLangGen_AssemblyResolve(sender As Object, args As ResolveEventArgs) As System.Reflection.Assembly " + vbNewLine
            VRet = VRet + "    Try " + vbNewLine
            VRet = VRet + "        Dim VName As System.Reflection.AssemblyName = New System.Reflection.AssemblyName(args.Name) " + vbNewLine
            VRet = VRet + "        Dim VDirName As String = VName.CultureInfo.Name " + vbNewLine
            VRet = VRet + "        If VName.Name.ToLower.EndsWith("".resources"".ToLower) Then " + vbNewLine
            VRet = VRet + "            Dim VDir As String = IO.Path.GetDirectoryName(System.Diagnostics.Process.GetCurrentProcess.MainModule.FileName) " + vbNewLine
            VRet = VRet + "            Dim VFilePath As String = VDir + ""\"" + VDirName + ""\"" + VName.Name + "".dll"" " + vbNewLine
            VRet = VRet + "            If System.IO.File.Exists(VFilePath) Then " + vbNewLine
            VRet = VRet + "                Return System.Reflection.Assembly.Load(IO.File.ReadAllBytes(VFilePath)) " + vbNewLine
            VRet = VRet + "            End If " + vbNewLine
            VRet = VRet + "        End If " + vbNewLine
            VRet = VRet + "        Return Nothing " + vbNewLine
            VRet = VRet + "    Catch ex As Exception " + vbNewLine
            VRet = VRet + "        Return Nothing " + vbNewLine
            VRet = VRet + "    End Try " + vbNewLine
            VRet = VRet + "End Function " + vbNewLine
            ' Line endings are switched to BaseCommon's newline string so the inserted block
            ' matches the rest of the edited text.
            Return VRet.Replace(vbNewLine, BaseCommon.GetFileCodeScan_NewRowStr())
        End Function
        ''' <summary>
        ''' This is the C# version of the same resolver. It has the same path rule, returns null on
        ''' a miss or an exception, and is declared static.
        ''' </summary>
        Private Function GetCharpMent() As String
            Dim VRet As String = ""
            VRet = VRet + "private static System.Reflection.Assembly PELBENIAMultiLangGen_AssemblyResolve(object sender, ResolveEventArgs args) " + vbNewLine
            VRet = VRet + "{ " + vbNewLine
            VRet = VRet + "    try " + vbNewLine
            VRet = VRet + "    { " + vbNewLine
            VRet = VRet + "        System.Reflection.AssemblyName VName = new System.Reflection.AssemblyName(args.Name); " + vbNewLine
            VRet = VRet + "        string VDirName = VName.CultureInfo.Name; " + vbNewLine
            VRet = VRet + "        if (VName.Name.ToLower().EndsWith("".resources"".ToLower())) " + vbNewLine
            VRet = VRet + "        { " + vbNewLine
            VRet = VRet + "            string VDir = System.IO.Path.GetDirectoryName(System.Diagnostics.Process.GetCurrentProcess().MainModule.FileName); " + vbNewLine
            ' The doubled quotes here are Visual Basic escaping. The generated C# reads "\\",
            ' which is a single backslash separator.
            VRet = VRet + "            string VFilePath = VDir + ""\\"" + VDirName + ""\\"" + VName.Name + "".dll""; " + vbNewLine
            VRet = VRet + "            if (System.IO.File.Exists(VFilePath)) " + vbNewLine
            VRet = VRet + "            { " + vbNewLine
            VRet = VRet + "                return System.Reflection.Assembly.Load(System.IO.File.ReadAllBytes(VFilePath)); " + vbNewLine
            VRet = VRet + "            } " + vbNewLine
            VRet = VRet + "        } " + vbNewLine
            VRet = VRet + "        return null; " + vbNewLine
            VRet = VRet + "    } " + vbNewLine
            VRet = VRet + "    catch (Exception ex) " + vbNewLine
            VRet = VRet + "    { " + vbNewLine
            VRet = VRet + "        return null; " + vbNewLine
            VRet = VRet + "    } " + vbNewLine
            VRet = VRet + "} " + vbNewLine
            Return VRet.Replace(vbNewLine, BaseCommon.GetFileCodeScan_NewRowStr())
        End Function
    End Class
End Namespace
