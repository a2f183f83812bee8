' Provides shared helpers and the startup path for a process that sets up MSBuild and then hands
' off to a common handler. The StringExtensions helpers format paths and lists, match file
' endings, and append timestamped lines to the log file; they read their settings from MConfig and
' write through MLog, both held in Module1. Main reads the command line, creates the hourly log
' and sets the thread culture. It then registers an MSBuild instance and calls Common.BaseHandler
' last, so MSBuild is located before that handler runs. vResolving supplies missing assemblies
' from a build folder and caches each one it loads.
Imports NetConfig
Imports MultiLangDll

Module StringExtensions
    ''' <summary>
    ''' Takes the folder part of a full file path and creates it when it is missing; CreateDirectory
    ''' also creates any missing parent folders.
    ''' </summary>
    Public Sub DirRemoveFileNameCreateDir(aString As String)
        Dim vDir As String = System.IO.Path.GetDirectoryName(aString)
        If Not System.IO.Directory.Exists(vDir) Then System.IO.Directory.CreateDirectory(vDir)
    End Sub

    <Runtime.CompilerServices.Extension>
    Public Function ToPrgPath(Content As String) As String
        ' The prefix is the project file's folder followed by a fixed text. Replace removes every
        ' occurrence of it anywhere in Content, not just at the start.
        Dim vBasePath As String = System.IO.Path.GetDirectoryName(Module1.MConfig.BaseProjectFilePath) & MessageTexts._143()
        Return Content.Replace(vBasePath, String.Empty)
    End Function

    <Runtime.CompilerServices.Extension>
    Public Sub WriteLog(PointTitle As String, ByRef ex As Exception, Optional VLogType As ShowLogType = ShowLogType.Normal)
        ' Entries whose level is above the configured save level are dropped. Unlike the string
        ' overload, this one does not check IsWriteLog.
        If VLogType > Module1.MConfig.LogSaveType Then Return
        ' The timestamp is padded to 20 characters so that titles line up. The entry holds the
        ' message and the stack trace, each followed by a fixed text.
        Dim vText As String = Now.ToString(MessageTexts._345()).PadRight(20) & PointTitle & MessageTexts._54() & ex.Message & MessageTexts._32() & ex.StackTrace & MessageTexts._32()
        Try
            ' Write failures are swallowed, so logging never throws back into the caller.
            System.IO.File.AppendAllText(Module1.MLog.GetSaveFilePath(), vText, System.Text.Encoding.UTF8)
        Catch ex1 As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Appends the separator after every item and then trims the last one. For example {"a","b"}
    ''' builds "a,b," and returns "a,b". An empty array returns an empty string.
    ''' </summary>
    Public Function ArrayToStr(aString() As String, Optional Spe As String = ",") As String
        If IsNothing(aString) Then
            Return String.Empty
        Else
            Dim vResult As String = String.Empty
            For Each vItem As String In aString
                vResult = vResult & vItem & Spe
            Next
            If vResult.EndsWith(Spe) Then vResult = vResult.Substring(0, vResult.Length - Spe.Length)
            Return vResult
        End If
    End Function

    ''' <summary>
    ''' Null, empty or whitespace-only input is returned as it is, so the call never reaches
    ''' Path.GetFileName.
    ''' </summary>
    Public Function GetFileName(aString As String) As String
        If String.IsNullOrWhiteSpace(aString) Then
            Return aString
        Else
            Return System.IO.Path.GetFileName(aString)
        End If
    End Function

    <Runtime.CompilerServices.Extension>
    Public Sub WriteLog(Content As String, Optional VLogType As ShowLogType = ShowLogType.Normal)
        If Not Module1.MConfig.IsWriteLog Then Return
        If VLogType > Module1.MConfig.LogSaveType Then Return
        Dim vText As String = Now.ToString(MessageTexts._345()).PadRight(20) & Content & MessageTexts._32()
        Try
            System.IO.File.AppendAllText(Module1.MLog.GetSaveFilePath(), vText, System.Text.Encoding.UTF8)
        Catch ex1 As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Matches case-insensitively, for example "Form.VB" against {".vb"} gives True. A null or
    ''' blank path gives False.
    ''' </summary>
    Public Function ArrayEndWith(Path As String, ByRef Str() As String) As Boolean
        If String.IsNullOrWhiteSpace(Path) Then
            Return False
        Else
            For Each vItem As String In Str
                If Path.ToLower().EndsWith(vItem.ToLower()) Then Return True
            Next
            Return False
        End If
    End Function

    Private Enum SaveTpye As Integer
        Minute = 0
        Hour = 1
        Day = 2
    End Enum
