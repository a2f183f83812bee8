' Builds per-language satellite resource assemblies from .resx files in two phases. Start resets
' the run state, resolves the namespace, assembly name, output folder and signing key, and then
' StartResxInitial enumerates the language folders and queues one StartTaskInfo per .resx onto the
' thread pool. ResxBuildHandler compiles each file to a .resources file, or reuses the cache, and
' reports back through GetDirReturn_, which counts completions per language. When a language's
' last file reports, GenAtttachResourcesDll requeues that item as a DLL task. When every
' language's DLL has reported, the cache is saved and AllResxBuildComplete is raised.
' ShowHandlerEvent logs each step and raises HandlerEvent, and Stop_ sets a flag that the entry
' points check.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.IO
Imports System.Reflection
Imports System.Runtime.InteropServices.ComTypes
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports System.Text
Imports System.Threading
Imports System.Xml.Serialization
Imports DevExpress.Xpo
Imports ElsaNix.Qt.Config
Imports ElsaNix.QT.main.Views
Imports System.Collections.Concurrent
Imports MultiLangDll


Namespace Tasks.BaseTask
    Partial Public Class ResoucesBuild
#Region "Attribute定义"
        ''' <summary>
        ''' Selects which branch of ResxBuildHandler a queued item takes. An item starts as
        ''' BuildResx, and GenAtttachResourcesDll switches it to BuildDll for its language's
        ''' assembly phase.
        ''' </summary>
        Public Enum StartTaskInfoEnum
            BuildResx = 0 '创建Resx文件
            BuildDll = 1 '创建程序集文件
        End Enum

        ''' <summary>
        ''' Used as the class-name prefix when no location entry matches a file. For example, "App"
        ''' with "Main.resx" gives the class name "App.Main".
        ''' </summary>
        Private ProjectRootNamespace As String = String.Empty
        ''' <summary>
        ''' Checked at the top of ResxBuildHandler and GetDirReturn_ and inside both enumeration
        ''' loops. After a stop, queued items return without reporting, so no completion event
        ''' follows.
        ''' </summary>
        Private VIsStop As Boolean = False '停止命令指示器
        Private VResxFileCount As Integer = 0 '全部Resx文件数量
        ''' <summary>
        ''' Incremented once for each .resx that reports, whether it succeeded or failed.
        ''' </summary>
        Private VResxFileHandlerCount As Integer = 0 '当前处理Resx文件数量

        ''' <summary>
        ''' Loaded by Start from WindowsLocationInfo.GetColl. Its ResxFilePath values are matched
        ''' case-insensitively against each .resx path relative to its language folder.
        ''' </summary>
        Private VDataColl As XPCollection(Of WindowsLocationInfo.WinLocalItem) = Nothing

        ''' <summary>
        ''' Ensures the completion work (cache save, session commit, AllResxBuildComplete) runs once
        ''' per Start, even though both the DLL End and DLL Fail branches can reach the final count.
        ''' </summary>
        Private VIsHandComplete As Boolean = False '处理结果

        ''' <summary>
        ''' Taken only around CachHastList.TryAdd in ResxBuildHandler.
        ''' </summary>
        Private ReadOnly _lockObj As New Object
#End Region

