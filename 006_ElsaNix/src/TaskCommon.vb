' Turns settings held in MConfig and MSystemConfig into NetConfig.WorkConfigItem jobs and passes
' each one to MBuildServer.Strat. The jobs cover reading project info, scanning code into a resx
' file, and scanning file contents. It also maps a target framework to a folder under the startup
' directory, and tests whether a file name carries a culture name the runtime accepts.
' StartGetProjectInfo resets MBuildServer.ProjectInfo. GetLangDllPath reads that shared object
' whenever it gets no framework argument. The two scan starters copy the same backup, logging,
' assembly-list and Windows-local cache settings into their jobs.
Imports MultiLangDll

''' <summary>
''' Has only Shared members and no fields, so every call works from the shared configuration and
''' server objects rather than from instance state.
''' </summary>
Public Class TaskCommon

    '获取MultiLangDll的路径 . 小用法
    Public Shared Function GetLangDllPath(Optional TargetFrameworkVersion As String = "", Optional ByVal IsWpf As Boolean = False) As String
        ' Picks the framework key to match. An explicit argument wins; otherwise the key comes
        ' from the current project info.
        Dim MBuildServerTargetFrameWork = ""
        If String.IsNullOrWhiteSpace(TargetFrameworkVersion) Then
            ' No argument and no project info yet gives String.Empty rather than a folder path, so
            ' callers must handle an empty result.
            If IsNothing(MBuildServer.ProjectInfo) Then
                Return String.Empty
            End If

            MBuildServerTargetFrameWork = MBuildServer.ProjectInfo.TargetFrameworkVersion
        Else
            MBuildServerTargetFrameWork = TargetFrameworkVersion
        End If

        ' Application.StartupPath has no trailing separator, which is why every suffix below
        ' starts with a backslash. For example, the Net_v40 value with IsWpf False yields
        ' StartupPath & "\Net_V40", and with IsWpf True it yields "\Net_V40_Wpf".
        Dim AppDir = Application.StartupPath
        ' String keys are compared under the project's Option Compare setting, and the first
        ' matching Case wins. Each branch's two If tests are complementary, so exactly one suffix
        ' is appended.
        Select Case MBuildServerTargetFrameWork
            Case NetConfig.SupportedNetTargetFramework.Net_v20.Value
                If Not IsWpf Then
                    AppDir = AppDir & "\Net_V20"
                End If
                If IsWpf Then
                    AppDir = AppDir & "\Net_V20_Wpf"
                End If
            Case NetConfig.SupportedNetTargetFramework.Net_v35.Value
                If Not IsWpf Then
                    AppDir = AppDir & "\Net_V35"
                End If
                If IsWpf Then
                    AppDir = AppDir & "\Net_V35_Wpf"
                End If
            ' Matched against a StringDecoder value instead of a NetConfig entry, but it selects
            ' the same folders as the Net_v35 case.
            Case StringDecoder._1892()
                If Not IsWpf Then
                    AppDir = AppDir & "\Net_V35"
                End If
                If IsWpf Then
                    AppDir = AppDir & "\Net_V35_Wpf"
                End If
            Case NetConfig.SupportedNetTargetFramework.Net_v40.Value
                If Not IsWpf Then
                    AppDir = AppDir & "\Net_V40"
                End If
                If IsWpf Then
                    AppDir = AppDir & "\Net_V40_Wpf"
                End If
            Case NetConfig.SupportedNetTargetFramework.Net_v45.Value
                If Not IsWpf Then
                    AppDir = AppDir & "\Net_V45"
                End If
                If IsWpf Then
                    AppDir = AppDir & "\Net_V45_Wpf"
                End If
            Case NetConfig.SupportedNetTargetFramework.Net_v451.Value
                If Not IsWpf Then
                    AppDir = AppDir & "\Net_V451"
                End If
                If IsWpf Then
                    AppDir = AppDir & "\Net_V451_Wpf"
                End If
            Case NetConfig.SupportedNetTargetFramework.Net_v452.Value
                If Not IsWpf Then
                    AppDir = AppDir & "\Net_V452"
                End If
                If IsWpf Then
                    AppDir = AppDir & "\Net_V452_Wpf"
                End If
            Case NetConfig.SupportedNetTargetFramework.Net_v46.Value
                If Not IsWpf Then
                    AppDir = AppDir & "\Net_V46"
                End If
                If IsWpf Then
                    AppDir = AppDir & "\Net_V46_Wpf"
                End If

            Case NetConfig.SupportedNetTargetFramework.Net_v461.Value
                If Not IsWpf Then
                    AppDir = AppDir & "\Net_V461"
                End If
                If IsWpf Then
                    AppDir = AppDir & "\Net_V461_Wpf"
                End If

            Case NetConfig.SupportedNetTargetFramework.Net_v462.Value
                If Not IsWpf Then
                    AppDir = AppDir & "\Net_V462"
                End If
                If IsWpf Then
                    AppDir = AppDir & "\Net_V462_Wpf"
                End If

            Case NetConfig.SupportedNetTargetFramework.Net_v47.Value
                If Not IsWpf Then
                    AppDir = AppDir & "\Net_V47"
                End If
                If IsWpf Then
                    AppDir = AppDir & "\Net_V47_Wpf"
                End If

            Case NetConfig.SupportedNetTargetFramework.Net_v471.Value
                If Not IsWpf Then
                    AppDir = AppDir & "\Net_V471"
                End If
                If IsWpf Then
                    AppDir = AppDir & "\Net_V471_Wpf"
                End If

            Case NetConfig.SupportedNetTargetFramework.Net_v472.Value
                If Not IsWpf Then
                    AppDir = AppDir & "\Net_V472"
                End If
                If IsWpf Then
                    AppDir = AppDir & "\Net_V472_Wpf"
                End If

            ' From here on, both the keys and the appended suffixes come from StringDecoder calls,
            ' so the branch chosen and the folder built depend entirely on those returned strings.
            Case StringDecoder._1033()
                If Not IsWpf Then
                    AppDir = AppDir & StringDecoder._1925()
                End If
                If IsWpf Then
                    AppDir = AppDir & StringDecoder._1926()
                End If

            Case StringDecoder._1019()
                If Not IsWpf Then
                    AppDir = AppDir & StringDecoder.DecodeText081()
                End If
                If IsWpf Then
                    AppDir = AppDir & StringDecoder._1928()
                End If

            Case StringDecoder._1893()
                If Not IsWpf Then
                    AppDir = AppDir & StringDecoder._1929()
                End If
                If IsWpf Then
                    AppDir = AppDir & StringDecoder._1930()
                End If

            Case StringDecoder.DecodedText020()
                If Not IsWpf Then
                    AppDir = AppDir & StringDecoder._1931()
                End If
                If IsWpf Then
                    AppDir = AppDir & StringDecoder._1932()
                End If

            Case StringDecoder._1895()
                If Not IsWpf Then
                    AppDir = AppDir & StringDecoder._1933()
                End If
                If IsWpf Then
                    AppDir = AppDir & StringDecoder._1934()
                End If

            Case StringDecoder.DecodeText49()
                If Not IsWpf Then
                    AppDir = AppDir & StringDecoder._1935()
                End If
                If IsWpf Then
                    AppDir = AppDir & StringDecoder._1936()
                End If

            Case StringDecoder._1897()
                If Not IsWpf Then
                    AppDir = AppDir & StringDecoder._1937()
                End If
                If IsWpf Then
                    AppDir = AppDir & StringDecoder._1938()
                End If

            Case StringDecoder.DecodeText069()
                If Not IsWpf Then
                    AppDir = AppDir & StringDecoder.DecodeString051()
                End If
                If IsWpf Then
                    AppDir = AppDir & StringDecoder.DecodedText099()
                End If

            Case StringDecoder._1899()
                If Not IsWpf Then
                    AppDir = AppDir & StringDecoder.DecodeString100()
                End If
                If IsWpf Then
                    AppDir = AppDir & StringDecoder._1942()
                End If

            Case StringDecoder._1900()
                If Not IsWpf Then
                    AppDir = AppDir & StringDecoder._1943()
                End If
                If IsWpf Then
                    AppDir = AppDir & StringDecoder.DecodeText13()
                End If

            ' An unrecognized key, including a project whose TargetFrameworkVersion is still
            ' empty, still returns a path: "\DEmpty" for the non-WPF case, "\NoCheck" for WPF.
            Case Else
                If Not IsWpf Then
                    AppDir = AppDir & "\DEmpty"
                End If
                If IsWpf Then
                    AppDir = AppDir & "\NoCheck"
                End If
        End Select
        Return AppDir
    End Function

    '---------------------------------------------------------------------------常用的业务的任务-------------------------------------------

    Public Shared Sub StartGetProjectInfo()
        ' Replaces the shared ProjectInfo before the job starts, so GetLangDllPath reads this new
        ' object's TargetFrameworkVersion from now on.
        MBuildServer.ProjectInfo = New BaseProjectInfo
        Dim WorkItem1x As New NetConfig.WorkConfigItem

        With WorkItem1x
            .Mode = NetConfig.WorkConfigMode.ProjectInfo

            .BaseProjectFilePath = MConfig.GetProjectConfigFilePath


        End With
        ' The job carries only its mode and the project config file path; the other WorkConfigItem
        ' fields keep their defaults.
        MBuildServer.Strat(WorkItem1x, False)
    End Sub

    'Dll代码扫描代码文件
    '为了 配置安全，进行迁移到 GetNewTragetProjectFilePath 否则会出问题
    '改为 选择 工程之后才开始扫描不允许 多线程后台扫描  '防止在打开工程之前，BG扫描其他工程，会导致解析错误的配置见"异常-引起重扫.jpg"
    Public Shared Sub StartScanDllCodeToResxFile()

        ' Posts an informational message before the job is built; the text comes from
        ' StringDecoder and passes through Mu().
        MShowInfo.Show(NetConfig.InfoType.Info, StringDecoder._1891().Mu())

        Dim WorkItem1x As New NetConfig.WorkConfigItem
        With WorkItem1x
            .Mode = NetConfig.WorkConfigMode.CodeScan
            '项目路径
            .BaseProjectFilePath = MConfig.GetNewTragetProjectFilePath
            .BaseCurrentMasterDefaultLang = MConfig.LangSourcesLang
            .BaseCurrentVersionLang = MConfig.LangGenVersion

            ' Backup is reset to False and enabled only when both the general update-backup switch
            ' and the scan-content backup switch are on. And evaluates both operands here.
            .IsEnabledFileBack = False
            If MSystemConfig.Lang_FileUpdateIsBak And MSystemConfig.Bak_SCanContentBak Then
                .IsEnabledFileBack = True
            End If

            ' GetLangDirPath is joined with no separator, so it must already end with one; for
            ' example "Lang\" gives "Lang\FileBack".
            .FileBackPath = MConfig.GetLangDirPath & "FileBack"

            .IsProjDelteMuLangResxFile = MConfig.FastTh_IsProjDelteMuLangResxFile
            .IsWriteLog = MSystemConfig.SaveRunInfoLogFile

            .FileCodeScan_EnabledBaseContentAss = MConfig.FileCodeScan_EnabledBaseContentAss

            .FileCodeScan_AssList = MConfig.FileScanAssList.ToArray

            ' The Windows-local cache session is set up before its path is read, and only when the
            ' cache is enabled. Otherwise the path field keeps its default.
            If MConfig.CachSet_EnabledWidowsLocal Then
                Call WindowsLocationEnabledCach.GetIniSession()
                '缓存路径
                .FileCodeScan_WinLocal_EnabledCachSetFilePath = WindowsLocationEnabledCach.GetPath()
            End If
            ' The enable flag is copied whatever its value, so the server can tell a disabled
            ' cache from an empty path.
            .FileCodeScan_WinLocal_EnabledCachSet = MConfig.CachSet_EnabledWidowsLocal
            '多国化同步方式
            .ResoucesSynMode = MConfig.ResoucesSynType
            '多国化项目工程文件
            .BaseProjectFilePath = MConfig.GetProjectConfigFilePath
            '多国化 保存 resx 的路径
            .BaseSaveResxFilePath = MConfig.GetLangDirPath() & "LangResx\" & MConfig.ScanCustom_ResourcesName & ".resx"

            '多国化 主项目语言
            .BaseCurrentMasterDefaultLang = MConfig.LangSourcesLang
            .BaseCurrentVersionLang = MConfig.LangGenVersion
            '是否启用代码同步缓存加速
            .FileCodeScan_CodeFile_EnabledCachSet = MConfig.CachSet_EnabledCodeSyn
            ' All four code-sync cache values (cache path, resx full path, sort path and MD5) come
            ' from CodeSynCach after its session is set up. They are filled only when code-sync
            ' caching is on.
            If MConfig.CachSet_EnabledCodeSyn Then
                '缓存服务端
                Call CodeSynCach.GetIniSession()

                '缓存路径 AllCodeFileMd5
                .FileCodeScan_CodeFile_EnabledCachSetFilePath = CodeSynCach.GetPath()
                .FileCodeScan_CodeFile_EnabledCachSetResxFileFullPath = CodeSynCach.GetCodeResxFileFullPath()
                .FileCodeScan_CodeFile_EnabledResxFileSortPath = CodeSynCach.GetCodeResxFileSortPath()

                .FileCodeScan_CodeFile_EnabledResxFileMd5 = CodeSynCach.GetCodeResxFileMd5()
            End If

            .FileBackPath = MConfig.GetLangDirPath & "FileBack"

        End With

        MBuildServer.Strat(WorkItem1x, False)
    End Sub

    '扫描文件内容
    Public Shared Sub StartScanFileContent()
        ' Builds the same base settings as the code scan but in content-scan mode. It has no resx
        ' target, no sync mode and no code-sync cache, and it keeps the new target project path as
        ' BaseProjectFilePath.
        Dim WorkItem1x As New NetConfig.WorkConfigItem
        With WorkItem1x
            .Mode = NetConfig.WorkConfigMode.FileContentScan_解密
            '项目路径
            .BaseProjectFilePath = MConfig.GetNewTragetProjectFilePath
            .BaseCurrentMasterDefaultLang = MConfig.LangSourcesLang
            .BaseCurrentVersionLang = MConfig.LangGenVersion

            .IsEnabledFileBack = False
            If MSystemConfig.Lang_FileUpdateIsBak And MSystemConfig.Bak_SCanContentBak Then
                .IsEnabledFileBack = True
            End If

            .FileBackPath = MConfig.GetLangDirPath & "FileBack"
            .IsProjDelteMuLangResxFile = MConfig.FastTh_IsProjDelteMuLangResxFile

            ' Logging follows the system-wide run-log switch, the same as in the code scan job.
            .IsWriteLog = MSystemConfig.SaveRunInfoLogFile

            .FileCodeScan_EnabledBaseContentAss = MConfig.FileCodeScan_EnabledBaseContentAss

            .FileCodeScan_AssList = MConfig.FileScanAssList.ToArray

            If MConfig.CachSet_EnabledWidowsLocal Then
                Call WindowsLocationEnabledCach.GetIniSession()
                '缓存路径
                .FileCodeScan_WinLocal_EnabledCachSetFilePath = WindowsLocationEnabledCach.GetPath()
            End If
            .FileCodeScan_WinLocal_EnabledCachSet = MConfig.CachSet_EnabledWidowsLocal

        End With
        MBuildServer.Strat(WorkItem1x, False)
    End Sub

    '是否启用使用 用户自己定义的代码文件
    Public Shared Function IsEnabledUseUserCustomResx() As Boolean
        ' Starts at True, so Auto_Default, Auto_ResxChange and any value not listed all return
        ' True. Their Case arms are empty on purpose.
        Dim Result = True
        Select Case MConfig.ResoucesSynType
            Case NetConfig.ResoucesSynMode_.Auto_Default
            ' Manual_Custom is the only mode that turns the result off.
            Case NetConfig.ResoucesSynMode_.Manual_Custom
                Result = False
            Case NetConfig.ResoucesSynMode_.Auto_ResxChange
        End Select
        Return Result
    End Function

    ''' <summary>
    ''' 是否为多国化资源文件
    ''' </summary>
    ''' <param name="VPath"></param>
    ''' <returns></returns>
    Public Shared Function IsMuLangResxFile(ByVal VPath As String) As Boolean
        ' Only the file name is tried, so a hyphenated folder name in the path is not taken for
        ' the culture; a three-part suffix yields its first two parts. A null VPath makes Regex.IsMatch throw
        ' ArgumentNullException. "Form1.zh-CN.resx" yields "zh-CN", and "Form1.resx" has no hyphen
        ' and returns False.
        If Text.RegularExpressions.Regex.IsMatch(IO.Path.GetFileName(VPath), "[a-zA-Z]{2}-([a-zA-Z])?[a-zA-Z]{2,}", Text.RegularExpressions.RegexOptions.IgnoreCase) Then
            ' The same pattern runs again to pull out the first match; the search is not anchored
            ' to the end of the name. For "Tab-Control.resx" the match starts inside the word and
            ' gives "ab-Control", so the result then depends only on whether the runtime accepts
            ' that name.
            Dim LangKey = Text.RegularExpressions.Regex.Match(IO.Path.GetFileName(VPath), "[a-zA-Z]{2}-([a-zA-Z])?[a-zA-Z]{2,}", Text.RegularExpressions.RegexOptions.IgnoreCase).Value
            Try
                ' The constructor throws for a name the runtime does not recognize. The Catch
                ' turns that into False, so a name that only looks like a culture is not treated
                ' as a language resx file.
                Dim culture = New Globalization.CultureInfo(LangKey)
                Return True
            Catch ex As Exception
                Return False
            End Try
        End If
        Return False
    End Function

End Class