End Module

Module Module1
    Public MIsDebug As Boolean = False
    Public MIPiPDebug As Boolean = False
    Public MLog As Qt.Config.TextLog = Nothing
    Public MPipName As String = String.Empty
    Public MClient As Server.NetConnClient = Nothing
    Public MInfo As New SendInfo
    Public MConfig As WorkConfigItem = Nothing
    Public MUserTime As New Stopwatch

    ''' <summary>
    ''' Module-level values shared by the whole process and set up during Main.
    ''' </summary>
    Public MList As New List(Of ProjectHost.ProjectHnadler.DocItem)
    ''' <summary>
    ''' Built from the current working directory at module start-up, not from the program's own
    ''' folder.
    ''' </summary>
    Private vBuildDirPath As String = System.Environment.CurrentDirectory & MessageTexts._469()

    ''' <summary>
    ''' Keyed by the requested assembly's full name. All reads and writes happen inside the SyncLock
    ''' on this dictionary.
    ''' </summary>
    Private LockAssemblies As New Dictionary(Of String, System.Reflection.Assembly)
    ''' <summary>
    ''' Its signature fits the AssemblyLoadContext.Resolving event. It returns a cached assembly
    ''' when one exists. Otherwise it loads a DLL named after the simple assembly name from the
    ''' build folder. When that file is absent it returns Nothing, which leaves the failure to the
    ''' runtime.
    ''' </summary>
    Friend Function vResolving(arg1 As Runtime.Loader.AssemblyLoadContext, arg2 As Reflection.AssemblyName) As Reflection.Assembly
        Dim b = arg2
        SyncLock LockAssemblies
            Dim FoundedAssembly As Reflection.Assembly = Nothing

            If LockAssemblies.TryGetValue(b.FullName, FoundedAssembly) Then
                Module1.MLog.WriteLog(MessageTexts._486() & FoundedAssembly.GetName().Name, MessageTexts._54() & b.FullName)
                Return FoundedAssembly
            End If

            Dim dllPath = System.IO.Path.Combine(vBuildDirPath, b.Name & MessageTexts._337())
            If System.IO.File.Exists(dllPath) Then
                Dim NewAssembly = System.Reflection.Assembly.LoadFrom(dllPath)
                LockAssemblies.Add(b.FullName, NewAssembly)
                Module1.MLog.WriteLog(MessageTexts._487() & b.FullName, MessageTexts._54() & dllPath)
                Return NewAssembly
            End If

            Return Nothing
        End SyncLock
    End Function

    Public Mproject As Microsoft.CodeAnalysis.Project
    Public MCompilation As Microsoft.CodeAnalysis.Compilation

    Public MWorkspa As Microsoft.CodeAnalysis.MSBuild.MSBuildWorkspace
    <STAThread>
    Sub Main()
        Try
            ' Debug mode is switched on when a fixed marker appears anywhere in the joined
            ' arguments.
            If String.Join(String.Empty, System.Environment.GetCommandLineArgs()).Contains(MessageTexts._470()) Then
                MIsDebug = True
            End If
            ' Outside debug mode the program ends at once when no argument follows the program
            ' path.
            If MIsDebug = False AndAlso System.Environment.GetCommandLineArgs().Count < 2 Then
                End
            End If
            ' In debug mode a fixed three-item list stands in for the real arguments. Index 1 is
            ' read as the pipe name and index 2 as the culture.
            Dim PgmStart() As String = IIf(MIsDebug, {MessageTexts._68(), MessageTexts._471(), MessageTexts._472()}, System.Environment.GetCommandLineArgs())

            Dim MainDir = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location)
            ' The log folder is the parent of the program's folder plus a fixed text.
            MainDir = System.IO.Path.GetDirectoryName(MainDir) & MessageTexts._473()
            MLog = New Qt.Config.TextLog(MainDir, MessageTexts._474(), Qt.Config.TextLog.SaveTpye.Hour)

            If Not MIsDebug Then
                MPipName = CStr(System.Environment.GetCommandLineArgs()(1)).Trim()
                ' When no client is obtained, Main returns without running the rest of the
                ' startup.
                If IsNothing(Common.GetClient()) Then
                    Exit Sub
                End If
            End If

            Try
                ' A missing or invalid culture argument is caught and logged, and startup
                ' continues with the current culture.
                System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(PgmStart(2))
                System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(PgmStart(2))
                MLog.WriteLog(MessageTexts._475() & PgmStart(2))
            Catch ex As Exception
                MLog.WriteLog(MessageTexts._476(), ex)
            End Try

            MLog.WriteLog(MessageTexts._477() & MessageTexts._478().Mu)
            ' MSBuildLocator has to register an instance before MSBuild types are loaded, so this
            ' call comes before the handler.
            RegisterMSBuildPath()
            Common.BaseHandler()
        Catch ex As Exception
            MLog.WriteLog(MessageTexts._479(), ex)
        End Try
        End
    End Sub
    Sub RegisterMSBuildPath()
        Try
            ' An initial query with default options decides whether there is anything to register
            ' at all. When nothing is found, the failure is reported to the client outside debug
            ' mode.
            If Microsoft.Build.Locator.MSBuildLocator.QueryVisualStudioInstances().Count <= 0 Then
                If Not MIsDebug Then MClient.OpertionInofEvent(InfoType.OperationFailed, MessageTexts._480().Mu, String.Empty, String.Empty, New String() {})
                Exit Sub
            Else
                Dim vIsFound As Boolean = False
                Dim MOptions As New Microsoft.Build.Locator.VisualStudioInstanceQueryOptions
                MOptions.AllowAllDotnetLocations = True
                MOptions.AllowAllRuntimeVersions = True
                MOptions.DiscoveryTypes = Microsoft.Build.Locator.DiscoveryType.DotNetSdk
                ' The window writes the build settings to Set.xml beside this program.
                Dim VSetPath As String = IO.Path.Combine(AppContext.BaseDirectory, "Set.xml")
                ' In the non-custom case, only the first instance whose version text equals the
                ' saved name is registered.
                If Not SetMsBuild.GetIsCustom(VSetPath) Then
                    Dim MsBuildVsName As String = SetMsBuild.GetVSNameOrDotNetVersion(VSetPath)
                    For Each MIns In Microsoft.Build.Locator.MSBuildLocator.QueryVisualStudioInstances(MOptions)
                        If MIns.Version.ToString() = MsBuildVsName Then
                            Microsoft.Build.Locator.MSBuildLocator.RegisterInstance(MIns)
                            If MIPiPDebug AndAlso Not MIsDebug Then MClient.OpertionInofEvent(InfoType.Info, MessageTexts._481() & MIns.Version.ToString(), String.Empty, String.Empty, New String() {})
                            MLog.WriteLog(MessageTexts._481() & MIns.Version.ToString())
                            SetMsBuild.WriteLog(MessageTexts._481() & MIns.Version.ToString())
                            vIsFound = True
                            Exit For
                        End If
                    Next
                Else
                    Dim CustomPath As String = SetMsBuild.GetCustomMsBuildPath(VSetPath)
                    ' A custom path is registered directly, and the method returns without
                    ' checking any other instance.
                    Microsoft.Build.Locator.MSBuildLocator.RegisterMSBuildPath(CustomPath)
                    If MIPiPDebug AndAlso Not MIsDebug Then MClient.OpertionInofEvent(InfoType.Info, MessageTexts._482() & CustomPath, String.Empty, String.Empty, New String() {})
                    MLog.WriteLog(MessageTexts._482() & CustomPath)
                    SetMsBuild.WriteLog(MessageTexts._482() & CustomPath)
                    vIsFound = True
                    Exit Sub
                End If
                ' This is reached only from the non-custom branch when no instance version matched
                ' the saved name.
                If Not vIsFound Then
                    If Not MIsDebug Then MClient.OpertionInofEvent(InfoType.Info, MessageTexts._483().Mu, String.Empty, String.Empty, New String() {})
                End If
            End If
        Catch ex As Exception
            ' Any exception during lookup or registration is reported to the client outside debug
            ' mode and always written to the log.
            If Not MIsDebug Then MClient.OpertionInofEvent(InfoType.OperationFailed, MessageTexts._484().Mu & ex.Message, String.Empty, String.Empty, New String() {})
            MLog.WriteLog(MessageTexts._485(), ex)
        End Try
    End Sub
End Module
