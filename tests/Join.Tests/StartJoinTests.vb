Imports System.IO
Imports System.Windows.Forms
Imports ElsaNix
Imports Xunit

' The window started as the README starts it: the program's own start-up (My.Application, StartForm) with the
' arguments as given. A timer writes down what the main window shows; then, signed in by the program's own
' call of a test (a plain unpaid user, the state a sign-in leaves), it opens each screen JOIN_TILES names
' ("tag:screen") from its tile, in the code-scan screen runs the scan and writes down what the helper reported,
' and once the last helper host is closed records a backup and writes down what its session holds.
Public Module StartProgram
    Public Sub StartAsTheUserDoes(VResult As String)
        Dim VLines As New List(Of String)
        Dim VTiles As New Queue(Of String)(If(Environment.GetEnvironmentVariable("JOIN_TILES"), "").Split({","c}, StringSplitOptions.RemoveEmptyEntries))
        Dim VMain As BaseForm = Nothing
        Dim VScreen As Form = Nothing
        Dim VTimer As New Timer With {.Interval = 500}
        AddHandler VTimer.Tick,
            Sub()
                If VMain Is Nothing Then
                    VMain = Application.OpenForms.OfType(Of BaseForm)().FirstOrDefault(Function(i) i.Visible)
                    If VMain Is Nothing Then Return
                    VLines.Add("shown|" & MConfigFilePath)
                    MUser = New Client.UserInfo With {.Result = Client.ReturnResultEnum.Souceed, ._UserNmae = "user", ._UserVipType = 0}
                ElseIf VTiles.Count = 0 Then
                    If MBuildServer.VServicehost IsNot Nothing Then Return ' the last helper run's host is closed
                    If MConfigFilePath <> "" Then
                        ' A backup recorded as code scan's update records one, read back from its session.
                        Dim VSession = FileBak.GetSession()
                        BaseCommon.FileBakHeandler(Path.Combine(Path.GetDirectoryName(MConfigFilePath), "Program.vb"), "bak", VSession)
                        VLines.AddRange(VSession.Query(Of FileBak.FileBakData)().Select(Function(i) "bak|" & i.SoucesFilePath))
                    End If
                    File.WriteAllLines(VResult, VLines)
                    Environment.Exit(0)
                ElseIf VScreen Is Nothing Then
                    Dim VTile = VTiles.Peek().Split(":"c)
                    VScreen = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(i) i.Visible AndAlso i.GetType().Name = VTile(1))
                    If VScreen Is Nothing Then
                        ' A press and release on the tile, as the mouse gives them; BaseForm's handler shows the screen modally.
                        VMain.BeginInvoke(New Action(Sub() ClickTile(VMain.TileControl1, VTile(0))))
                    Else
                        VLines.Add("screen|" & VTile(1) & "|" & (VScreen.Size = VMain.Size))
                        If TypeOf VScreen Is WinFormFileCodeScan Then CType(VScreen, WinFormFileCodeScan).SimpleButton4.PerformClick()
                    End If
                ElseIf TypeOf VScreen Is WinFormFileCodeScan AndAlso CType(VScreen, WinFormFileCodeScan).ProgressPanel1.Visible Then
                    Return
                Else
                    If TypeOf VScreen Is WinFormFileCodeScan Then
                        For Each VItem As WinFormFileCodeScan.TreeItem In CType(CType(VScreen, WinFormFileCodeScan).TreeList1.DataSource, IEnumerable)
                            If Not VItem.IsFolder Then VLines.Add("found|" & VItem.FillPath & "|" & VItem.Content)
                        Next
                    End If
                    VScreen.Close()
                    VScreen = Nothing
                    VTiles.Dequeue()
                End If
            End Sub
        VTimer.Start()
        GetType(BaseForm).Assembly.GetType("ElsaNix.My.MyApplication").GetMethod("Main", Reflection.BindingFlags.Static Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic).Invoke(Nothing, {Environment.GetCommandLineArgs().Skip(1).ToArray()})
    End Sub

    Private Sub ClickTile(VTiles As DevExpress.XtraEditors.TileControl, VTag As String)
        Dim VView = VTiles.Controls(VTiles.Groups.SelectMany(Function(i) i.Items).ToList().FindIndex(Function(i) VTag.Equals(i.Tag)))
        Dim VArgs As New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)
        For Each VName In {"OnMouseDown", "OnMouseUp"}
            GetType(Control).GetMethod(VName, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(VView, {VArgs})
        Next
    End Sub
End Module

Partial Public Class JoinTests
    Private Function StartTheWindow(VDir As String, ParamArray VArgs As String()) As String()
        Dim VResult As String = Path.GetTempFileName()
        RunProgram(VArgs, VDir, "JOIN_START=" & VResult, "JOIN_TILES=" & If(VArgs.Length = 0, "", "_1635:WinFormSynResuces,_1657:WinFormFileBak,_1655:WinFormFileCodeScan"))
        Return File.ReadAllLines(VResult).Select(Function(i) i.Replace(VDir, "<dir>")).ToArray()
    End Function

    <Fact>
    Public Sub TheWindowStartsWithoutAProject()
        Assert.Equal({"shown|"}, StartTheWindow(Path.GetTempPath()))
    End Sub

    ' The project file is one this program made (LangProject.CreateLangProject); StartForm opens it and shows the
    ' main window, whose tiles open the screens sized as the main window; the scan's helper replies fill its tree.
    <Fact>
    Public Sub TheWindowStartsWithItsProjectAndItsTilesRunTheScreens()
        Dim VDir = CopySample("VbApp")
        RunProgram({"create", Path.Combine(VDir, "VbApp.vbproj"), Path.Combine(VDir, "VbApp.Xml")}, VDir)
        Dim VLines = StartTheWindow(VDir, Path.Combine(VDir, "VbApp.Xml"))
        Assert.Equal({"shown|<dir>/VbApp.Xml", "screen|WinFormSynResuces|True", "screen|WinFormFileBak|True", "screen|WinFormFileCodeScan|True"}, VLines.Take(4))
        Assert.Contains("found|<dir>/Program.vb|""你好""", VLines)
        ' After the helper runs, the window's database steps work as before them: a backup is recorded.
        Assert.Contains("bak|Program.vb", VLines)
    End Sub
End Class
