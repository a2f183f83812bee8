' Prepares the application and then picks how to start it from the command line. The constructor
' sets the culture, default font, skins and language settings, then builds the form, reads the
' system config, hides the form and calls a web client. When the form loads, it runs the
' administrator and update checks and then reads the arguments. It chooses debug mode, a plain
' start, or a start with a project config file loaded. Every path shows BaseForm as a modal dialog
' with this form as owner, and `End` ends the process once that dialog closes.
Imports ElsaNix.Qt.Config
Imports System.Globalization
Imports System.Threading
Imports MultiLangDll
Imports DevExpress.UserSkins
Imports DevExpress.Skins
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils
Public Class StartForm
    Sub New()
        Try
            MSystemDefaultCul = CultureInfo.CurrentCulture
            AppearanceObject.DefaultFont = New Font(StringDecoder._1694(), 9.00!)
            Dim asembly = GetType(CustomSkin).Assembly
            SkinManager.Default.RegisterAssembly(asembly)
            MSkinSet.SetSkin()
            MSkinIndex = MSkinSet.RegRed()
            MSysDefaultLang = Thread.CurrentThread.CurrentCulture.TwoLetterISOLanguageName
            QtLang.ReadLangShow()
            Dim asd = QtLang.SysReadLang()
        Catch ex As Exception
            Mlog.WriteLog(StringDecoder._3318(), ex, TextLog.ShowLogType.Normal)
        End Try
        ' 此调用是设计器所必需的。
        InitializeComponent()
        ' This runs after InitializeComponent, outside the Try, so an exception here stops
        ' construction.
        MSystemConfig.Read()
        Me.Visible = False
        ShowCount()
    End Sub

    Private Sub ShowCount()
        Try
            ' Any exception from creating or calling the client is swallowed, so startup never
            ' depends on this call.
            Dim Client As New BaseWser.Client(MWebAppToke, MWebAppVerion, Me, Nothing)
            Client.AddProductCount()
        Catch ex As Exception
        End Try
    End Sub


    Private Sub StartForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        QT.Computer.AdministratorRun.VAdministratorRun()
        QT.Computer.BaseUpdateVerification.CheckUpdataVerier()

        ' All arguments are joined without separators before the substring search, so the marker
        ' counts wherever it appears, even inside a path. This branch skips all later argument
        ' handling.
        If String.Join(String.Empty, Environment.GetCommandLineArgs()).Contains(StringDecoder.DecodedText090()) Then
            MIsDebug = True
            BaseForm.ShowDialog(Me)
            End
        End If

        '调试模式的时候可以不传入语言参数
        Try
            ' The first entry is normally the executable. It is removed when it matches the full
            ' path or just the file name, ignoring case. For example, "app.exe D:\p\x.cfg" leaves
            ' one entry, the config path.
            Dim cmds As List(Of String) = Environment.GetCommandLineArgs().ToList()
            If cmds.Count > 0 Then
                If cmds.First().ToLower() = Application.ExecutablePath.ToLower() OrElse cmds.First().ToLower() = IO.Path.GetFileName(Application.ExecutablePath.ToLower()) Then
                    cmds.RemoveAt(0)
                End If
            End If
            ' A count of 2 or more matches no case, so no form is shown and the `End` after the
            ' Try is reached.
            Select Case cmds.Count
                Case 0
                    MRunMode = RunMode.Standard
                    BaseForm.ShowDialog(Me)
                    End
                Case 1
                    Dim tempconfig As BaseConfig = Nothing
                    ' A missing file and a config that reads back as Nothing both give a message
                    ' and a start without a project.
                    If IO.File.Exists(cmds.First()) = False Then
                        MessageBoxHelper.Show_(StringDecoder._3315().Mu() & cmds.First())
                        MRunMode = RunMode.Standard
                        BaseForm.ShowDialog(Me)
                        End
                    Else
                        tempconfig = LangProject.ReadConfigFile(cmds.First())
                        If IsNothing(tempconfig) Then
                            MessageBoxHelper.Show_(StringDecoder._2057().Mu() & cmds.First())
                            MRunMode = RunMode.Standard
                            BaseForm.ShowDialog(Me)
                            End
                        End If
                    End If
                    MConfig = tempconfig
                    MConfigFilePath = cmds.First()

                    ' Both the default session and XpoDefault get the same connection string, so
                    ' sessions created now and later use the database under the config's language
                    ' directory.
                    Dim dirpath = IO.Path.Combine(MConfig.GetLangDirPath, StringDecoder._788())
                    DevExpress.Xpo.Session.DefaultSession.ConnectionString = String.Format(StringDecoder.DecodeText102(), dirpath)
                    DevExpress.Xpo.XpoDefault.ConnectionString = String.Format(StringDecoder.DecodeText102(), dirpath)
                    Mlog.VSaveLogType = MConfig.LogSaveType
                    '检查配置版本，如果配置版本与程序版本不一致，那么同步最新版本的语言配置
                    If IsNothing(MConfig.ConfigVersion) OrElse MConfig.ConfigVersion <> MVersion Then
                        MConfig.VersionSynTableFramWork()
                        MConfig.ConfigFileVersionNoSynIni()
                        MConfig.SaveConfig()
                    End If

                    MCreateOpenProjectSdkDownLoad = True
                    MRunMode = RunMode.Standard
                    BaseForm.ShowDialog(Me)
                    End
            End Select
        Catch ex As Exception
            ' Any failure during argument handling is logged and shown, then the process ends.
            Mlog.WriteLog(StringDecoder._3316(), ex)
            MessageBoxHelper.Show_(StringDecoder._3317().Mu() & ex.Message)
            End
        End Try
        End
    End Sub
End Class
