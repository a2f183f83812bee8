Imports NetConfig
Imports Xunit

' Part of JoinTests, so the helper jobs run one at a time.
Partial Public Class JoinTests
    ' The helper job WinFormContentTh's build step starts (GetProjectInfo: NewYSHO on the project file);
    ' AddIsStart is what the screen goes on at (its handler is reached through MBaseFrom.Invoke, see README).
    <Fact>
    Public Sub NewYshoJobReportsTheProjectAndAddIsStart()
        Dim VLines = RunJob(WorkConfigMode.NewYSHO, "VbApp")
        Assert.Contains(VLines, Function(i) i.StartsWith("AddIsStart|VbApp"))
    End Sub
End Class
