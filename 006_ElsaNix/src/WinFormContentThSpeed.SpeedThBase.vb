' Holds the shared state for a series of progress stages, each with its own navigation page.
' WinFormSpeedThBase keeps public fields for each stage, such as start time, counters and a list
' of key/DataTable pairs. Other code reads and updates these fields directly. Its constructor
' creates one page per stage, names it, sets its Tag to False and appends it to
' Master_NavigationFrame in a fixed order. ASP.NET and WPF projects get an extra scan page. The
' constructor reads MConfig.ProjectType, so MConfig must already be set.
Partial Class WinFormContentThSpeed
    Inherits DevExpress.XtraEditors.XtraForm

    Partial Public Class WinFormSpeedThBase
        ''' <summary>
        ''' The constructor fills only the NavigationFrame; it puts nothing into this TileBar.
        ''' </summary>
        Public Master_TileBar As New DevExpress.XtraBars.Navigation.TileBar()
        Public Master_NavigationFrame As New DevExpress.XtraBars.Navigation.NavigationFrame()
        ''' <summary>
        ''' Starts False; nothing in this class sets it.
        ''' </summary>
        Public Master_IsAllComplete As Boolean = False

        ''' <summary>
        ''' Every _StartDate field takes the time the instance is created, not the time its stage
        ''' starts.
        ''' </summary>
        Public FileSyn_StartDate As Date = Now
        Public FileSyn_CompleteCount As Integer = 0
        Public FileSyn_SuplusCount As Integer = 0
        Public FileSyn_SucceedFileCount As Integer = 0
        Public FileSyn_FailFileCount As Integer = 0
        ''' <summary>
        ''' Each _InfoList pairs a string key with a DataTable and starts empty. The same pattern
        ''' repeats for the other stages.
        ''' </summary>
        Public FileSyn_InfoList As New List(Of KeyValuePair(Of String, DataTable))

        Public ProjectInfo_InfoList As New List(Of KeyValuePair(Of String, DataTable))

        Public ProjectBuild_StartDate As Date = Now
        Public ProjectBuild_InfoCount As Integer = 0
        Public ProjectBuild_InfoErrorCount As Integer = 0
        Public ProjectBuild_InfoList As New List(Of KeyValuePair(Of String, DataTable))

        Public ProjectScan_InfoList As New List(Of KeyValuePair(Of String, DataTable))

        Public ProjectBuildB_StartDate As Date = Now
        Public ProjectBuildB_InfoCount As Integer = 0
        Public ProjectBuildB_InfoErrorCount As Integer = 0
        Public ProjectBuildB_InfoList As New List(Of KeyValuePair(Of String, DataTable))

        Public ProjectResxFileSyn_StartDate As Date = Now
        ''' <summary>
        ''' The only speed-mode field; it starts at 1.
        ''' </summary>
        Public ProjectResxFileSyn_SpeedMode As Integer = 1
        Public ProjectResxFileSyn_InfoList As New List(Of KeyValuePair(Of String, DataTable))

        Public ProjectTh_Panel_Right_GridControl As New DevExpress.XtraGrid.GridControl()
        Public ProjectTh_InfoList As New List(Of KeyValuePair(Of String, DataTable))

        Public ProjectResoucesBuild_StartDate As Date = Now
        Public ProjectResoucesBuild_InfoCount As Integer = 0
        Public ProjectResoucesBuild_InfoErrorCount As Integer = 0
        Public ProjectResoucesBuild_InfoResxFileHandlerCount As Integer = 0
        Public ProjectResoucesBuild_InfoList As New List(Of KeyValuePair(Of String, DataTable))

        Public ProjectResoucesFileSyn_StartDate As Date = Now
        Public ProjectResoucesFileSyn_CompleteCount As Integer = 0
        Public ProjectResoucesFileSyn_SuplusCount As Integer = 0
        Public ProjectResoucesFileSyn_SucceedFileCount As Integer = 0
        Public ProjectResoucesFileSyn_FailFileCount As Integer = 0
        Public ProjectResoucesFileSyn_InfoList As New List(Of KeyValuePair(Of String, DataTable))

        Public Sub New()
            Try
                ' Inserting at Pages.Count appends, so the pages appear in the order of these
                ' blocks: file sync, project info, build, scan, optional ASP/WPF scan, build B,
                ' resx sync, Th, resources build, resources file sync.
                FileSyn_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
                FileSyn_NavigationPage.Name = StringDecoder._2970()
                ' Every page starts with Tag = False, set before the page joins the frame.
                FileSyn_NavigationPage.Tag = False
                Master_NavigationFrame.Pages.Insert(Master_NavigationFrame.Pages.Count, FileSyn_NavigationPage)

                ProjectInfo_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
                ProjectInfo_NavigationPage.Name = StringDecoder._2971()
                ProjectInfo_NavigationPage.Tag = False
                Master_NavigationFrame.Pages.Insert(Master_NavigationFrame.Pages.Count, ProjectInfo_NavigationPage)

                ProjectBuild_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
                ProjectBuild_NavigationPage.Name = StringDecoder._2972()
                ProjectBuild_NavigationPage.Tag = False
                Master_NavigationFrame.Pages.Insert(Master_NavigationFrame.Pages.Count, ProjectBuild_NavigationPage)

                ProjectScan_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
                ProjectScan_NavigationPage.Name = StringDecoder._2973()
                ProjectScan_NavigationPage.Tag = False
                Master_NavigationFrame.Pages.Insert(Master_NavigationFrame.Pages.Count, ProjectScan_NavigationPage)

                ' Only ASPNET and WpfForm add a page; other project types leave both extra page
                ' fields unset. If MConfig is Nothing, the access throws, the Catch below runs,
                ' and no later pages are added.
                Select Case MConfig.ProjectType
                    Case BaseConfig.ProjectTypeEnum.ASPNET
                        ProjectScanASP_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
                        ProjectScanASP_NavigationPage.Name = StringDecoder._2974()
                        ProjectScanASP_NavigationPage.Tag = False
                        Master_NavigationFrame.Pages.Insert(Master_NavigationFrame.Pages.Count, ProjectScanASP_NavigationPage)
                    Case BaseConfig.ProjectTypeEnum.WpfForm
                        ProjectScanWPF_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
                        ProjectScanWPF_NavigationPage.Name = StringDecoder._2975()
                        ProjectScanWPF_NavigationPage.Tag = False
                        Master_NavigationFrame.Pages.Insert(Master_NavigationFrame.Pages.Count, ProjectScanWPF_NavigationPage)
                End Select

                ProjectBuildB_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
                ProjectBuildB_NavigationPage.Name = StringDecoder._2976()
                ProjectBuildB_NavigationPage.Tag = False
                Master_NavigationFrame.Pages.Insert(Master_NavigationFrame.Pages.Count, ProjectBuildB_NavigationPage)

                ProjectResxFileSyn_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
                ProjectResxFileSyn_NavigationPage.Name = StringDecoder._2977()
                ProjectResxFileSyn_NavigationPage.Tag = False
                Master_NavigationFrame.Pages.Insert(Master_NavigationFrame.Pages.Count, ProjectResxFileSyn_NavigationPage)

                ProjectTh_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
                ProjectTh_NavigationPage.Name = StringDecoder._2978()
                ProjectTh_NavigationPage.Tag = False
                Master_NavigationFrame.Pages.Insert(Master_NavigationFrame.Pages.Count, ProjectTh_NavigationPage)

                ProjectResoucesBuild_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
                ProjectResoucesBuild_NavigationPage.Name = StringDecoder.DecodeString185()
                ProjectResoucesBuild_NavigationPage.Tag = False
                Master_NavigationFrame.Pages.Insert(Master_NavigationFrame.Pages.Count, ProjectResoucesBuild_NavigationPage)

                ProjectResoucesFileSyn_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
                ProjectResoucesFileSyn_NavigationPage.Name = StringDecoder._2980()
                ProjectResoucesFileSyn_NavigationPage.Tag = False
                Master_NavigationFrame.Pages.Insert(Master_NavigationFrame.Pages.Count, ProjectResoucesFileSyn_NavigationPage)
            Catch ex As Exception
                Mlog.WriteLog(StringDecoder._2981(), ex, Qt.Config.TextLog.ShowLogType.Normal)
            End Try
        End Sub
    End Class

    ''' <summary>
    ''' Integer-backed with values 0 and 1; the member name Rigth is used as written.
    ''' </summary>
    Public Enum ProjectTh_InfoType As Integer
        Master = 0
        Rigth = 1
    End Enum
End Class
