' Sets up the main window and its background account and SDK checks. The constructor stores the
' form in the globals MBaseFrom and MForm and builds the tiles. Load runs Initial and queues an
' SDK 10 check on the thread pool, and Shown starts a Visual Studio version pick that runs only
' once. UsrAutoLong logs in with saved credentials and sets VIsAutoLongCurrent while it runs, and
' TileControl1_ItemClick reads that flag to refuse tile actions. CreateOrOpenProjectSdkDownload
' runs once per arming of MCreateOpenProjectSdkDownLoad, which callers set to True just before
' calling it.
Imports System.ComponentModel
Imports System.IO
Imports System.Threading

Imports DevExpress.LookAndFeel

Imports MultiLangDll
Imports ElsaNix.Client
Imports ElsaNix.QT.Computer
Imports ElsaNix.Qt.Config

Partial Public Class BaseForm

    ''' <summary>
    ''' 状态
    ''' </summary>
    Enum SetSate
        Initial
        OpenConfig
    End Enum


    ''' <summary>
    ''' 图片
    ''' </summary>
    Public Class ReImage
        ''' <summary>
        ''' The top-bar tile whose image the hover code swaps; SetTilGroupState points it at the
        ''' converted count tile, and TileBar1_MouseMove restores its normal image when the pointer
        ''' leaves.
        ''' </summary>
        Public Vi As DevExpress.XtraEditors.TileItem = Nothing
        Public Toke As String = StringDecoder._1521()
        ''' <summary>
        ''' True while the hovered image is shown, so repeated MouseMove events over the same tile
        ''' don't reassign it; cleared once the pointer moves elsewhere.
        ''' </summary>
        Public IsLoad As Boolean = False
        Public VSelect As Boolean = False
        Public VPress As Boolean = False
        Public Shared ReadOnly Property ProgressGif As Drawing.Image
            Get
                Dim V As Drawing.Image = Nothing
                ' MSkinIndex 0, 1 and 2 each select one resource and any other value returns
                ' Nothing; GetNormalImage and GetHoveredImage follow the same mapping.
                Select Case MSkinIndex
                    Case 0
                        V = My.Resources.Re_101_Sk4
                    Case 1
                        V = My.Resources.Re_101_Sk2
                    Case 2
                        V = My.Resources.Re_101_Sk3
                End Select

                Return V
            End Get
        End Property

        Public Shared ReadOnly Property GetNormalImage As Drawing.Image
            Get
                Dim V As Drawing.Image = Nothing
                Select Case MSkinIndex
                    Case 0
                        V = My.Resources.Re_101_Sk41_Png
                    Case 1
                        V = My.Resources.Re_101_Sk21_Png
                    Case 2
                        V = My.Resources.Re_101_Sk31_Png
                End Select

                Return V
            End Get
        End Property
        Public Shared ReadOnly Property GetHoveredImage As Drawing.Image
            Get
                Dim V As Drawing.Image = Nothing
                Select Case MSkinIndex
                    Case 0
                        V = My.Resources.Re_101_Sk42_Png
                    Case 1
                        V = My.Resources.Re_101_Sk22_Png
                    Case 2
                        V = My.Resources.Re_101_Sk32_Png
                End Select

                Return V
            End Get
        End Property
        Public Sub Skin()

            Vi.Image = GetNormalImage
        End Sub

    End Class

    ''' <summary>
    ''' True only while UsrAutoLong is logging in; during that time TileControl1_ItemClick shows a
    ''' message and ignores the click.
    ''' </summary>
    Private VIsAutoLongCurrent As Boolean = False
    Private IsLoad As Boolean = False

    Public Sub New()
        DevExpress.XtraEditors.WindowsFormsSettings.ForceDirectXPaint()
        DevExpress.XtraEditors.WindowsFormsSettings.SetDPIAware()
        InitializeComponent()
        ' Publishing the instance here lets code reached from InitialContentMent, and Initial's
        ' call through MBaseFrom, reach this same form.
        MBaseFrom = Me
        MForm = Me
        InitialContentMent()
        BaseCommon.UpdateLangList()
    End Sub

    ''' <summary>
    ''' 更新Ui
    ''' </summary>
    Public Sub InitialContentMent()
        TileControl1.SelectedItem = Nothing
        TileControl1.Dock = DockStyle.Fill
        ' Captures the user tile's designer SVG before ShowUserNmae can replace it, so
        ' InitialDefaultImage(True) later has something to restore.
        InitialDefaultImage(False)
        ' Without a project the tiles are built and then disabled. With one,
        ' SetTilGroupState(True) runs first, and its TileControl1 loop acts on groups that
        ' InitialContentMent_WinForms then clears. What lasts is the TileBar1 part: ProjectSet is
        ' enabled, and any tile still tagged ProjectCreate becomes the count tile.
        If IsNothing(MConfig) Then
            InitialContentMent_WinForms()
            SetTilGroupState(False)

        Else
            SetTilGroupState(True)
            InitialContentMent_WinForms()
        End If

        ' Styling comes last because it only colours tiles that already exist, and the content
        ' tiles were just recreated.
        InitialStyle()
    End Sub

    ''' <summary>
    ''' 创建工程,打开工程SDK下载
    ''' </summary>
    Public Async Sub CreateOrOpenProjectSdkDownload()
        ' Needs both the system setting and the flag. The flag is cleared before the Await, so a
        ' second call made while the check runs, for example from Initial, returns at once. Only
        ' WinForms and NetLib projects whose project file exists are checked.
        If MSystemConfig.ProjectCreateOpenIsVerifyDownLoadSdk Then
            If MCreateOpenProjectSdkDownLoad Then
                MCreateOpenProjectSdkDownLoad = False
                If IsNothing(MConfig) = False Then
                    If (MConfig.ProjectType = BaseConfig.ProjectTypeEnum.WinForms Or MConfig.ProjectType = BaseConfig.ProjectTypeEnum.NetLib) Then
                        If String.IsNullOrWhiteSpace(MConfig.GetProjectConfigFilePath) = False And IO.File.Exists(MConfig.GetProjectConfigFilePath) Then
                            Dim V = Await NetFrameworkFaDown.IsInstallAsync(MConfig.GetProjectConfigFilePath)
                            If V Then
                                ' MProjectSdkAutoDownLoad is non-Nothing only while a dialog is
                                ' open. ShowDialog blocks until the dialog closes, and the field
                                ' is then reset so a later call can open a new one.
                                If IsNothing(MProjectSdkAutoDownLoad) = False Then
                                    MCreateOpenProjectSdkDownLoad = False
                                Else
                                    Dim FK As New ProjectSdkAutoDownLoad(MConfig.GetProjectConfigFilePath, Me)
                                    MProjectSdkAutoDownLoad = FK
                                    FK.ShowDialog(Me)
                                    MProjectSdkAutoDownLoad = Nothing
                                End If
                            Else
                            End If
                        End If
                    End If

                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' 加载Net10Install
    ''' </summary>
    Public Sub Net10Install()
        ' Runs on a thread-pool thread, so the SDK lookup doesn't delay Load. Invoke marshals the
        ' dialog onto the UI thread that owns the form.
        If BaseSdkTool.GetIsSdkMajorInstall(10) = False Then
            Invoke(Sub()
                       BaseDownInstall.ShowDialog(Me)
                   End Sub)

        End If
    End Sub

    Private Sub Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Initial()
        ThreadPool.QueueUserWorkItem(AddressOf Net10Install)
    End Sub

    Private Sub BaseForm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' The flag file sits beside the executable; only its existence is checked, never its
        ' contents.
        Dim FlagFilePath As String = System.IO.Path.GetDirectoryName(System.Windows.Forms.Application.ExecutablePath) & StringDecoder._1689()
        If IO.File.Exists(FlagFilePath) = False Then
            Try
                ' The Visual Studio pick is started without being awaited, and the flag is written
                ' right away, so the pick is tried once per install folder even if it fails. If
                ' the write throws, the error is swallowed and the pick runs again on the next
                ' launch.
                Task.Run(New Action(AddressOf SetFirstInstallVisualStudioUseVersion))
                IO.File.WriteAllBytes(FlagFilePath, New Byte(3) {})
            Catch ex As Exception

            End Try
        End If
    End Sub


    ''' <summary>
    ''' 判断用户是否自动登录
    ''' </summary>
    Public Async Sub UsrAutoLong()
        ' All four conditions are needed. Otherwise the method returns before setting
        ' VIsAutoLongCurrent, so clicks stay allowed.
        If MSystemConfig.UserAutoLong AndAlso MSystemConfig.UserSavePassword AndAlso
           String.IsNullOrWhiteSpace(MSystemConfig.UserName) = False AndAlso
           String.IsNullOrWhiteSpace(MSystemConfig.UserPassword) = False Then
            VIsAutoLongCurrent = True
        Else
            Exit Sub
        End If
        Try
            ' The client check runs on the thread pool with 30 as its second argument. If it
            ' returns False, the busy flag is cleared and no login is tried.
            Dim V As Boolean = Await Task.Run(New Func(Of Boolean)(Function() BaseClient.IsGetClient(Nothing, 30)))
            If V = False Then
                VIsAutoLongCurrent = False
                Exit Sub
            End If
            ' The saved password is passed through Md5Hasher.GetMd5 with 32, not as plain text.
            Dim U = Await MClient.UserLongAsync(MSystemConfig.UserName, Qt.Security.Md5Hasher.GetMd5(MSystemConfig.UserPassword, 32), String.Empty)
            ' Each of the three failure results shows its own message, and any other non-success
            ' result does nothing. On success the user is stored globally and the top-bar user
            ' tile is refreshed.
            Select Case U.Result
                Case ReturnResultEnum.UserNoExist
                    MessageBoxHelper.Show_(StringDecoder._1522().Mu, MsgBoxStyle.OkOnly, String.Empty, Me)
                Case ReturnResultEnum.UserPasswordError
                    MessageBoxHelper.Show_(StringDecoder._1523().Mu, MsgBoxStyle.OkOnly, String.Empty, Me)
                Case ReturnResultEnum.UserTokeFail
                    MessageBoxHelper.Show_(StringDecoder.DecodedText054().Mu, MsgBoxStyle.OkOnly, String.Empty, Me)
                Case ReturnResultEnum.Souceed
                    MUser = U
                    If MUser._LoginInfoId > -1 Then
                        Computer_info.GetPcBaseInfoTr()
                    End If

                    MBaseFrom.ShowUserNmae()
            End Select
        Catch ex As Exception
            Mlog.WriteLog(StringDecoder._1525(), ex, QT.Config.TextLog.ShowLogType.Normal)
        End Try
        ' Reached after success, a handled failure or a logged exception, so once a login starts
        ' the busy flag is always cleared.
        VIsAutoLongCurrent = False
    End Sub

    Public Sub ShowUserNmae()
        Try
            For Each VGroup As DevExpress.XtraEditors.TileGroup In TileBar1.Groups
                For Each Item As DevExpress.XtraEditors.TileItem In VGroup.Items
                    If IsNothing(Item.Tag) Then
                        Continue For
                    End If
                    If Item.Tag.ToString.ToLower = "UseMent".ToLower Then
                        If IsNothing(MUser) Then
                            Item.Text = StringDecoder._1664().Mu
                            Item.ImageOptions.Image = Nothing
                            Item.ImageOptions.SvgImage = My.Resources.bo_employee
                        Else
                            Item.Text = MUser._ShowName
                            ' With no head image the name updates but the previous image stays.
                            ' Bytes that fail to decode are ignored and also leave the previous
                            ' image.
                            If IsNothing(MUser._UserHeadImage_) = False AndAlso MUser._UserHeadImage_.Length > 0 Then
                                Try
                                    Item.ImageOptions.Image = QT.Image_.ImageClass.CreateCircularThumbnailWithWhiteBorder(Drawing.Image.FromStream(New MemoryStream(MUser._UserHeadImage_)))
                                    Item.ImageOptions.SvgImage = Nothing
                                Catch ex As Exception

                                End Try
                            Else
                            End If
                        End If
                    End If
                Next
            Next
        Catch ex As Exception
            Mlog.WriteLog(StringDecoder._1665(), ex, QT.Config.TextLog.ShowLogType.Normal)
        End Try

    End Sub

    Public Function GetImage(VImgePath As String) As Drawing.Image
        ' The bytes are read first and decoded from memory, so the returned Image holds no handle
        ' on the file, unlike Image.FromFile.
        Dim ImageBytes As Byte() = IO.File.ReadAllBytes(VImgePath)
        Return Drawing.Image.FromStream(New MemoryStream(ImageBytes))
    End Function

    ''' <summary>
    ''' 设置顶部按钮状态
    ''' </summary>
    Private Sub InitialButtonState(State As SetSate)
        ' This full list applies to OpenConfig; Initial swaps in a shorter one. Tiles without a
        ' Tag keep their current state in both cases.
        Dim EnabledTags() As String = New String() {"ProjectOpen", "ProjectCreate", "ProjectSet", "UpdateNewVersion", "CloseApp",
                                                     StringDecoder.DecodedText179(), StringDecoder.DecodeString160(), "UseMent", "About", StringDecoder._1685()}
        Select Case State
            Case SetSate.Initial
                EnabledTags = New String() {"ProjectOpen", "ProjectCreate", StringDecoder.DecodedText179(), StringDecoder.DecodeString160(), "About", StringDecoder._1685()}
                For Each VGroup As DevExpress.XtraEditors.TileGroup In TileBar1.Groups
                    For Each Item As DevExpress.XtraEditors.TileItem In VGroup.Items
                        If IsNothing(Item.Tag) Then Continue For
                        Item.Enabled = False
                        ' A tagged tile is disabled first and re-enabled only if its Tag is
                        ' listed, so any tag missing from the list ends up disabled.
                        If EnabledTags.Contains(Item.Tag.ToString()) Then
                            Item.Enabled = True
                        End If
                    Next
                Next
                TileControl1.Enabled = False
            Case SetSate.OpenConfig
                For Each VGroup As DevExpress.XtraEditors.TileGroup In TileBar1.Groups
                    For Each Item As DevExpress.XtraEditors.TileItem In VGroup.Items
                        If IsNothing(Item.Tag) Then Continue For
                        Item.Enabled = False
                        If EnabledTags.Contains(Item.Tag.ToString()) Then
                            Item.Enabled = True
                        End If
                    Next
                Next
                TileControl1.Enabled = True
        End Select
    End Sub


End Class
