' Shared helpers for a localisation project tool: they open a project config file and point the
' XPO data layer at the project's SQLite database, back up files before they change, resolve paths
' relative to the config file, wrap the Windows file dialogs, and format counts. OpenConfigFile
' and ReadConfigFile set the shared MConfigFilePath and MConfig. The helpers that read MConfig
' (its language directory, project config path and settings) need one of those calls to have
' succeeded first. Backups go under MConfig.GetLangDirPath plus BakDir, keep the source's relative
' folder, and get a counter so earlier copies are not overwritten. FileBakHeandler and FileBak_
' also record each copy through FileBak.AddFileBakDataItem.
Imports DevExpress.Utils.Menu
Imports DevExpress.Xpo
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraTreeList.ViewInfo
Imports DevExpress.XtraTreeList.Data
Imports System.IO
Imports MultiLangDll
Imports Lang = MultiLangDll.StringExtensions

Imports ElsaNix.Qt
Imports ElsaNix.Qt.Config
Imports ElsaNix.Qt.Serialization2

''' <summary>
''' Holds only Shared members, so it is used as a static helper module; its state lives in the
''' shared globals it reads and writes.
''' </summary>
Public Class BaseCommon

    ''' <summary>
    ''' Returns True only when the user picks a file and the whole load succeeds. Cancelling returns
    ''' False without touching the current session or config.
    ''' </summary>
    Public Shared Function OpenConfigFile() As Boolean
        Dim op As New OpenFileDialog
        op.DefaultExt = ConfigTitle
        op.Filter = Lang.Mu("多语言配置文件") & "|*" & ConfigTitle

        ' The folder remembered from the last successful pick is reused only if it still exists,
        ' so a deleted folder falls back to the dialog's default.
        If IO.Directory.Exists(MXmlConfig.Read(cOpenProjectName, String.Empty)) Then
            op.InitialDirectory = MXmlConfig.Read(cOpenProjectName, String.Empty)
        End If

        If Not op.ShowDialog = DialogResult.OK Then Return False

        ' The folder is saved before the file is parsed, so a file that fails to load still
        ' becomes the next starting folder.
        MXmlConfig.Write(cOpenProjectName, Path.GetDirectoryName(op.FileName))

        ' The old session is disconnected before its connection string is replaced, because XPO
        ' sessions keep using the connection they already hold.
        Session.DefaultSession.Disconnect()


        Try
            MConfigFilePath = op.FileName
            ' The SQLite database is found inside the project's language directory, which comes
            ' from the config just read. Both the default session and XpoDefault get the same
            ' string, so sessions created later open the same file.
            MConfig = Serialization.DataDeSerialization(IO.File.ReadAllText(op.FileName), GetType(BaseConfig))
            Dim sqlitfile As String = String.Concat(MConfig.GetLangDirPath, BaseLangData_Sqlite)
            Session.DefaultSession.ConnectionString = $"XpoProvider=SQLite;Data Source={sqlitfile};Pooling=true;Max Pool Size=100"
            XpoDefault.ConnectionString = $"XpoProvider=SQLite;Data Source={sqlitfile};Pooling=true;Max Pool Size=100"
            ' Clears the build server's cached project info, which belonged to the previously
            ' opened project.
            MBuildServer.ProjectInfo = Nothing

            ' A missing or different ConfigVersion starts the upgrade chain: table framework sync,
            ' INI version sync, then save. A config already at MVersion skips all three.
            If IsNothing(MConfig.ConfigVersion) OrElse MConfig.ConfigVersion <> MVersion Then
                '升级配置文件
                MConfig.VersionSynTableFramWork
                MConfig.ConfigFileVersionNoSynIni()
                MConfig.SaveConfig()
            End If

            ' 每次打开项目都刷新本地SDK
            MCreateOpenProjectSdkDownLoad = True
            ' Sets the flag and then starts the SDK download, so the local SDK is refreshed on
            ' every project open.
            MBaseFrom.CreateOrOpenProjectSdkDownload()

            Return True
        Catch ex As Exception
            ' On failure the path is cleared, so code checking MConfigFilePath sees that no
            ' project is open.
            MConfigFilePath = String.Empty

            Mlog.WriteLog("打开多语言配置文件出错", ex, TextLog.ShowLogType.Normal)
            MessageBoxHelper.Show_(Lang.Mu("打开多语言配置文件出错") & "!" & ex.Message, MsgBoxStyle.OkOnly, String.Empty, Nothing)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Only the Try's Return True runs as written; the Catch, which logs and returns False, is
    ''' reached only if that body throws.
    ''' </summary>
    Public Shared Function VerificationSnkIsAllowUse() As Boolean
        Try

            Return True
        Catch ex As Exception
            Mlog.WriteLog("校验签名或Ini文件出错", ex, TextLog.ShowLogType.Normal)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Filled in asynchronously by UpdateLangList. It stays Nothing, or keeps its previous value,
    ''' until that task finishes, so readers must allow for that.
    ''' </summary>
    Public Shared VCurrentThreadLangList As Dictionary(Of String, String)

    Public Shared Sub UpdateLangList()
        ' Task.Run does the system language lookup off the caller's thread, and the dictionary is
        ' swapped in with one assignment once it is ready.
        System.Threading.Tasks.Task.Run(Sub() VCurrentThreadLangList = QtLang.GetShowName_NativeName(QtLang.SysReadLang()))
    End Sub


    ''' <summary>
    ''' The same load as OpenConfigFile, but for a known path: there is no dialog, no remembered
    ''' folder, no version upgrade and no SDK refresh.
    ''' </summary>
    Public Shared Function ReadConfigFile(FilePath As String) As Boolean
        Try
            Session.DefaultSession.Disconnect()


            MConfigFilePath = FilePath
            MConfig = Serialization.DataDeSerialization(IO.File.ReadAllText(FilePath), GetType(BaseConfig))
            Dim sqlitfile As String = String.Concat(MConfig.GetLangDirPath, BaseLangData_Sqlite)
            Session.DefaultSession.ConnectionString = $"XpoProvider=SQLite;Data Source={sqlitfile};Pooling=true;Max Pool Size=100"
            XpoDefault.ConnectionString = $"XpoProvider=SQLite;Data Source={sqlitfile};Pooling=true;Max Pool Size=100"
            MBuildServer.ProjectInfo = Nothing
            Return True
        Catch ex As Exception
            MConfigFilePath = String.Empty

            Mlog.WriteLog("打开配置文件出错", ex, TextLog.ShowLogType.Normal)
            MessageBoxHelper.Show_(Lang.Mu("打开多语言配置文件出错") & "!" & ex.Message, MsgBoxStyle.OkOnly, String.Empty, Nothing)
            Return False
        End Try
    End Function

    Public Shared Sub FileUserContentBak(FilePath As String)
        Try
            ' Backups here depend on the project setting Bak_UserApplicationDataBak. When it is
            ' off the method returns without copying or logging.
            If Not MConfig.Bak_UserApplicationDataBak Then Exit Sub

            Dim localappdata As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)
            ' The target is LocalApplicationData\<MTitle><MVersion>\<project config file name
            ' without extension>, so each project and program version gets its own folder.
            Dim appDirPath As String = String.Concat(localappdata, "\", MTitle, MVersion, "\", Path.GetFileNameWithoutExtension(MConfig.GetProjectConfigFilePath))
            If Not Directory.Exists(appDirPath) Then Directory.CreateDirectory(appDirPath)

            ' Path.GetFileName keeps the extension, so it appears twice. For a.ini the name is
            ' a.ini_<stamp>.ini, then a.ini_<stamp>_1.ini, a.ini_<stamp>_2.ini while names
            ' collide.
            Dim newfilename As String = String.Concat(Path.GetFileName(FilePath), "_", Now.ToString(cFormatToken), Path.GetExtension(FilePath))
            Dim i As Integer = 0
            Do While IO.File.Exists(String.Concat(appDirPath, "\", newfilename))
                i += 1
                newfilename = String.Concat(Path.GetFileName(FilePath), "_", Now.ToString(cFormatToken), "_", i.ToString, Path.GetExtension(FilePath))
            Loop

            ' The copy runs without overwrite; the loop above has already picked a free name.
            IO.File.Copy(FilePath, String.Concat(appDirPath, "\", newfilename))

            Dim logstr As String = String.Concat("备份文件:", FilePath, " 到:", appDirPath, "\", newfilename)
            Mlog.WriteLog(logstr, TextLog.ShowLogType.AllLog)
        Catch ex As Exception
            ' Any failure is only logged, so callers carry on whether or not the backup was made.
            Mlog.WriteLog("执行文件中含ini内容备份出错！", ex, TextLog.ShowLogType.Normal)
        End Try
    End Sub

    ''' <summary>
    ''' Passes an empty default file name to the three-argument overload.
    ''' </summary>
    Public Shared Function OpenFileDialog(Filter As String, InitialDir As String) As String
        Return OpenFileDialog(Filter, InitialDir, String.Empty)
    End Function


    ''' <summary>
    ''' Returns a fixed message, not a path, when the source file is missing or backups are turned
    ''' off. On an exception it returns an empty string.
    ''' </summary>
    Public Shared Function FileBakHeandler(VFile As String, Optional vBackDirNameToke As String = "",
                                           Optional vSession As Session = Nothing,
                                           Optional SoucesFileIsLandMuDir As Boolean = False,
                                           Optional SoucesFileEncoding As String = "",
                                           Optional BakFileEncoding As String = "") As String


        Dim BakFilePath As String = String.Empty
        Try
            ' Both early exits return a message string, not a path. Callers that treat a non-empty
            ' result as a backup path must tell these apart.
            If Not File.Exists(VFile) Then Return "不存备份文件!"
            If Not MSystemConfig.Lang_FileUpdateIsBak Then Return "不备份行管本原文件!"

            ' A non-blank token becomes a subfolder level between BakDir and the mirrored source
            ' folders.
            If Not String.IsNullOrWhiteSpace(vBackDirNameToke) Then
                vBackDirNameToke = String.Concat(vBackDirNameToke, "\")
            End If

            Dim c As Integer = 0
            Dim VFileName As String = Path.GetFileNameWithoutExtension(VFile)
            Dim VExtease As String = Path.GetExtension(VFile)
            ' The backup path is the language directory, BakDir, the token, then the source's
            ' folder with a root prefix removed. That root is the language directory when
            ' SoucesFileIsLandMuDir is True, or else the project config file's folder.
            BakFilePath = String.Concat(MConfig.GetLangDirPath, BakDir, vBackDirNameToke)

            If SoucesFileIsLandMuDir Then
                BakFilePath = String.Concat(BakFilePath, Path.GetDirectoryName(VFile).Replace(MConfig.GetLangDirPath, String.Empty), "\", VFileName, VExtease)
            Else
                '源文件在项目目录下
                BakFilePath = String.Concat(BakFilePath, Path.GetDirectoryName(VFile).Replace(Path.GetDirectoryName(MConfig.GetProjectConfigFilePath), String.Empty), "\", VFileName, VExtease)
            End If
            ' Every cp is replaced with a backslash before the existence check, so the check and
            ' the copy use the same path.
            BakFilePath = BakFilePath.Replace(cp, "\")
            ' On a collision the counter is appended straight to the base name. Form1.vb becomes
            ' Form11.vb, then Form12.vb, until a free name is found.
            Do While File.Exists(BakFilePath)
                c += 1
                BakFilePath = MConfig.GetLangDirPath & BakDir & vBackDirNameToke

                If SoucesFileIsLandMuDir Then
                    BakFilePath = String.Concat(BakFilePath, Path.GetDirectoryName(VFile).Replace(MConfig.GetLangDirPath, String.Empty), "\", VFileName, c.ToString, VExtease)
                Else
                    '源文件在项目目录下
                    BakFilePath = String.Concat(BakFilePath, Path.GetDirectoryName(VFile).Replace(Path.GetDirectoryName(MConfig.GetProjectConfigFilePath), String.Empty), "\", VFileName, c.ToString, VExtease)
                End If
                BakFilePath = BakFilePath.Replace(cp, "\")
            Loop

            ' Called on the final path before File.Copy, which does not create missing folders
            ' itself.
            BakFilePath.DirRemoveFileNameCreateDir()
            File.Copy(VFile, BakFilePath)

            ' The source and backup pair, with session and encodings, is recorded only after the
            ' copy succeeded. A failed copy jumps to the Catch and leaves no record.
            FileBak.AddFileBakDataItem(VFile, BakFilePath, SoucesFileIsLandMuDir, vSession, SoucesFileEncoding, BakFileEncoding)
            Return BakFilePath
        Catch ex As Exception
            Mlog.WriteLog("备份文件出错", ex, TextLog.ShowLogType.Normal)
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' Maps a language key to a replacement template. Each template holds $1, which in a .NET regex
    ''' replacement pattern stands for the first captured group, wrapped in that language's call
    ''' syntax.
    ''' </summary>
    Public Shared Function GetDefaultLangRegexStr() As String
        Dim DefaultRegexList As New Dictionary(Of String, String)
        DefaultRegexList.Add("Py", "        Lang.Mu\(""$1"")")
        DefaultRegexList.Add("Cs", "        Lang.Mu(""$1"")")
        DefaultRegexList.Add("Vb", "        Lang.Mu(""$1"")")
        DefaultRegexList.Add("CPP", "        Lang.Mu(u""$1"")")
        DefaultRegexList.Add("Dart", "        Lang.Mu(""$1"")")
        DefaultRegexList.Add("Java", "        Lang.getMu(""$1"")")
        DefaultRegexList.Add("JavaScript", "        Lang.getMu(""$1"")")
        DefaultRegexList.Add("TypeScript", "       Lang.getMu(""$1"")")
        DefaultRegexList.Add("Php", "        <Lang.Mu('$1')")
        DefaultRegexList.Add("HTML", "        <Lang.Mu('$1')")
        DefaultRegexList.Add("Css", "        <Lang.Mu('$1')")
        DefaultRegexList.Add("Xml", "        <Lang.Mu('$1')")
        DefaultRegexList.Add("Json", "        <Lang.Mu('$1')")
        DefaultRegexList.Add("Yaml", "        <Lang.Mu('$1')")
        DefaultRegexList.Add("Ini", "        <Lang.Mu('$1')")
        DefaultRegexList.Add("Lua", "        <Lang.Mu('$1')")
        DefaultRegexList.Add("BasicJs", "        <Lang.getMu(""$1"")")
        DefaultRegexList.Add("BasicTs", "        <Lang.Mu(""$1"")")
        DefaultRegexList.Add("Shell", "        <Lang.Mu('$1')")
        DefaultRegexList.Add("Go", "        <Lang.Mu('$1')")
        DefaultRegexList.Add("Rust", "        <Lang.Mu('$1')")
        DefaultRegexList.Add("Swift", "        <Lang.Mu('$1')")
        DefaultRegexList.Add("Kotlin", "        <Lang.Mu('$1')")
        DefaultRegexList.Add("Dummy", "        <Lang.Mu('$1')")
        DefaultRegexList.Add("Asm", "        <Lang.Mu('$1')")
        DefaultRegexList.Add("Sql", "        <Lang.Mu('$1')")
        DefaultRegexList.Add("Dockerfile", "        <Lang.Mu('$1')")
        DefaultRegexList.Add("R", "        <Lang.Mu('$1')")
        DefaultRegexList.Add("Bat", "        echo Lang.Mu(""$1"")")
        DefaultRegexList.Add("CMake", "        message(  Lang.Mu(""$1""))")
        DefaultRegexList.Add("Make", "        @echo Lang.Mu(""$1"")")
        DefaultRegexList.Add("Sass", "        Lang.Mu(""$1"")")
        DefaultRegexList.Add("Less", "        Lang.Mu(""$1"")")
        ' Dictionary uses ordinal, case-sensitive keys, so "RUST" and "Rust" are separate entries
        ' with different templates. Adding an existing key again would throw ArgumentException.
        DefaultRegexList.Add("RUST", "        Lang.Mu(""$1"")")
        DefaultRegexList.Add("MakeFile", "        @echo Lang.Mu(""$1"")")
        DefaultRegexList.Add("PostScript", "        Lang.Mu(""$1"")")
        DefaultRegexList.Add("Perl", "        Lang.Mu(""$1"")")
        DefaultRegexList.Add("Visual_BasicScript", "        Call Lang.Mu(""$1"")")
        DefaultRegexList.Add("Ruby", "        Lang.Mu(""$1"")")
        DefaultRegexList.Add("Fortran", "        Lang.Mu(""$1"")")
        DefaultRegexList.Add("VHDL", "        Lang.Mu(""$1"")")
        DefaultRegexList.Add("Verilog", "        Lang.Mu(""$1"")")
        DefaultRegexList.Add("Ada", "        Lang.Mu(""$1"")")
        DefaultRegexList.Add("Cobol", "                DISPLAY ""Lang.Mu(""$1"")""")
        DefaultRegexList.Add("Rexx", "        Lang.Mu(""$1"")")
        DefaultRegexList.Add("Pascal", "        Lang.Mu('$1')")
        DefaultRegexList.Add("Delphi", "        Lang.Mu('$1');")
        DefaultRegexList.Add("Haskell", "        Lang.mu ""$1""")
        DefaultRegexList.Add("Scala", "        Lang.Mu\(""$1"")")
        DefaultRegexList.Add("Groovy", "        Lang.mu(""$1"")")
        DefaultRegexList.Add("C", "        Lang.Mu(u""$1"")")
        DefaultRegexList.Add("ObjectiveC", "        Lang.getMu(""$1"")")
        DefaultRegexList.Add("Erlang", "        <Lang.Mu('$1')")
        DefaultRegexList.Add("Elixir", "        Lang.Mu.(""$1"")")
        DefaultRegexList.Add("Clojure", "        Lang.getMu(""$1"")")
        DefaultRegexList.Add("FSharp", "        Lang.Mu ""$1""")
        DefaultRegexList.Add("Matlab", "        Lang_Mu('$1')")
        DefaultRegexList.Add("Julia", "        Lang.Mu(raw""$1"")")
        DefaultRegexList.Add("Nim", "        Lang.mu(""$1"")")
        DefaultRegexList.Add("Zig", "        try Lang.Mu(""$1"")")
        DefaultRegexList.Add("Crystal", "        <Lang.Mu('$1')")
        DefaultRegexList.Add("OCaml", "        Lang.Mu(""$1"")")
        DefaultRegexList.Add("Lisp", "        (Lang.Mu ""$1"")")
        DefaultRegexList.Add("Scheme", "        (lang-mu ""$1"")")
        DefaultRegexList.Add("Prolog", "        lang_mu('$1')")
        DefaultRegexList.Add("Tcl", "        [Lang::Mu ""$1""]")
        DefaultRegexList.Add("Awk", "        <Lang.Mu('$1')")
        DefaultRegexList.Add("PowerShell", "        [Lang]::Mu(""$1"")")
        DefaultRegexList.Add("Vue", "        <Lang.Mu('$1')")
        DefaultRegexList.Add("Svelte", "        {Lang.Mu('$1')}")
        DefaultRegexList.Add("Jsx", "        {Lang.getMu(""$1"")}")
        DefaultRegexList.Add("Tsx", "        {Lang.getMu('$1')}")
        DefaultRegexList.Add("Markdown", "        <!-- Lang.Mu(""$1"") -->")
        DefaultRegexList.Add("Toml", "        Lang.Mu(""$1"")")
        DefaultRegexList.Add("Properties", "        Lang.Mu($1)")
        DefaultRegexList.Add("Gradle", "        Lang.getMu('$1')")
        DefaultRegexList.Add("Razor", "        @Lang.Mu(""$1"")")
        DefaultRegexList.Add("Aspx", "        <%= Lang.Mu(""$1"") %>")
        DefaultRegexList.Add("Jsp", "        Lang.Mu(""$1"")")
        DefaultRegexList.Add("Smarty", "        @Lang.Mu(""$1"")")
        DefaultRegexList.Add("Twig", "        Lang.Mu(""$1"")")
        DefaultRegexList.Add("Handlebars", "        {{Lang.Mu ""$1""}}")
        DefaultRegexList.Add("Pug", "        #{Lang.Mu('$1')}")
        DefaultRegexList.Add("Erb", "        Lang.Mu(""$1"")")
        DefaultRegexList.Add("Haml", "        Lang.Mu(""$1"")")
        DefaultRegexList.Add("CoffeeScript", "        Lang.getMu ""$1""")
        DefaultRegexList.Add("Elm", "        Lang.Mu(""$1"")")
        DefaultRegexList.Add("Haxe", "        Lang.Mu(""$1"");")
        DefaultRegexList.Add("D", "        Lang.Mu(""$1""w)")
        DefaultRegexList.Add("Vala", "        {Lang.getMu(""$1"")}")
        DefaultRegexList.Add("Solidity", "        Lang.mu(""$1"");")
        DefaultRegexList.Add("Apex", "        Lang.getMu('$1');")
        DefaultRegexList.Add("Abap", "        Lang.Mu(""$1""w)")
        DefaultRegexList.Add("GraphQL", "        # Lang.Mu(""$1"")")
        DefaultRegexList.Add("Protobuf", "        Lang.Mu(""$1"");")
        DefaultRegexList.Add("Qml", "        Lang.Mu(""$1"");")
        DefaultRegexList.Add("Nsis", "        Lang.Mu(""$1"")")
        DefaultRegexList.Add("InnoSetup", "        Lang.Mu(""$1"");")
        DefaultRegexList.Add("AutoHotkey", "        @Lang.Mu(""$1"")")
        DefaultRegexList.Add("AutoIt", "        Lang.Mu(""$1"")")
        DefaultRegexList.Add("Vim", "        call Lang#Mu(""$1"")")
        ' The dictionary is rebuilt on each call. Item throws KeyNotFoundException when
        ' MConfig.LangSourcesLang is not one of the keys above.
        Return DefaultRegexList.Item(MConfig.LangSourcesLang)
    End Function

    ''' <summary>
    ''' Returns False whenever the project file is missing, even after the user has used the
    ''' settings dialog. Callers must check again or reload to continue.
    ''' </summary>
    Public Shared Function IfProjectFileIsExist(ByRef vForm As Form) As Boolean
        If Not File.Exists(MConfig.GetProjectConfigFilePath) Then
            MessageBoxHelper.Show_(Lang.Mu("项目文件不存在") & ":" & MConfig.GetProjectConfigFilePath, MsgBoxStyle.OkOnly, String.Empty, Nothing)
            Dim vBaseProjectSet As New BaseProjectSet
            ' Shown modally with vForm as owner, so the call blocks until the settings dialog
            ' closes.
            vBaseProjectSet.ShowDialog(vForm)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Returns an empty string on cancel. Blank InitialDir or FileName leaves the dialog's own
    ''' defaults in place.
    ''' </summary>
    Public Shared Function SaveFileDialog(Filter As String, Optional InitialDir As String = "", Optional FileName As String = "") As String
        Dim op As New SaveFileDialog
        op.Filter = Filter
        If Not String.IsNullOrWhiteSpace(InitialDir) Then op.InitialDirectory = InitialDir
        If Not String.IsNullOrWhiteSpace(FileName) Then op.FileName = FileName

        If Not op.ShowDialog = DialogResult.OK Then Return String.Empty

        Return op.FileName
    End Function

    '校验项目设置是否可用
    Public Shared Function VerificationProjectConfig(ByRef vConfig As BaseConfig) As Boolean
        ' The checks run in order: config object, language directory, then the SQLite file inside
        ' it. Only the first failure is reported.
        If IsNothing(vConfig) Then
            MessageBoxHelper.Show_(Lang.Mu("项目配置文件不存在或格式不对"), MsgBoxStyle.OkOnly, String.Empty, Nothing)
            Return False
        End If

        If Not Directory.Exists(vConfig.GetLangDirPath) Then
            MessageBoxHelper.Show_(Lang.Mu("项目目录不存在") & ":" & vConfig.GetLangDirPath, MsgBoxStyle.OkOnly, String.Empty, Nothing)
            Return False
        End If


        If Not File.Exists(vConfig.GetLangDirPath & BaseLangData_Sqlite) Then
            MessageBoxHelper.Show_(Lang.Mu("项目配置文件不存在") & ":" & vConfig.GetLangDirPath, MsgBoxStyle.OkOnly, String.Empty, Nothing)
            Return False
        End If

        Return True
    End Function

    '清除项目编译临时目录。
    Public Shared Function ClearLng_Resx() As Boolean
        Try

            ' The recursive delete removes the whole folder tree. A folder that is already gone
            ' raises DirectoryNotFoundException, which is logged and returns False.
            Directory.Delete(String.Concat(MConfig.GetLangDirPath, BaseLangDir_Resx), True)

            Return True
        Catch ex As Exception
            Mlog.WriteLog("清除项目编译临时目录失败:", ex, TextLog.ShowLogType.Normal)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' DefaultFileName is always assigned, so an empty value clears the dialog's file box. Cancel
    ''' returns an empty string.
    ''' </summary>
    Public Shared Function OpenFileDialog(Filter As String, Optional InitialDir As String = "", Optional DefaultFileName As String = "") As String
        Dim op As New OpenFileDialog
        op.Filter = Filter
        op.FileName = DefaultFileName

        If Not String.IsNullOrWhiteSpace(InitialDir) Then op.InitialDirectory = InitialDir

        If Not op.ShowDialog = DialogResult.OK Then Return String.Empty

        Return op.FileName
    End Function

    ''' <summary>
    ''' Values up to 10000 are printed as they are. Larger ones are scaled to 万 or 亿 and rounded to
    ''' one decimal: 12345 gives 1.2万, 250000000 gives 2.5亿. Math.Round rounds halves to even by
    ''' default.
    ''' </summary>
    Public Shared Function GetCountName(VCount As Integer) As String
        If VCount <= 10000 Then
            Return VCount.ToString
        ElseIf VCount > 10000 Then
            If VCount > 100000000 Then
                Return Math.Round(VCount / 100000000, 1).ToString & "亿"
            End If
            Return Math.Round(VCount / 10000, 1).ToString & "万"
        Else
            Return VCount
        End If
    End Function

    Public Shared Function GetFilePath(VStr As String) As String
        ' Any string that contains cp is returned unchanged, before the rooted-path or relative
        ' handling runs.
        If VStr.IndexOf(cp) > -1 Then Return VStr
        ' A full path (a drive path, or one from the root where the system's separator is "/") is kept as it is.
        If IO.Path.IsPathRooted(VStr) AndAlso Not VStr.StartsWith("\") Then Return VStr
        ' An empty input resolves to the folder of the current config file.
        If String.IsNullOrEmpty(VStr) Then Return Path.GetDirectoryName(MConfigFilePath)
        Dim dirrootpath As String = Path.GetDirectoryName(MConfigFilePath)
        Dim c As String = VStr
        '判断是不是 "..\"
        If c.StartsWith("..\") Then

            ' Each leading ..\ strips one folder from the config's folder. With config
            ' D:\Proj\a\cfg and ..\..\lang the result is D:\lang. The loop stops at a
            ' two-character drive root such as D:, and any remaining ..\ is kept in the result.
            Do While c.StartsWith("..\")
                Dim ind As Integer = dirrootpath.LastIndexOf("\")
                If dirrootpath.Length = 2 Then
                    Exit Do
                End If
                dirrootpath = dirrootpath.Substring(0, ind)
                c = c.Substring(3, c.Length - 3)
            Loop
            Return dirrootpath + IIf(c.StartsWith("\"), c, "\" + c)
        Else
            ' A relative path is joined to the config folder with exactly one backslash, and one
            ' trailing backslash is removed. So sub\ becomes <config folder>\sub.
            dirrootpath = Path.GetDirectoryName(MConfigFilePath) + IIf(VStr.StartsWith("\"), VStr, "\" + VStr)
            If dirrootpath.EndsWith("\") Then
                dirrootpath = dirrootpath.Substring(0, dirrootpath.Length - 1)
            End If
            Return dirrootpath
        End If
    End Function

    '备份文件。返回备份后的文件名
    Public Shared Function FileBak_A(VFile As String, vToke As String, ReplacePath As String) As String
        Try
            If Not String.IsNullOrWhiteSpace(vToke) Then vToke = String.Concat(vToke, "\")

            Dim c As Integer = 0
            Dim VFileName As String = Path.GetFileNameWithoutExtension(VFile)
            Dim VExtease As String = Path.GetExtension(VFile)
            ' Works like FileBakHeandler, except the caller gives the prefix to strip, the counter
            ' loop checks before cp is replaced, and File.Copy may overwrite. No backup record is
            ' written.
            Dim BakFilePath As String = String.Concat(MConfig.GetLangDirPath, BakDir, vToke, Path.GetDirectoryName(VFile).Replace(ReplacePath, String.Empty), "\", VFileName, VExtease)
            Do While IO.File.Exists(BakFilePath)
                c += 1
                BakFilePath = String.Concat(MConfig.GetLangDirPath, BakDir, vToke, Path.GetDirectoryName(VFile).Replace(ReplacePath, String.Empty), "\", VFileName, c.ToString, VExtease)
            Loop

            BakFilePath = BakFilePath.Replace(cp, "\")
            BakFilePath.DirRemoveFileNameCreateDir()
            IO.File.Copy(VFile, BakFilePath, True)
            Return BakFilePath
        Catch ex As Exception
            Mlog.WriteLog("备份文件出错", ex, TextLog.ShowLogType.Normal)
            Return String.Empty
        End Try
    End Function

    '翻译右击菜单
    Public Shared Sub ShowMentCapcut(ByRef e As BeforeShowMenuEventArgs)
        Try

            ' Each Replace only changes captions that contain the built-in Chinese text, so other
            ' items pass through unchanged. Every resulting caption is also written to the
            ' console.
            For Each item As DXMenuItem In e.Menu.Items
                item.Caption = item.Caption.Replace("&Z 撤消", Lang.Mu("&Z 撤消"))
                item.Caption = item.Caption.Replace("&X 剪切", Lang.Mu("&X 剪切"))
                item.Caption = item.Caption.Replace("&C 复制", Lang.Mu("&C 复制"))
                item.Caption = item.Caption.Replace("&V 粘贴", Lang.Mu("&V 粘贴"))
                item.Caption = item.Caption.Replace("D 删除", Lang.Mu("D 删除"))
                item.Caption = item.Caption.Replace("A 全选", Lang.Mu("A 全选"))
                Console.WriteLine(item.Caption)
            Next item

        Catch ex As Exception
            Mlog.WriteLog("翻译右击菜单出错", ex, TextLog.ShowLogType.Normal)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the chosen folder, or an empty string on cancel. The dialog allows creating a new
    ''' folder.
    ''' </summary>
    Public Shared Function OpenFolderBrowserDialog(Optional InitContFileDir As Boolean = True) As String
        Dim fileDialog As New FolderBrowserDialog
        fileDialog.ShowNewFolderButton = True

        If Not fileDialog.ShowDialog = DialogResult.OK Then Return String.Empty

        Return fileDialog.SelectedPath
    End Function

    ''' <summary>
    ''' The same path building and copy as FileBak_A, plus a backup record with no session and empty
    ''' encodings. The record flags the source as under the language directory only when
    ''' vSoucesFileIsLangDir is True.
    ''' </summary>
    Public Shared Function FileBak_(VFile As String, vToke As String, ReplacePath As String, Optional vSoucesFileIsLangDir As Boolean = False) As String
        Try
            If Not String.IsNullOrWhiteSpace(vToke) Then vToke = String.Concat(vToke, "\")

            Dim c As Integer = 0
            Dim VFileName As String = Path.GetFileNameWithoutExtension(VFile)
            Dim VExtease As String = Path.GetExtension(VFile)
            Dim BakFilePath As String = String.Concat(MConfig.GetLangDirPath, BakDir, vToke, Path.GetDirectoryName(VFile).Replace(ReplacePath, String.Empty), "\", VFileName, VExtease)
            Do While IO.File.Exists(BakFilePath)
                c += 1
                BakFilePath = String.Concat(MConfig.GetLangDirPath, BakDir, vToke, Path.GetDirectoryName(VFile).Replace(ReplacePath, String.Empty), "\", VFileName, c.ToString, VExtease)
            Loop

            BakFilePath = BakFilePath.Replace(cp, "\")
            BakFilePath.DirRemoveFileNameCreateDir()
            IO.File.Copy(VFile, BakFilePath, True)
            FileBak.AddFileBakDataItem(VFile, BakFilePath, vSoucesFileIsLangDir, Nothing, String.Empty, String.Empty)
            Return BakFilePath
        Catch ex As Exception
            Mlog.WriteLog("备份文件出错", ex, TextLog.ShowLogType.Normal)
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' Cuts at the last backslash, so C:\a\b gives C:\a. A string with no backslash is returned as
    ''' is, but one ending in cp first gets a backslash appended.
    ''' </summary>
    Public Shared Function GetParentPath(vPath As String) As String
        Dim i As Integer = vPath.LastIndexOf("\")
        If i > -1 Then
            Return vPath.Substring(0, i)
        Else
            If vPath.EndsWith(cp) Then
                Return String.Concat(vPath, "\")
            End If
            Return vPath
        End If
    End Function
End Class