#Region "DIDD Building动态资源生成分配尝试"
        ''' <summary>
        ''' One unit of work that carries both phases. The item of the last .resx to report for a
        ''' language is reused as that language's DLL task, so its Resx fields still describe that
        ''' file.
        ''' </summary>
        Public Class StartTaskInfo
            Public TaskType As StartTaskInfoEnum = StartTaskInfoEnum.BuildResx '任务信息类型
            Public VLang As String = String.Empty '语言版本
            Public VResxPath As String = String.Empty '要转换的RESX原文件
            Public VResxSaveFile As String = String.Empty '要转换的RESX保存文件
            Public ResxCachHandler As Boolean = False '资源文件使用了缓存
            Public VIsSucceed As Boolean = False '转换后的结果
            Public VErrorInfo As String = String.Empty '错误信息（如果转换失败）

            ''' <summary>
            ''' Filled from the language's ResourcesList when the item switches to BuildDll. It
            ''' holds only the .resources files that were produced or taken from the cache.
            ''' </summary>
            Public VResourcesFileFile() As String = {} '可供生成DLL文件的资源
            Public VDllSaveFile As String = String.Empty '保存的DLL文件
            Public VDllCachHandler As Boolean = False '在DLL生成过程中使用了缓存
            Public Sub New()

            End Sub

            ''' <summary>
            ''' Sets only the Resx-phase fields. The DLL fields keep their defaults until
            ''' GenAtttachResourcesDll fills them.
            ''' </summary>
            Public Sub New(ByVal TaskType As StartTaskInfoEnum, ByVal VLang As String, ByVal VSoucesFile As String, ByVal VSaveFile As String)
                Me.TaskType = TaskType
                Me.VLang = VLang
                Me.VResxPath = VSoucesFile
                Me.VResxSaveFile = VSaveFile
            End Sub
        End Class

        ''' <summary>
        ''' Bookkeeping for one language. ResxList is fixed during enumeration and gives the
        ''' expected count. CurrentHandlerCount grows on each success or failure, and ResourcesList
        ''' grows only on success. When the count reaches ResxList.Count, the DLL phase is
        ''' triggered.
        ''' </summary>
        Public Class ResxGroup
            Public Lang As String = String.Empty
            Public CurrentHandlerCount As Integer = 0 '当前处理Resx文件计数
            Public ResxList As New List(Of String)

            Public ResourcesList As New List(Of String)
        End Class

        ''' <summary>
        ''' Root of the assembly output. Each language's DLL is written to
        ''' VDllSavePath\&lt;lang&gt;\&lt;assembly name&gt;.resources.dll.
        ''' </summary>
        Public VDllSavePath As String = String.Empty '临时保存文件夹


        ''' <summary>
        ''' Consulted only when MConfig.CachSet_EnabledLangBuild is set. New entries are added from
        ''' worker threads and saved and closed once, when the last language finishes.
        ''' </summary>
        Private CachList As New ResoucesBuildCach

        ''' <summary>
        ''' Keys are .resources output paths whose generation was skipped because of a cache hit.
        ''' The byte value is always 0. The DLL phase reuses a cached assembly only if every one of
        ''' its files is a key here.
        ''' </summary>
        Private CachHastList As New ConcurrentDictionary(Of String, Byte)

        ''' <summary>
        ''' Counts languages whose DLL task has reported, successful or not. Completion is declared
        ''' when it reaches VLangList.Count.
        ''' </summary>
        Private VDllLangCurrentCount As Integer = 0
        ''' <summary>
        ''' Keyed by language name. A language is added only if at least one of its files survived
        ''' filtering, so the completion count covers only languages that have work.
        ''' </summary>
        Private VLangList As New Dictionary(Of String, ResxGroup)
        ''' <summary>
        ''' Obtained from FileBak.GetSession when both backup settings are on. It is committed in
        ''' GetDirReturn_ inside the DLL-failure completion branch.
        ''' </summary>
        Private VSession As Session = Nothing
        Private VTaskInfo As ResoucesBuild.TaskInfo = Nothing

        ''' <summary>
        ''' The base file name of every generated satellite assembly, with ".resources.dll"
        ''' appended.
        ''' </summary>
        Private VProjectAssemblyName As String = String.Empty
        Private VObject As New Object


        ''' <summary>
        ''' Set by SngSet and passed to every DLL build. An empty value means the assemblies are not
        ''' signed. For a .pfx input, it ends up pointing at the generated .snk file.
        ''' </summary>
        Private VSignFilePath As String = String.Empty

        ''' <summary>
        ''' Drives both ShowHandlerEvent and GetDirReturn_. Start and StartResxInitial pass the
        ''' plain integers 1, 2 and 10, which map to HandlerErrorStopEnd, HandlerInfo and
        ''' AllResxBuildComplete.
        ''' </summary>
        Public Enum TaskEnum
            HandlerErrorStopEnd = 1 '处理错误
            HandlerInfo = 2 '处理提示
            ResxFileBuildStart = 3 '开始处理Resx资源文件
            ResxFileBuildEnd = 4 '处理Resx资源文件结束
            ResxFileBuildFail = 5 '处理Resx资源文件失败

            LangDllBuildStart = 6 '开始生成语言程序集
            LangDllBuildEnd = 7 '生成语言程序集结束
            LangDllBuildFail = 8 '生成语言程序集失败

            AllResxBuildComplete = 10 '处理完毕
        End Enum

        ''' <summary>
        ''' Looks up a display name in BaseCommon.VCurrentThreadLangList, keyed by the language's
        ''' English name, and appends the code in parentheses, for example "&lt;name&gt;(fr)". If
        ''' the lookup fails for any reason, it logs the failure and returns the bare code.
        ''' </summary>
        Public Shared Function GetLocalhostShowNmae(ByVal Lang As String) As String
            Try
                Return BaseCommon.VCurrentThreadLangList(QtLang.GetEnglishName(Lang)) & "(" & Lang & ")"
            Catch ex As Exception
                Mlog.WriteLog("获取本地显示语言异常！", ex)
            End Try
            Return Lang
        End Function

        ''' <summary>
        ''' Only raises the flag. Work items already inside a generation call finish that call, and
        ''' they stop at their next check of VIsStop.
        ''' </summary>
        Public Sub Stop_()
            Me.VIsStop = True
        End Sub

        ''' <summary>
        ''' Called from GetDirReturn_ once a language's last .resx has reported, and it turns that
        ''' item into the language's DLL task. ToArray snapshots ResourcesList at that moment. If
        ''' every file of the language failed, the array is empty. For example, a save path
        ''' "D:\Out", language "fr" and assembly "App" give "D:\Out\fr\App.resources.dll".
        ''' </summary>
        Private Sub GenAtttachResourcesDll(ByRef Info As StartTaskInfo)
            '生成Resx资源DLL文件
            Info.TaskType = StartTaskInfoEnum.BuildDll
            Info.VResourcesFileFile = VLangList(Info.VLang).ResourcesList.ToArray
            Dim ThBulidResxDllFile As String = String.Empty
            ThBulidResxDllFile = VDllSavePath & "\" & Info.VLang & "\" & VProjectAssemblyName & ".resources.dll"
            Mlog.WriteLog("资源程序集文件生成地址：" & ThBulidResxDllFile, TextLog.ShowLogType.AllLog)
            If Not Directory.Exists(Path.GetDirectoryName(ThBulidResxDllFile)) Then Directory.CreateDirectory(Path.GetDirectoryName(ThBulidResxDllFile))
            Info.VDllSaveFile = ThBulidResxDllFile
            ThreadPool.QueueUserWorkItem(AddressOf ResxBuildHandler, Info)
        End Sub

        ''' <summary>
        ''' Logs a type-specific line, then raises HandlerEvent with the same RetInfo. Any exception
        ''' from logging or from subscribers is caught and logged, so progress reporting never
        ''' propagates an error to Start, enumeration or GetDirReturn_.
        ''' </summary>
        Private Sub ShowHandlerEvent(ByVal InfoType As TaskEnum, ByVal Info As RetInfo)
            Try
                Select Case InfoType
                    Case TaskEnum.HandlerErrorStopEnd
                        Mlog.WriteLog("处理错误结果：".Mu() & Info.Error_, TextLog.ShowLogType.Min)
                    Case TaskEnum.HandlerInfo
                        Mlog.WriteLog(InfoType.ToString & "#" & Info.VAttartValue, TextLog.ShowLogType.MuLog)
                    Case TaskEnum.ResxFileBuildStart
                        Mlog.WriteLog(InfoType.ToString & "#" & "开始生成文件：".Mu() & Info.ResxFile, TextLog.ShowLogType.MuLog)
                    Case TaskEnum.ResxFileBuildEnd
                        ' ResxFileChach is filled only by the progress constructor of RetInfo, so
                        ' the cache marker appears only when the caller passed the cache flag.
                        Mlog.WriteLog(InfoType.ToString & "#" & "文件生成成功：".Mu() & Info.ResxFileSaveFile & IIf(Info.ResxFileChach, "[命中Cach]", String.Empty), TextLog.ShowLogType.MuLog)
                    Case TaskEnum.ResxFileBuildFail
                        Mlog.WriteLog(InfoType.ToString & "#" & "文件生成失败：".Mu() & Info.ResxFile.Replace(MConfig.GetLangDirPath, String.Empty) & "=>" & "生成地址：".Mu() & Info.ResxFileSaveFile, TextLog.ShowLogType.MuLog)
                    Case TaskEnum.LangDllBuildStart
                        Mlog.WriteLog("开始生成版本语言：".Mu() & Info.ResxLang & "#" & Info.DllSavePath, TextLog.ShowLogType.MuLog)
                    Case TaskEnum.LangDllBuildEnd
                        Mlog.WriteLog("生成程序集信息成功：".Mu() & Info.ResxLang & "#" & Info.DllSavePath, TextLog.ShowLogType.MuLog)
                    Case TaskEnum.LangDllBuildFail
                        Mlog.WriteLog("生成程序集失败：".Mu() & Info.ResxLang & "#" & Info.DllSavePath, TextLog.ShowLogType.Min)
                    Case TaskEnum.AllResxBuildComplete
                        Mlog.WriteLog("处理已完成".Mu(), TextLog.ShowLogType.Min)
                End Select
                ' 安全地触发事件
                RaiseEvent HandlerEvent(InfoType, Info)
            Catch ex As Exception
                Mlog.WriteLog("处理进度事件异常。", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Converts a .pfx file to a strong-name key blob on disk. It writes the blob produced by
        ''' the private overload, then re-reads the written file into an RSACryptoServiceProvider to
        ''' confirm the blob imports. It returns False on a null blob, a missing output, a failed
        ''' import or any I/O error.
        ''' </summary>
        Public Function Pfx2Snk(ByVal SoucesFile As String, ByVal pfxPassword As String, ByVal VSaveFilePath As String) As Boolean

            Try
                Dim snkData As Byte() = Pfx2Snk(File.ReadAllBytes(SoucesFile), pfxPassword)
                If IsNothing(snkData) Then Return False

                File.WriteAllBytes(VSaveFilePath, snkData)

                If Not File.Exists(VSaveFilePath) Then Return False

                '进行检测
                Try
                    Dim LoadSucceed = New RSACryptoServiceProvider()
                    LoadSucceed.ImportCspBlob(File.ReadAllBytes(VSaveFilePath))
                Catch ex As Exception
                    Mlog.WriteLog("显示生成密钥文件失败！", ex)
                    Return False
                End Try
                Return True
            Catch ex As Exception
                Mlog.WriteLog("转换文件失败！", ex)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' The state machine for worker progress. Workers call it through MBaseFrom.Invoke rather
        ''' than directly, and all shared counters and the ResxGroup lists are updated here. It does
        ''' nothing once a stop is requested, and it pumps messages at the end of each callback.
        ''' </summary>
        Private Sub GetDirReturn_(ByVal InfoType As TaskEnum, ByRef Info As StartTaskInfo)
            If VIsStop Then Exit Sub
            Try
                Select Case InfoType

                    Case TaskEnum.ResxFileBuildStart
                        ShowHandlerEvent(TaskEnum.ResxFileBuildStart, New RetInfo(Info, VLangList, VDllLangCurrentCount))
                    Case TaskEnum.ResxFileBuildEnd
                        ' A success both counts the file and records its output in ResourcesList,
                        ' so the DLL gets built from it.
                        VResxFileHandlerCount += 1
                        VLangList(Info.VLang).ResourcesList.Add(Info.VResxSaveFile)
                        VLangList(Info.VLang).CurrentHandlerCount += 1
                        ' Uses >= against the number of files planned for the language. For
                        ' example, with 3 files, the DLL is queued when the third report, success
                        ' or failure, brings the count to 3.
                        If VLangList(Info.VLang).CurrentHandlerCount >= VLangList(Info.VLang).ResxList.Count Then
                            System.Diagnostics.Debug.WriteLine(Info.VLang & "#" & Info.VResxSaveFile)
                            GenAtttachResourcesDll(Info)
                        End If
                        ' Raised directly rather than through ShowHandlerEvent, so this step
                        ' writes no log line. The item's cache flag is forwarded.
                        RaiseEvent HandlerEvent(InfoType, New RetInfo(Info, VLangList, VDllLangCurrentCount, Info.ResxCachHandler))
                    ' A failed file still advances the count, so the language's DLL is still
                    ' built, but from the remaining files only, because nothing is added to
                    ' ResourcesList.
                    Case TaskEnum.ResxFileBuildFail
                        VResxFileHandlerCount += 1
                        VLangList(Info.VLang).CurrentHandlerCount += 1
                        If VLangList(Info.VLang).CurrentHandlerCount >= VLangList(Info.VLang).ResxList.Count Then GenAtttachResourcesDll(Info)
                        RaiseEvent HandlerEvent(InfoType, New RetInfo(Info, VLangList, VDllLangCurrentCount))
                    Case TaskEnum.LangDllBuildStart
                        RaiseEvent HandlerEvent(InfoType, New RetInfo(Info, VLangList, VDllLangCurrentCount))


                    ' Once every language with work has reported its DLL, the cache is persisted
                    ' before the final completion event is raised.
                    Case TaskEnum.LangDllBuildEnd
                        VDllLangCurrentCount += 1
                        ShowHandlerEvent(TaskEnum.LangDllBuildEnd, New RetInfo(Info, VLangList, VDllLangCurrentCount, Info.VDllCachHandler))
                        If VDllLangCurrentCount >= VLangList.Count Then
                            If Not VIsHandComplete Then
                                VIsHandComplete = True
                                If MConfig.CachSet_EnabledLangBuild Then
                                    CachList.SaveAddNewCachList()
                                    CachList.Close()
                                End If
                                ShowHandlerEvent(TaskEnum.AllResxBuildComplete, New RetInfo(Info, VLangList, VDllLangCurrentCount, Info.VDllCachHandler))
                            End If
                        End If
                    ' The same completion logic as the success branch, but the completion event is
                    ' raised first. The session commit and cache save are wrapped so that an error
                    ' there is only logged.
                    Case TaskEnum.LangDllBuildFail
                        VDllLangCurrentCount += 1
                        ShowHandlerEvent(TaskEnum.LangDllBuildFail, New RetInfo(Info, VLangList, VDllLangCurrentCount))
                        If VDllLangCurrentCount >= VLangList.Count Then
                            If Not VIsHandComplete Then
                                VIsHandComplete = True
                                ShowHandlerEvent(TaskEnum.AllResxBuildComplete, New RetInfo(Info, VLangList, VDllLangCurrentCount))
                                Try
                                    If MSystemConfig.Lang_FileUpdateIsBak And MSystemConfig.Bak_ResxBuildBak Then VSession.CommitTransaction()
                                    If MConfig.CachSet_EnabledLangBuild Then
                                        CachList.SaveAddNewCachList()
                                        CachList.Close()
                                    End If
                                Catch ex As Exception
                                    Mlog.WriteLog("终止资源和程序集生成前异常！", ex, TextLog.ShowLogType.AllLog)
                                End Try
                            End If
                        End If
                    Case TaskEnum.AllResxBuildComplete


                End Select
            Catch ex As Exception
                Mlog.WriteLog("语言包生成返回事件异常!", ex)
            End Try
            ' Lets the message loop run between callbacks, so the UI keeps updating while many
            ' workers report.
            Application.DoEvents()
        End Sub

        Public Event HandlerEvent(ByVal InfoType As TaskEnum, ByVal Info As RetInfo) '子线程处理更新事件


        ''' <summary>
        ''' Resets all per-run counters and groups before any work is queued, so a second Start does
        ''' not see the previous run's counts. It then resolves names, the output folder and the
        ''' signing key, in that order. Any failure reports HandlerErrorStopEnd or a message and
        ''' returns before enumeration begins.
        ''' </summary>
        Public Sub Start(ByRef TaskInfo As TaskInfo)
            Me.VIsStop = False

            Me.VResxFileCount = 0
            Me.VResxFileHandlerCount = 0
            Me.VIsHandComplete = False
            Me.VDllLangCurrentCount = 0
            Me.VLangList = New Dictionary(Of String, ResxGroup)
            ' Reloaded on each run so that class-name overrides reflect the current data.
            VDataColl = WindowsLocationInfo.GetColl()

            ' A custom namespace and a custom assembly name, when enabled, replace the project
            ' defaults for the whole run.
            If MConfig.DefaultNamespaceIsCustom Then
                ProjectRootNamespace = MConfig.DefaultNamespace_Custom
            Else
                ProjectRootNamespace = MConfig.DefaultNamespace
            End If

            If MConfig.AssemblyNameIsCustom Then
                VProjectAssemblyName = MConfig.AssemblyName_Custom
            Else
                VProjectAssemblyName = MConfig.AssemblyName
            End If
            ShowHandlerEvent(2, New RetInfo("结果：", "用于生成多语言资源文件的DefaultNamespace为：".Mu() & ProjectRootNamespace))
            ShowHandlerEvent(2, New RetInfo("结果：", "用于生成多语言资源文件的程序集名称为：".Mu() & Me.VProjectAssemblyName))

            ' Default output location, used unless a valid custom path applies below.
            VDllSavePath = MConfig.GetLangDirPath & "\" & BaseCommon.VTaskBuildLangResoucesDirName

            ' For MainBuild, an enabled custom path is required. For ThBuild, it is used only when
            ' BuildPath_IsTh is also set. Otherwise the default path stays in place.
            If MConfig.BuildPath_IsCustom Then '存在自定义生成目录
                Select Case TaskInfo.VOpertionType
                    Case ResoucesBuild.TaskInfo.OutTpyeEnum.MainBuild '主生成
                        If String.IsNullOrWhiteSpace(MConfig.BuildPath_SavePath) Then
                            ShowHandlerEvent(1, New RetInfo("设置了Lang生成地址为自定义的，但是自定义生成文件保存文件夹，本次启动不能生成。".Mu()))
                            Exit Sub
                        Else
                            VDllSavePath = MConfig.BuildPath_SavePath
                        End If
                    Case ResoucesBuild.TaskInfo.OutTpyeEnum.ThBuild
                        If MConfig.BuildPath_IsTh Then
                            If String.IsNullOrWhiteSpace(MConfig.BuildPath_SavePath) Then
                                ShowHandlerEvent(1, New RetInfo("设置了TH中生成时Lang生成地址为自定义的，但是自定义生成文件保存文件夹，本次启动不能生成。".Mu()))
                                Exit Sub
                            Else
                                VDllSavePath = MConfig.BuildPath_SavePath
                            End If
                        End If
                End Select
                '如果 MConfig.BuildPath_IsCustom，但不能满足自定义情况，默认生成。
            End If

            Dim LVDllSavePath = VDllSavePath
            ' Only the local copy loses a single trailing backslash, and that copy is used just to
            ' check for the folder and create it. VDllSavePath keeps its original text.
            If LVDllSavePath.EndsWith("\") Then LVDllSavePath = LVDllSavePath.Substring(0, LVDllSavePath.Length - 1)
            If Not Directory.Exists(LVDllSavePath) Then Directory.CreateDirectory(LVDllSavePath)

            ShowHandlerEvent(2, New RetInfo("结果：", "程序集资源保存路径：".Mu() & VDllSavePath))

            ' Signing must resolve before any files are queued, because every DLL task reads
            ' VSignFilePath.
            If Not SngSet() Then
                ShowHandlerEvent(1, New RetInfo("签名文件或码值设置检测失败。".Mu()))
                Exit Sub
            End If

            Me.StartResxInitial()
        End Sub


        Public Sub New()
        End Sub

        ''' <summary>
        ''' Builds the complete work list before queueing anything. Every ResxGroup and its ResxList
        ''' count therefore exist in VLangList before the first worker reports, which GetDirReturn_
        ''' relies on for its comparisons. Any unexpected exception is logged, and nothing is
        ''' queued.
        ''' </summary>
        Private Sub StartResxInitial()
            Try
                Try
                    If MSystemConfig.Lang_FileUpdateIsBak And MSystemConfig.Bak_ResxBuildBak Then VSession = FileBak.GetSession()
                Catch ex As Exception
                    Mlog.WriteLog("系统开启了Lang备份，且为Resx生成开启了备份，但是开启事物管理器失败！", ex, TextLog.ShowLogType.AllLog)
                End Try
                Dim allLangNames = QtLang.GetAllLangName() '得到全部语言名称
                ' A folder is processed only if its name is both a known language and listed in
                ' the configured generation list.
                Dim VLangGenArr = MConfig.LangGenLang.Split({MConfig.QtConfigSplitString}, StringSplitOptions.RemoveEmptyEntries)  '需要生成的多语言
                Dim VBaseResxFilePath = MConfig.GetLangDirPath & "\" & BaseCommon.VTaskBuildLangResxDirName '基础Resx的地址

                ' The deletion targets the default resources folder under the language directory,
                ' even when a custom output path is in use.
                If MConfig.ResxBuilDeleteHisFile Then '如果设置了Resx生成删除上次文件时，删除所有的文件
                    Try
                        If Directory.Exists(MConfig.GetLangDirPath & "\" & BaseCommon.VTaskBuildLangResoucesDirName) Then Directory.Delete(MConfig.GetLangDirPath & "\" & BaseCommon.VTaskBuildLangResoucesDirName, True)
                        ShowHandlerEvent(2, New RetInfo("结果：", "已清除上次修改生成的DLL资源包文件。".Mu()))
                    Catch ex As Exception
                        Mlog.WriteLog("移除上次的资源文件失败，可能有程序占用或者其他路径", ex, TextLog.ShowLogType.Normal)
                        ShowHandlerEvent(2, New RetInfo("结果：", "清除上次生成资源包文件失败，可能有程序正在使用这些文件！！".Mu()))
                    End Try
                End If

                StringExtensions.DirNoExistsCreate(VBaseResxFilePath)
                ' This prefix is stripped from file paths for display, for the ignore check and
                ' for building the relative output folder.
                Dim VBaseLangPath = MConfig.GetLangDirPath & "\" & BaseCommon.VTaskBuildLangDirName & "\" & BaseCommon.VTaskBuildLangSystemDirName
                ' The number of configured languages. It is used only as the denominator in the
                ' progress text.
                Dim VBaseLangPathLength = MConfig.LangGenLang.Split({MConfig.QtConfigSplitString}, StringSplitOptions.RemoveEmptyEntries).Count
                ShowHandlerEvent(2, New RetInfo("开始枚举Resx文件..."))
                Dim VCachList As New List(Of StartTaskInfo)
                Dim VCachListItem As StartTaskInfo = Nothing
                Dim VLangRelivePath() As String = {}, VLangCount As Integer = 0
                Dim ResxFileCount = 0

                Dim VAssemblyName = String.Empty
                ' Each subfolder is treated as one language, named after the folder.
                For Each item In Directory.GetDirectories(MConfig.GetLangDirPath & "\" & BaseCommon.VLangTypeResxString)
                    If Me.VIsStop Then Exit Sub
                    Dim VLangName As String = Path.GetFileNameWithoutExtension(item)   '语言名称
                    If allLangNames.Contains(VLangName) AndAlso VLangGenArr.Contains(VLangName) Then
                        VAssemblyName = String.Empty
                        ' Excluded languages are skipped before VLangCount is incremented, so they
                        ' do not appear in the counts.
                        If BaseAssData.BuildLangVerifyAssItemIsExists(VLangName, VAssemblyName) Then
                            ShowHandlerEvent(2, New RetInfo("结果：", "生成语言文件时，语言文件被排除".Mu() & VAssemblyName))
                            Continue For
                        End If
                        VLangCount += 1
                        Dim VLangGroup As New ResxGroup
                        VLangGroup.Lang = VLangName
                        ShowHandlerEvent(2, New RetInfo("结果：", "开始枚举[".Mu() & GetLocalhostShowNmae(VLangName) & "]的资源文件。".Mu()))
                        ' Searches recursively, so .resx files in nested folders of a language are
                        ' included.
                        VLangRelivePath = Directory.GetFiles(item, "*.resx", SearchOption.AllDirectories)

                        Dim VAllCount = 0
                        Dim VTotalCount = VLangRelivePath.Count
                        Dim VLangFileCount = 0

                        Dim VResultFullClass = String.Empty
                        Dim xData As WindowsLocationInfo.WinLocalItem = Nothing


                        For Each VItemFile In VLangRelivePath
                            Dim _resxPath As String
                            If Me.VIsStop Then Exit Sub
                            VAllCount += 1
                            VAssemblyName = String.Empty
                            ' Files on the ignore list are skipped before they are counted, so
                            ' they never enter ResxList.
                            If BaseAssData.BuildResxVerifyAssItemIsExists(VItemFile.Replace(VBaseLangPath, String.Empty)) Then
                                ShowHandlerEvent(2, New RetInfo("结果：", "资源文件被忽略，调过不编译:".Mu() & VItemFile.Replace(VBaseLangPath, String.Empty)))
                                Continue For
                            Else
                                If Not String.IsNullOrEmpty(VAssemblyName) Then ShowHandlerEvent(2, New RetInfo("结果：", VAssemblyName))
                            End If

                            ' When this setting is on, files that TaskCommon.IsMuLangResxFile
                            ' recognises are left out of compilation.
                            If MConfig.ResxBuilAssMulangResxFile Then '如果报错不需要多语言资源文件，那么对 Lang名字的文件失效。
                                If TaskCommon.IsMuLangResxFile(VItemFile) Then
                                    ShowHandlerEvent(2, New RetInfo("结果：", "资源文件不成资源编译，多语言文件不编译成资源。".Mu() & VItemFile.Replace(VBaseLangPath, String.Empty)))
                                    Continue For
                                End If
                            End If

                            ' The path relative to the language folder, such as "Forms\Main.resx".
                            ' This is the key for the location lookup.
                            _resxPath = VItemFile.Replace(item & "\", String.Empty)
                            VResultFullClass = String.Empty
                            xData = Nothing

                            If Not IsNothing(VDataColl) Then
                                Dim VDatas = From VItem In VDataColl Where VItem.ResxFilePath.ToLower = _resxPath.ToLower
                                ' Only the first matching entry is used.
                                If Not IsNothing(VDatas) AndAlso VDatas.Count > 0 Then xData = VDatas.First
                            End If

                            ' A matching entry supplies the class name, using its custom name when
                            ' IsCustom is set. Otherwise, the namespace is joined to the file
                            ' name.
                            If Not IsNothing(xData) Then
                                If xData.IsCustom Then '存在自定义
                                    VResultFullClass = xData.FullClassNameCustom
                                Else
                                    VResultFullClass = xData.FullClassName
                                End If
                            Else
                                VResultFullClass = ProjectRootNamespace & "." & System.IO.Path.GetFileNameWithoutExtension(VItemFile)
                            End If


                            VLangFileCount += 1
                            ResxFileCount += 1
                            Dim VSaveFile As String = VBaseResxFilePath & "\" & Path.GetDirectoryName(VItemFile).Replace(VBaseLangPath, String.Empty)
                            ' Output names follow the satellite pattern <class>.<lang>.resources.
                            ' For example, the class "App.Main" and the language "fr" give
                            ' "...\App.Main.fr.resources", placed under the base resx folder in a
                            ' subfolder that mirrors the source folder.
                            VSaveFile = VSaveFile & "\" & VResultFullClass & "." & VLangName.Trim & ".resources"
                            ' Creates the parent folder now, so that workers can write without
                            ' creating folders themselves.
                            StringExtensions.DirRemoveFileNameCreateDir(VSaveFile)
                            ' Added only after every filter has passed, so ResxList.Count equals
                            ' the number of work items queued for this language.
                            VLangGroup.ResxList.Add(VItemFile)

                            ShowHandlerEvent(2, New RetInfo("结果：", "枚举文件已完成：".Mu() & VAllCount.ToString & "/" & VTotalCount.ToString & "#" & VLangCount.ToString & "/" & VBaseLangPathLength.ToString & "：" & VItemFile.Replace(VBaseLangPath, String.Empty)))
                            Mlog.WriteLog("枚举文件已完成：", "枚举文件已完成：".Mu() & VAllCount.ToString & "/" & VTotalCount.ToString & "#" & VLangCount.ToString & "/" & VBaseLangPathLength.ToString & "：" & VItemFile.Replace(VBaseLangPath, String.Empty) & "=>" & "生成地址：".Mu() & VSaveFile.Replace(VBaseLangPath, String.Empty), TextLog.ShowLogType.AllLog)
                            VCachListItem = New StartTaskInfo
                            With VCachListItem
                                .TaskType = StartTaskInfoEnum.BuildResx
                                .VLang = VLangName
                                .VResxPath = VItemFile
                                .VResxSaveFile = VSaveFile
                            End With
                            VCachList.Add(VCachListItem)
                            Application.DoEvents()
                        Next

                        ' A language whose files were all filtered out is not registered. It then
                        ' never gets a DLL task and is not counted toward completion.
                        If VLangFileCount > 0 Then '这个语言存在可以操作的文件
                            VLangList.Add(VLangName, VLangGroup)
                        End If

                        ShowHandlerEvent(2, New RetInfo("结果：", GetLocalhostShowNmae(VLangName) & "最终存在可操作的有效文件：".Mu() & VLangFileCount.ToString))
                    End If
                Next

                ' With nothing to build, completion is raised immediately. No DLL task runs, and
                ' the cache is not saved.
                If VCachList.Count <= 0 Then
                    ShowHandlerEvent(2, New RetInfo("结果：", "未存在可处理文件".Mu()))
                    ShowHandlerEvent(10, New RetInfo(String.Empty))
                    Exit Sub
                End If

                ShowHandlerEvent(2, New RetInfo("枚举Lang文件夹完毕：", String.Empty))
                ShowHandlerEvent(2, New RetInfo("共枚举有效语音文件夹数", VLangCount.ToString))
                ShowHandlerEvent(2, New RetInfo("共枚举有效文件数", ResxFileCount.ToString))

                ShowHandlerEvent(2, New RetInfo("结果：", "待生成文件数：".Mu() & VLangCount.ToString & "个语言包".Mu()))

                ShowHandlerEvent(2, New RetInfo("结果：", "开始生成Resx资源文件...".Mu()))

                ' Every item is queued at once, so .resx files of different languages compile
                ' concurrently on the thread pool.
                For Each item In VCachList
                    ThreadPool.QueueUserWorkItem(AddressOf ResxBuildHandler, item)
                Next
            Catch ex As Exception
                Mlog.WriteLog("开始编译时异常！", ex)
            End Try
        End Sub


        ''' <summary>
        ''' Runs on a thread-pool thread and handles one item in one of two modes. All state changes
        ''' go back through the GetDirReturn_ delegate via MBaseFrom.Invoke. It returns at once if a
        ''' stop was requested.
        ''' </summary>
        Public Sub ResxBuildHandler(ByVal info As StartTaskInfo)
            If VIsStop Then Exit Sub
            Try
                Dim d As New GetDirReturn(AddressOf GetDirReturn_)
                Select Case info.TaskType
                    Case StartTaskInfoEnum.BuildResx
                        MBaseFrom.Invoke(d, TaskEnum.ResxFileBuildStart, info) '调用主线程，开始处理Resx文件
                        '判断是否命中缓存

                        If MConfig.CachSet_EnabledLangBuild AndAlso CachList.FileIsCach(info.VResxPath, info.VResxSaveFile) Then
                            '命中缓存
                            info.ResxCachHandler = True
                            ' Records the cache hit so that the DLL phase can tell this .resources
                            ' file did not change.
                            SyncLock _lockObj
                                CachHastList.TryAdd(info.VResxSaveFile, 0)
                            End SyncLock
                        Else
                            ' On a failed generation, only the Fail report is sent, and the
                            ' handler returns, so End is not reported as well.
                            If Not Qt.Computer.LanguageGen.GenResourcesFile(info.VResxPath, info.VResxSaveFile) Then MBaseFrom.Invoke(d, TaskEnum.ResxFileBuildFail, info) : Exit Sub
                            ' Only freshly generated files are added to the cache. Cache hits are
                            ' already recorded there.
                            If MConfig.CachSet_EnabledLangBuild Then CachList.AddItem(info.VResxPath, info.VResxSaveFile)
                        End If
                        MBaseFrom.Invoke(d, TaskEnum.ResxFileBuildEnd, info) '调用主线程，处理文件完成
                    Case StartTaskInfoEnum.BuildDll
                        MBaseFrom.Invoke(d, TaskEnum.LangDllBuildStart, info) '调用主线程，开始处理Lang
                        ' Stays True only if every input file was a cache hit. A single
                        ' regenerated file forces the assembly to be rebuilt. An empty input array
                        ' leaves it True.
                        Dim VFileAllHash = True
                        For Each item In info.VResourcesFileFile
                            If Not CachHastList.ContainsKey(item) Then VFileAllHash = False : Exit For
                        Next

                        ' Reuses the existing assembly only when caching is on, all inputs were
                        ' cache hits and the cache also lists this DLL path.
                        If MConfig.CachSet_EnabledLangBuild AndAlso VFileAllHash AndAlso CachList.DllIsCach(info.VDllSaveFile) Then
                            info.VDllCachHandler = True
                        Else
                            ' The configured version and the signing path resolved by SngSet are
                            ' applied to the assembly. On failure, only the Fail report is sent.
                            If Not Qt.Computer.LanguageGen.GenAtttachResourcesDll(info.VResourcesFileFile, info.VLang, info.VDllSaveFile, MConfig.LangGenVersion, VSignFilePath) Then MBaseFrom.Invoke(d, TaskEnum.LangDllBuildFail, info) : Exit Sub
                            If MConfig.CachSet_EnabledLangBuild Then CachList.AddItemDll(info.VDllSaveFile)
                        End If

                        MBaseFrom.Invoke(d, TaskEnum.LangDllBuildEnd, info)
                End Select
            Catch ex As Exception
                Mlog.WriteLog("开始处理文件时遇到未解决的异常错误！", ex)
            End Try
        End Sub

#Region "Dll&Resx进度提示"
        ''' <summary>
        ''' Carries one progress message. Each constructor fills a separate set of fields: the
        ''' progress fields from a work item, a key and value pair for HandlerInfo messages, or a
        ''' single error text. Fields not set by the chosen constructor keep their defaults.
        ''' </summary>
        Public Class RetInfo
            Public ResxLang As String = String.Empty
            Public ResxFile As String = String.Empty
            Public ResxFileSaveFile As String = String.Empty
            Public ResxFileCount As Integer = 0 '待处理文件总数
            Public ResxCurrentCount As Integer = 0 '本次已处理文件数量
            Public ResxFileChach As Boolean = False '是否从缓存提取的数据
            Public DllSavePath As String = String.Empty
            Public DllCach As Boolean = False
            Public LangCount As Integer = 0
            Public LangCurrentCount As Integer = 0
            Public Sub New()

            End Sub
            ''' <summary>
            ''' Reads the per-language counts from the group dictionary, so the item's language must
            ''' already be a key there. For example, a language with 5 planned files where 2 have
            ''' reported gives ResxFileCount 5 and ResxCurrentCount 2. The single flag fills both
            ''' cache fields.
            ''' </summary>
            Public Sub New(ByRef Info As StartTaskInfo, ByRef Group As Dictionary(Of String, ResxGroup), ByVal VLangCurrentCount As Integer, Optional ByVal VIsChach As Boolean = False)
                '资源编译返回;
                Me.ResxLang = Info.VLang
                Me.ResxFile = Info.VResxPath
                Me.ResxFileSaveFile = Info.VResxSaveFile
                Me.ResxFileChach = VIsChach

                Me.ResxFileCount = Group(Me.ResxLang).ResxList.Count
                Me.ResxCurrentCount = Group(Me.ResxLang).CurrentHandlerCount
                Me.DllSavePath = Info.VDllSaveFile
                Me.DllCach = VIsChach
                Me.LangCount = Group.Count
                Me.LangCurrentCount = VLangCurrentCount
            End Sub
            Public VAttartKey As String = String.Empty
            Public VAttartValue As String = String.Empty
            ''' <summary>
            ''' Used with HandlerInfo, for which ShowHandlerEvent logs only the value and ignores
            ''' the key.
            ''' </summary>
            Public Sub New(ByRef VttartKey As String, ByRef AttartValue As String)
                Me.VAttartKey = VttartKey
                Me.VAttartValue = AttartValue
            End Sub
            '错误返回
            Public Error_ As String = String.Empty
            Public Sub New(ByRef VErrorInfo As String)
                Me.Error_ = VErrorInfo
            End Sub
        End Class

#End Region
#End Region


        ''' <summary>
        ''' Holds the output mode that Start uses to decide whether a custom build path applies.
        ''' </summary>
        Public Class TaskInfo
            Public Enum OutTpyeEnum
                MainBuild = 0 '主构建的目录
                ThBuild = 1 '外置生成的地址
            End Enum

            Public VOpertionType As OutTpyeEnum = OutTpyeEnum.MainBuild '操作及生成目的

        End Class

        ''' <summary>
        ''' Runs a command line through cmd.exe by writing it to standard input, followed by "exit",
        ''' and reads all output with the system default encoding. On a Win32Exception, it returns
        ''' the exception text instead of the output.
        ''' </summary>
        Private Function ExcuteCmd(ByVal command As String) As String
            Dim result As String = String.Empty '执行结果
            Dim myProcess As New Process
            With myProcess
                With .StartInfo
                    .CreateNoWindow = True  '不创建新窗口
                    .FileName = "C:\Windows\System32\cmd.exe" 'cmd调用
                    .RedirectStandardInput = True '重定向输入
                    .RedirectStandardOutput = True '重定向输出
                    .UseShellExecute = False '不使用系统外壳
                    .Arguments = String.Empty '传入参数
                    .WorkingDirectory = Environment.GetFolderPath(Environment.SpecialFolder.System)
                    .StandardOutputEncoding = Encoding.Default
                End With
                Try
                    .Start()
                    .StandardInput.WriteLine(command) '执行命令
                    .StandardInput.WriteLine("exit") '退出cmd，不退出的话，下面的output拿不到值
                    result = .StandardOutput.ReadToEnd()  '获取输出结果
                Catch ex As Win32Exception
                    result = ex.ToString
                    Mlog.WriteLog("调用windows命令行异常！", ex)
                End Try
            End With
            Return result
        End Function

        ''' <summary>
        ''' Loads the .pfx with an exportable key, casts its private key to RSACryptoServiceProvider
        ''' and exports the full private key blob. On any failure, it logs, shows a message box on
        ''' the calling thread and returns Nothing.
        ''' </summary>
        Private Function Pfx2Snk(ByVal pfxData As Byte(), ByVal pfxPassword As String) As Byte()
            Try
                Dim pfx As New X509Certificate2(pfxData, pfxPassword, X509KeyStorageFlags.Exportable)
                Dim rsa = CType(pfx.PrivateKey, RSACryptoServiceProvider)
                Return rsa.ExportCspBlob(True)
            Catch ex As Exception
                Mlog.WriteLog("转换Sng文件失败。", ex)
                MsgBox(ex.Message)
            End Try
            Return Nothing
        End Function


        ''' <summary>
        ''' Resolves VSignFilePath. If FastTh_AutoUseProjectInSngFile is set and the project's
        ''' SignAssembly parses as a Boolean, the project's settings decide. Otherwise the global
        ''' settings decide. It returns True when no signing is needed or the key is ready. It
        ''' returns False when the key file is missing or a .pfx fails to check or convert.
        ''' </summary>
        Public Function SngSet() As Boolean
            Try

                VSignFilePath = MConfig.GetSngFilePath
                Dim VIsAutoSet As Boolean = False
                If MConfig.FastTh_AutoUseProjectInSngFile Then
                    '判断是否CS中标记了，强命名签名
                    Dim VAssemblyOriginatorKeyFile As String = MBuildServer.ProjectInfo.SignAssembly
                    Dim VIsEnabledSign As Boolean = False

                    ' TryParse serves only as a check that the project value is a Boolean. The
                    ' value itself is read again through CBool.
                    If Boolean.TryParse(VAssemblyOriginatorKeyFile, VIsEnabledSign) Then
                        VIsAutoSet = True
                        If Not CBool(MBuildServer.ProjectInfo.SignAssembly) Then
                            VSignFilePath = String.Empty
                            ShowHandlerEvent(2, New RetInfo("结果：", "自动判断：项目设置不强命名".Mu()))
                        Else
                            ' The key file is resolved relative to the project configuration
                            ' file's folder. If it does not exist, VSignFilePath keeps the
                            ' GetSngFilePath value assigned above, because the global branch is
                            ' skipped once VIsAutoSet is True.
                            Dim VAutoUseSngFilePath = Path.GetDirectoryName(MConfig.GetProjectConfigFilePath) & "\" & MBuildServer.ProjectInfo.AssemblyOriginatorKeyFile
                            If File.Exists(VAutoUseSngFilePath) Then
                                VSignFilePath = VAutoUseSngFilePath
                                ShowHandlerEvent(2, New RetInfo("结果：", "自动判断：项目设置强命名".Mu()))
                                ShowHandlerEvent(2, New RetInfo("结果：", "自动设置注册码为：".Mu() & VSignFilePath))
                            End If
                        End If
                    Else
                        ShowHandlerEvent(2, New RetInfo("结果：", "全局设置：不强命名，不使用强命名".Mu()))
                    End If
                End If

                ' Reached when the automatic check is off or the project value is not a Boolean.
                ' SngIsEnablde then chooses between no signing and the configured key file.
                If Not VIsAutoSet Then
                    ShowHandlerEvent(2, New RetInfo("结果：", "全局设置：使用强命名".Mu()))

                    If Not MConfig.SngIsEnablde Then
                        VSignFilePath = String.Empty
                        ShowHandlerEvent(2, New RetInfo("结果：", "全局设置：不强命名，不使用强命名".Mu()))
                        Return True
                    Else
                        VSignFilePath = MConfig.GetSngFilePath
                        ShowHandlerEvent(2, New RetInfo("结果：", "全局设置：使用Sng文件签名，文件Sng：".Mu() & VSignFilePath))
                    End If
                End If

                ' An empty path means no signing, which counts as success.
                If String.IsNullOrWhiteSpace(VSignFilePath) Then Return True

                If Not File.Exists(VSignFilePath) Then
                    ShowHandlerEvent(2, New RetInfo("设置的强命名文件不存在：".Mu() & VSignFilePath))
                    Return False
                End If

                ' The extension check ignores case. Files with any other extension are passed on
                ' unchanged as key files.
                If VSignFilePath.ToLower.EndsWith(".pfx") Then
                    'pfx 需要单独转为Sng
                    Try
                        ShowHandlerEvent(2, New RetInfo("结果：", "开始检测PDX签名文件及密码是否配套...".Mu()))
                        ' A trial load checks the password and file before any conversion, so a
                        ' bad pair is reported here rather than during a DLL build.
                        Dim VCertificate2 = New X509Certificate2(VSignFilePath, MConfig.SngPfxPassword, X509KeyStorageFlags.Exportable)
                        Dim VCheckSng = CType(VCertificate2.PrivateKey, RSACryptoServiceProvider).ExportCspBlob(True)
                    Catch ex As Exception
                        ' One specific HResult is reported as a password mismatch. Every other
                        ' failure is reported as a damaged file.
                        If ex.HResult = &H80070056 Then
                            ShowHandlerEvent(2, New RetInfo("结果：", "检测失败，密码不正确,PDX文件密码不对应。".Mu()))
                            Return False
                        End If
                        ShowHandlerEvent(2, New RetInfo("结果：", "文件检测失败,PDX文件有错误。".Mu() & ex.Message))
                        Mlog.WriteLog("检测PDX文件失败。", ex)
                        Return False
                    End Try
                    ShowHandlerEvent(2, New RetInfo("结果：", "PDX签名文件检测完成。".Mu()))
                    ShowHandlerEvent(2, New RetInfo("结果：", "开始生成SNK密码文件...".Mu()))
                    ' The converted key is written to a fixed file in a subfolder of the language
                    ' directory, overwriting the one from any earlier run.
                    Dim VSaveFile = MConfig.GetLangDirPath & "\0_必要生成"
                    If Not Directory.Exists(VSaveFile) Then Directory.CreateDirectory(VSaveFile)
                    VSaveFile &= "\Sng文件密码.snk"
                    If Not Pfx2Snk(VSignFilePath, MConfig.SngPfxPassword, VSaveFile) Then
                        ShowHandlerEvent(2, New RetInfo("结果：", "SNK文件生成数据失败。".Mu()))
                        Return False
                    Else
                        ' Later DLL builds sign with the converted .snk file instead of the
                        ' original .pfx.
                        VSignFilePath = VSaveFile
                        ShowHandlerEvent(2, New RetInfo("结果：", "已生成SNK文件，文件地址:".Mu() & VSaveFile))
                        Return True
                    End If
                Else
                    Return True
                End If

            Catch ex As Exception
                Mlog.WriteLog("设置签名出现异常。", ex)
                Return False
            End Try
        End Function
    End Class
End Namespace
