' Generates one copy of each selected .resx file per configured language code under the language
' directory, merging in translations already present in those copies. StartSynResxFile picks the
' scope and calls SynProjectResxLang. That method collects source files through
' GetProjectAllResxXmlFileName and counts their data entries for progress. For each file and
' language it rebuilds the target from the source's non-data nodes plus the filtered entries,
' saves it, records it in CachList, and then deletes stale files. VSession holds a backup
' transaction opened at the start and committed on a thread-pool thread by BakDataSave; InfoEvent
' and ProgressEvent are invoked without null checks, so both must be assigned first.
Imports System.IO
Imports System.Xml
Imports NetConfig
Imports DevExpress.Xpo
Imports MultiLangDll
Imports ElsaNix.Qt.Config
Imports ElsaNix.QT
Namespace BaseTask
Partial Public Class ResxFileSyn
    ''' <summary>
    ''' One source .resx file: its full path, its path relative to its base folder, its file name
    ''' without extension, and the part of that name before the first dot.
    ''' </summary>
    Public Class GetProjectAllResxXmlFileName_Info
        Public Sub New()
        End Sub
        ''' <summary>
        ''' The parameters fill the four fields in declaration order, so a caller must pass the full
        ''' path, the relative name, the extension-less name and the short name in that sequence.
        ''' </summary>
        Public Sub New(ByVal FilePath As String,
            ByVal FilePath_Sort As String,
            ByVal SourcesFileName_All As String,
            ByVal SourcesFileName_Sort As String)
            Me.ResxFilePath = FilePath
            Me.ResxFileName = FilePath_Sort
            Me.TypleFileName = SourcesFileName_All
            Me.TypleName = SourcesFileName_Sort
        End Sub
        Public ResxFilePath As String = String.Empty
        Public ResxFileName As String = String.Empty
        Public TypleFileName As String = String.Empty
        Public TypleName As String = String.Empty
    End Class
    ''' <summary>
    ''' Receives every status line during a run; invoked directly with no null check, so it must be
    ''' set before StartSynResxFile.
    ''' </summary>
    Public InfoEvent As InofEventDelegate = Nothing
    ''' <summary>
    ''' Called with a channel name ("TotalProgressInfo" or "CurrentProgressInfo"), a label, a value
    ''' and a caption; it must also be assigned before a run.
    ''' </summary>
    Public ProgressEvent As ProgressEventDelegate = Nothing
    ''' <summary>
    ''' Tracks which source/target pairs are already synchronised; it is consulted and filled only
    ''' when CachSet_EnabledResxSyn is on, and it is saved and closed at the end of
    ''' SynProjectResxLang.
    ''' </summary>
    Private CachList As New ResxFileSynCach
    Private CachHastList As New Collections.Generic.HashSet(Of String)
    ''' <summary>
    ''' Backup session opened, with a transaction, at the start of SynProjectResxLang; it stays
    ''' Nothing when backups are off or opening fails.
    ''' </summary>
    Private VSession As Session = Nothing
    ''' <summary>
    ''' Runs on a thread-pool thread after synchronisation, committing the backup rows written
    ''' during the run and then disconnecting. A disconnect failure is ignored so it cannot mask a
    ''' successful commit.
    ''' </summary>
    Private Sub BakDataSave(ByVal state As Object)
        Try
            If Not IsNothing(VSession) Then
                VSession.CommitTransaction()
                Try
                    VSession.Disconnect()
                Catch
                End Try
            End If
        Catch ex As Exception
            Mlog.WriteLog("将Bak数据写入表时线程池发生错误。", ex, TextLog.ShowLogType.Normal)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the source .resx files to synchronise. In user-code mode these are only the two
    ''' custom resource files in the language directory. Otherwise it returns the project's resx
    ''' list, minus entries marked in BaseAssData, plus the custom files when they exist. Each entry
    ''' keeps a relative key and its base folder, so the same relative path is later reused under
    ''' each language folder.
    ''' </summary>
    Private Function GetProjectAllResxXmlFileName(ByVal IsOnlySynUserCodeResx As Boolean) As List(Of GetProjectAllResxXmlFileName_Info)
        Dim Iret As New List(Of GetProjectAllResxXmlFileName_Info)
        Dim _ProjectPath As String = String.Empty
        Dim ResxFileList As New List(Of KeyValuePair(Of String, String))
        ' The custom files are added here without an existence check; a missing one surfaces later
        ' as a read failure for that file only.
        If IsOnlySynUserCodeResx = True Then
            _ProjectPath = MConfig.GetLangDirPath
            ResxFileList.Add(New KeyValuePair(Of String, String)(MConfig.ScanCustom_ResourcesName & ".resx", MConfig.GetLangDirPath))
            ResxFileList.Add(New KeyValuePair(Of String, String)(MConfig.ScanCustom_WpfResourcesName & ".resx", MConfig.GetLangDirPath))
        Else
            ' Project mode uses the folder of the project configuration file as the base, so
            ' relative keys can include subfolders such as "Properties\Resources.resx".
            _ProjectPath = Path.GetDirectoryName(MConfig.GetProjectConfigFilePath)
            Dim idx1 As Integer = MBuildServer.ProjectInfo.VResxList.Count
            Dim index As Integer = 0
            For Each Item As String In MBuildServer.ProjectInfo.VResxList
                index = index + 1
                Me.InfoEvent.Invoke(InfoType.Detail, "正在查询资源文件".Mu() & index.ToString & "/" & idx1.ToString & "：" & Item, "", "", Nothing)
                ' The helper reports full paths; the key is kept relative to the project folder.
                Dim VRelative As String = Item.Replace(_ProjectPath, String.Empty).TrimStart("\"c, "/"c)
                ' Files registered in the personal library are excluded from synchronisation
                ' entirely.
                If BaseAssData.ResxAssItemIsExistsVerfiy(VRelative) = True Then Continue For
                ResxFileList.Add(New KeyValuePair(Of String, String)(VRelative, _ProjectPath))
                Application.DoEvents()
            Next
            ' The custom files join a project-wide run only when the user enables them and the
            ' files already exist on disk.
            If TaskCommon.IsEnabledUseUserCustomResx = True Then
                If File.Exists(MConfig.GetLangDirPath & "\" & MConfig.ScanCustom_ResourcesName & ".resx") = True Then
                    ResxFileList.Add(New KeyValuePair(Of String, String)(MConfig.ScanCustom_ResourcesName & ".resx", MConfig.GetLangDirPath))
                End If
                If File.Exists(MConfig.GetLangDirPath & "\" & MConfig.ScanCustom_WpfResourcesName & ".resx") = True Then
                    ResxFileList.Add(New KeyValuePair(Of String, String)(MConfig.ScanCustom_WpfResourcesName & ".resx", MConfig.GetLangDirPath))
                End If
            End If
        End If
        ' Derives the short type name from each key. For example, "Properties\Form1.zh-CN.resx"
        ' gives the extension-less name "Form1.zh-CN" and the short name "Form1".
        For Each st As KeyValuePair(Of String, String) In ResxFileList
            Dim TypleFileName As String = st.Key
            TypleFileName = Path.GetFileNameWithoutExtension(TypleFileName)
            ' The extension test is case-insensitive, so ".RESX" is accepted while any other file
            ' type in the list is dropped.
            If st.Key.ToLower.EndsWith(".resx".ToLower) = False Then Continue For
            Dim TypleName As String = String.Empty
            ' Only the first dot counts, so "A.B.C" yields "A".
            If TypleFileName.IndexOf(".") > -1 Then
                Dim idx As Integer = TypleFileName.IndexOf(".")
                TypleName = TypleFileName.Substring(0, idx)
            Else
                TypleName = TypleFileName
            End If
            With New GetProjectAllResxXmlFileName_Info
                .ResxFilePath = st.Value & "\" & st.Key
                .ResxFileName = st.Key
                .TypleFileName = TypleFileName
                .TypleName = TypleName
                ' ResxFilePath joins base folder and key with a backslash, giving for example
                ' "C:\Proj\Properties\Resources.resx".
                Iret.Add(New GetProjectAllResxXmlFileName_Info(st.Value & "\" & st.Key, st.Key, TypleFileName, TypleName))
                Application.DoEvents()
            End With
        Next
        Return Iret
    End Function
    ''' <summary>
    ''' Extracts the text of a resx data element. When the node has children, it returns the inner
    ''' text of the first element child named "value", compared case-insensitively. When the node
    ''' has no children, it returns the node's own inner text. When there are children but no value
    ''' element, it returns the sentinel "NOT_DATA", which callers treat as an entry to skip.
    ''' </summary>
    Public Shared Function GetXmlElmentValue(ByRef Iv As System.Xml.XmlNode) As String
        If Iv.ChildNodes.Count > 0 Then
            For Each Item As System.Xml.XmlNode In Iv.ChildNodes
                ' Whitespace and comment children are passed over, so formatting inside a data
                ' element does not hide its value.
                If Item.NodeType <> XmlNodeType.Element Then Continue For
                If Item.Name.ToLower <> "value".ToLower Then Continue For
                Return Item.InnerText
            Next
        Else
            Return Iv.InnerText
        End If
        ' A value whose real text is exactly "NOT_DATA" cannot be told apart from this sentinel
        ' and is skipped by the caller.
        Return "NOT_DATA"
    End Function
    ''' <summary>
    ''' The whole synchronisation pass. It opens an optional backup transaction, lists the sources,
    ''' and counts entries in a first pass so the total progress bar has a denominator. In a second
    ''' pass it writes each language file. It then removes stale files, saves the cache and raises
    ''' Finish. Errors for one entry or one file are reported and the loop continues; only an error
    ''' outside those loops ends the run.
    ''' </summary>
    Private Sub SynProjectResxLang(ByVal IsOnlySynUserCodeResx As Boolean)
        Try
            ' Both settings must be on for backups. A failure here is only logged, which leaves
            ' VSession Nothing while the sync still proceeds.
            If MSystemConfig.Lang_FileUpdateIsBak = True And MSystemConfig.Bak_SynResxFileBak = True Then
                VSession = FileBak.GetSession()
                VSession.BeginTransaction()
            End If
        Catch ex As Exception
            Mlog.WriteLog("创建用于Bak的事物时发生错误。", ex, TextLog.ShowLogType.Normal)
        End Try
        Try
            Dim LangDirPath As String = MConfig.GetLangDirPath
            If Directory.Exists(LangDirPath) = False Then Directory.CreateDirectory(LangDirPath)
            ' The codes are comma-separated, as the project settings save them: "zh-CN,en-US".
            Dim LangCodeList() As String = MConfig.LangGenLang.Split(New String() {","}, StringSplitOptions.RemoveEmptyEntries)
            Dim _NewLangResxFileOutputPath As String = String.Empty
            Me.InfoEvent.Invoke(InfoType.Detail, "正在指定语言资源: ".Mu(), "", "", Nothing)
            Dim ResxFileAllList As List(Of GetProjectAllResxXmlFileName_Info) = GetProjectAllResxXmlFileName(IsOnlySynUserCodeResx)
            Me.InfoEvent.Invoke(InfoType.Detail, "语言资源查询完毕，准备同步。".Mu(), "", "", Nothing)
            Me.ProgressEvent.Invoke("TotalProgressInfo", "1", "", "", Nothing)
            Dim NewResxList As New List(Of GetProjectAllResxXmlFileName_Info)
            Dim TotalProgressMaxIndex As Integer = 0
            Dim TotalProgressIndex As Integer = 0
            '创建所有Resx的所有语言文件路径集合
            Dim PathList As New List(Of String)
            For Each item As GetProjectAllResxXmlFileName_Info In ResxFileAllList
                ' IsCheck stays True only if every language copy of this source is served by the
                ' cache; such sources are left out of the second pass.
                Dim IsCheck As Boolean = True
                For Each LangCode As String In LangCodeList
                    Dim NewResxFilePath As String = LangDirPath & "\" & LangCode & "\" & item.ResxFileName
                    ' Each target path is recorded before the cache check, so cached and unchanged
                    ' files are still treated as expected and survive the stale-file cleanup.
                    PathList.Add(LangDirPath & "\" & LangCode & "\" & item.ResxFileName)
                    '如果启用缓存机制，则检测是缓存中是否存在此文件的md5信息。
                    If MConfig.CachSet_EnabledResxSyn = True Then
                        If CachList.IsCach(item.ResxFilePath, NewResxFilePath) = True Then
                            Mlog.WriteLog("使用缓存机制跳过同步操作语言资源：" & item.ResxFilePath, TextLog.ShowLogType.AllLog)
                            Continue For
                        End If
                    End If
                    Try
                        ' The flag is cleared before parsing. A source that fails to parse is
                        ' therefore still passed to the second pass, where its error is reported
                        ' per language.
                        IsCheck = False
                        Dim ResxXmlDic As New XmlDocument
                        ResxXmlDic.LoadXml(File.ReadAllText(item.ResxFilePath, System.Text.Encoding.UTF8))
                        For Each rrItem As XmlNode In ResxXmlDic.DocumentElement.ChildNodes
                            If rrItem.Name.ToLower = "data".ToLower Then
                                ' Counts are added once per uncached language. A source with 10
                                ' data entries and 2 uncached languages adds 20, which matches the
                                ' increments made later for each entry in each language.
                                TotalProgressMaxIndex = TotalProgressMaxIndex + 1
                            End If
                        Next
                    Catch ex As Exception
                        Me.InfoEvent.Invoke(InfoType.Warning, "查找无效Resx文件：".Mu() & item.ResxFileName, "", "", Nothing)
                        Mlog.WriteLog("查询Xml资源文件中的<data>时发生错误。", ex, TextLog.ShowLogType.AllLog)
                    End Try
                Next
                ' NewResxList keeps the original source order, so progress messages follow the
                ' same sequence as the first pass.
                If IsCheck = False Then NewResxList.Add(item)
            Next
            ResxFileAllList = NewResxList
            ' The total progress maximum is announced once, before any file is written.
            Me.ProgressEvent.Invoke("TotalProgressInfo", "TextEntry", TotalProgressMaxIndex.ToString, "", Nothing)
            Dim SynThCount As UInt64 = 0
            For Each ResxItem As GetProjectAllResxXmlFileName_Info In ResxFileAllList
                '创建所有语言文件目录，并导出指定Resx文件副本。
                For Each LangCode As String In LangCodeList
                    _NewLangResxFileOutputPath = LangDirPath & "\" & LangCode
                    Dim NewResxFilePath As String = _NewLangResxFileOutputPath & "\" & ResxItem.ResxFileName
                    If Directory.Exists(Path.GetDirectoryName(NewResxFilePath)) = False Then
                        Directory.CreateDirectory(Path.GetDirectoryName(NewResxFilePath))
                    End If
                    '如果启用缓存机制，则检测是缓存中是否存在此文件的md5信息。
                    If MConfig.CachSet_EnabledResxSyn = True Then
                        If CachList.IsCach(ResxItem.ResxFilePath, NewResxFilePath) = True Then
                            Mlog.WriteLog("使用缓存机制跳过同步操作语言资源：" & ResxItem.ResxFilePath, TextLog.ShowLogType.AllLog)
                            Application.DoEvents()
                            Continue For
                        End If
                    End If
                    Application.DoEvents()
                    ' Names of data entries already appended to this target document; it prevents
                    ' duplicates between source entries and retained old entries.
                    Dim SynSet As New Collections.Generic.HashSet(Of String)
                    Try
                        Dim UserCustomOutputPath_WindowsResxFilePath As String = MConfig.GetLangDirPath & "\" & MConfig.ScanCustom_ResourcesName & ".resx"
                        Dim UserCustomOutputPath_WpfResxFilePath As String = MConfig.GetLangDirPath & "\" & MConfig.ScanCustom_WpfResourcesName & ".resx"
                        Dim SynDataCount As Long = 0
                        Dim OldSouce As Long = 0
                        Dim _ProgressValue As Integer = 0
                        Dim _NewRxTxt As String = File.ReadAllText(ResxItem.ResxFilePath, System.Text.Encoding.UTF8)
                        Dim _NewResxFile As New System.Xml.XmlDocument
                        _NewResxFile.LoadXml(File.ReadAllText(ResxItem.ResxFilePath, System.Text.Encoding.UTF8))
                        If MConfig.ResxSyn_ShowMoeryResxSynInfo = True Then
                            Me.InfoEvent.Invoke(InfoType.Info,
                                                "同步源资源文件的基本属性: ".Mu() & ResxItem.ResxFilePath.Replace(Path.GetDirectoryName(MConfig.GetLangDirPath) & "\", String.Empty),
                                                "", "", Nothing)
                        End If
                        Dim ResxHeadDc As New List(Of XmlNode)
                        Dim IsReadHead As Boolean = False
                        ' Moves every data element out of the loaded source document into
                        ' ResxHeadDc, in original order. The For Each restarts after each removal
                        ' because changing ChildNodes invalidates the enumeration. The document
                        ' then keeps only the schema, headers and other non-data nodes, onto which
                        ' the chosen entries are appended.
                        While IsReadHead = False
                            IsReadHead = True
                            For Each NxItem As System.Xml.XmlNode In _NewResxFile.DocumentElement.ChildNodes
                                If NxItem.Name.ToLower = "data".ToLower Then
                                    ResxHeadDc.Add(NxItem)
                                    ' The removed nodes still belong to _NewResxFile, so they can
                                    ' be appended back later without ImportNode.
                                    _NewResxFile.DocumentElement.RemoveChild(NxItem)
                                    IsReadHead = False
                                    Exit For
                                End If
                            Next
                        End While
                        ' These are the entries already in the existing target language file,
                        ' which is where prior translations come from.
                        Dim OldSynDataList As List(Of XmlNode) = Computer.LanguageGen.GetResxAllDataElement(NewResxFilePath)
                        SynDataCount = ResxHeadDc.Count
                        ' When old entries are retained, the per-file progress maximum includes
                        ' them, since the retention loop below also advances OldSouce.
                        If MConfig.ResxSynSaveOldElment = True Then SynDataCount = SynDataCount + OldSynDataList.Count
                        Me.ProgressEvent.Invoke("CurrentProgressInfo", "TextEntry", SynDataCount.ToString, LangCode & "\" & ResxItem.ResxFileName, Nothing)
                        If MConfig.ResxSyn_ShowMoeryResxSynInfo = True Then
                            Me.InfoEvent.Invoke(InfoType.Detail,
                                                "保存资源文件到: ".Mu() & NewResxFilePath.Replace(Path.GetDirectoryName(MConfig.GetLangDirPath) & "\", String.Empty), "", "", Nothing)
                        End If
                        Me.InfoEvent.Invoke(InfoType.Detail, "同步源文件条目总计: ".Mu() & SynDataCount.ToString, "", "", Nothing)
                        Me.InfoEvent.Invoke(InfoType.Detail, "语言文件原有条目: ".Mu() & OldSynDataList.Count.ToString, "", "", Nothing)
                        Dim SynDataSearchCach As ResxSynTypeData = Nothing
                        Dim ResxXmlFileSyn_DataXmlNodeAdapter As System.Xml.XmlNode = Nothing
                        For Each XmlNodeItem As System.Xml.XmlNode In ResxHeadDc
                            If XmlNodeItem.Name.ToLower = "data".ToLower Then
                                If XmlNodeItem.Attributes("name").Value.EndsWith("ResMimeType") = True Then System.Console.WriteLine()
                            End If
                            TotalProgressIndex = TotalProgressIndex + 1
                            OldSouce = OldSouce + 1
                            Try
                                ' Project files pass through the allowed-type filter. The two
                                ' custom files skip the filter and are always treated as AllSyn.
                                If ResxItem.ResxFilePath.ToLower <> UserCustomOutputPath_WindowsResxFilePath.ToLower _
                                    AndAlso ResxItem.ResxFilePath.ToLower <> UserCustomOutputPath_WpfResxFilePath.ToLower Then
                                    SynDataSearchCach = ResxFileAllowSynType.IsExistsAllowSynTypeListIn(XmlNodeItem)
                                    If IsNothing(SynDataSearchCach) = True Then
                                        If MConfig.ResxSyn_ShowMoeryResxSynInfo = True Then _
                                            Me.InfoEvent.Invoke(InfoType.Detail, "略过同步不在允许同步的类型数据：".Mu() & XmlNodeItem.InnerText, "", "", Nothing)
                                        Continue For
                                    End If
                                Else
                                    SynDataSearchCach = New ResxSynTypeData
                                    SynDataSearchCach.Mode = ResxSynTypeDataMode.AllSyn
                                End If
                                Dim SynDataText As String = String.Empty
                                SynDataText = GetXmlElmentValue(XmlNodeItem)
                                ' The sentinel from GetXmlElmentValue means the entry has no
                                ' readable value, so nothing is written for it.
                                If SynDataText = "NOT_DATA" Then
                                    Me.InfoEvent.Invoke(InfoType.Detail, "发现空格式资源条目,略过此Resx条目。请检查原始资源文件。".Mu() & XmlNodeItem.InnerText, "", "", Nothing)
                                    Mlog.WriteLog("发现空格式资源条目,略过此Resx条目。请检查原始资源文件。".Mu() & XmlNodeItem.InnerText, TextLog.ShowLogType.AllLog)
                                    Continue For
                                End If
                                ' Text already present in the personal library is not synchronised
                                ' into language files.
                                If BaseAssData.ContentAssItemIsExistsVerfiy(SynDataText) = True Then
                                    Me.InfoEvent.Invoke(InfoType.Detail, "略过个人资源库内条目：".Mu() & SynDataText, "", "", Nothing)
                                    Continue For
                                End If
                                Dim CachSynResxsult As String = String.Empty
                                If MConfig.ResxSynEnabledDefaultLangMatch = True Then
                                    ' When matching is enabled, an entry that fails the check is
                                    ' skipped. A non-blank message filled in by the check is shown
                                    ' as an error; otherwise a generic untranslated notice is
                                    ' shown.
                                    If BaseAssData.ResxSynDefaultLangMatchVerfiy(SynDataText, CachSynResxsult) = False Then
                                        If String.IsNullOrWhiteSpace(CachSynResxsult) = True Then
                                            Me.InfoEvent.Invoke(InfoType.Detail, "未配置翻译,请检查语言文件是否已翻译所有条目: ".Mu() & SynDataText, "", "", Nothing)
                                        Else
                                            Me.InfoEvent.Invoke(InfoType.Error, CachSynResxsult, "", "", Nothing)
                                        End If
                                        Continue For
                                    End If
                                End If
                                Select Case SynDataSearchCach.Mode
                                    Case ResxSynTypeDataMode.Hide
                                        ' Hidden entries are written from the source node itself
                                        ' with the set flag False. Any existing translation in the
                                        ' target is ignored.
                                        Computer.LanguageGen.ResxXmlFileSyn_AddSetAttr(XmlNodeItem, False)
                                        Computer.LanguageGen.ResxXmlFileSyn_AddSoucesAttr(XmlNodeItem)
                                        SynSet.Add(XmlNodeItem.Attributes(ConstInfo.XmlElementAttributeName_Name).Value)
                                        _NewResxFile.DocumentElement.AppendChild(XmlNodeItem)
                                        Me.InfoEvent.Invoke(InfoType.Detail, "使用设定语言文件隐藏: ".Mu() & SynDataText, "", "", Nothing)
                                    Case ResxSynTypeDataMode.AllSyn
                                        ' Looks up an entry with the same name in the old target
                                        ' entries to decide between keeping a translation and
                                        ' creating a new entry.
                                        ResxXmlFileSyn_DataXmlNodeAdapter = Computer.LanguageGen.ResxXmlFileSyn_ListXmlNode(
                                            OldSynDataList, XmlNodeItem.Attributes(ConstInfo.XmlElementAttributeName_Name).Value)
                                        If IsNothing(ResxXmlFileSyn_DataXmlNodeAdapter) = False Then
                                            '从已有目的资源中找到数据。
                                            ResxXmlFileSyn_DataXmlNodeAdapter = _NewResxFile.ImportNode(ResxXmlFileSyn_DataXmlNodeAdapter, True)
                                            Dim _AppendText As Boolean = Computer.LanguageGen.ResxXmlFileSyn_GetetAttr(ResxXmlFileSyn_DataXmlNodeAdapter, False)
                                            Dim _DataXmlNodeAdapterSynText As String = Computer.LanguageGen.ResxXmlFileSyn_GetetSouAttr(ResxXmlFileSyn_DataXmlNodeAdapter, String.Empty)
                                            Dim ExistsBoolData As Boolean = False
                                            ' A translation is kept only when the stored flag is
                                            ' True and the stored source text equals the current
                                            ' source text. For example, if the stored source is
                                            ' "Open" and the current source is "Open", the old
                                            ' value stays. If the source changed to "Open file",
                                            ' the flag is cleared and the source text is passed on
                                            ' as the value.
                                            If _DataXmlNodeAdapterSynText <> SynDataText Then
                                                _AppendText = False
                                                ExistsBoolData = False
                                            Else
                                                ExistsBoolData = True
                                            End If
                                            ' This branch adds the character count of the source
                                            ' text to SynThCount, while the new-entry branch adds
                                            ' UTF-8 bytes.
                                            If _AppendText = False Then SynThCount = SynThCount + SynDataText.Length
                                            Computer.LanguageGen.ResxXmlFileSyn_AddSetAttr(ResxXmlFileSyn_DataXmlNodeAdapter, _AppendText)
                                            Computer.LanguageGen.ResxXmlFileSyn_AddSoucesAttr(ResxXmlFileSyn_DataXmlNodeAdapter, SynDataText)
                                            If _AppendText = False Then
                                                Computer.LanguageGen.ResxXmlFileSyn_AddSetValue(ResxXmlFileSyn_DataXmlNodeAdapter, SynDataText)
                                            End If
                                            ' HashSet.Add returns False for a name already
                                            ' written, so a repeated name in the source is
                                            ' appended only once.
                                            If SynSet.Add(ResxXmlFileSyn_DataXmlNodeAdapter.Attributes(ConstInfo.XmlElementAttributeName_Name).Value) = True Then
                                                _NewResxFile.DocumentElement.AppendChild(ResxXmlFileSyn_DataXmlNodeAdapter)
                                                If ExistsBoolData = True Then
                                                    Me.InfoEvent.Invoke(InfoType.Detail, "已存在条目,刷新基本数据: ".Mu() & SynDataText, "", "", Nothing)
                                                Else
                                                    Me.InfoEvent.Invoke(InfoType.Detail, "已存在条目存在但已判定刷新数据，更新基本数据：".Mu() & SynDataText, "", "", Nothing)
                                                End If
                                            Else
                                                Me.InfoEvent.Invoke(InfoType.Detail, "已跳过重复条目的写入：".Mu() & SynDataText, "", "", Nothing)
                                            End If
                                        Else
                                            '语言文件中不存在目前已同步的条目，此时需要创建包括语言、路径、源等信息条目并写入到资源文件中。
                                            Dim ExistsBoolData As Boolean = False
                                            ' An entry with blank source text is created with the
                                            ' flag True, marking it as needing no translation.
                                            If String.IsNullOrWhiteSpace(SynDataText) = True Then
                                                ExistsBoolData = True
                                            End If
                                            Computer.LanguageGen.ResxXmlFileSyn_AddSetAttr(XmlNodeItem, ExistsBoolData)
                                            Computer.LanguageGen.ResxXmlFileSyn_AddSoucesAttr(XmlNodeItem)
                                            If SynSet.Add(XmlNodeItem.Attributes(ConstInfo.XmlElementAttributeName_Name).Value) = True Then
                                                _NewResxFile.DocumentElement.AppendChild(XmlNodeItem)
                                                Me.InfoEvent.Invoke(InfoType.Detail, "写入<Data>条目: ".Mu() & SynDataText, "", "", Nothing)
                                                ' Counts the UTF-8 byte length of the whole
                                                ' element's inner text, not only of the value.
                                                SynThCount = SynThCount + System.Text.Encoding.UTF8.GetByteCount(XmlNodeItem.InnerText)
                                            Else
                                                Me.InfoEvent.Invoke(InfoType.Detail, "已跳过重复条目的写入：".Mu() & SynDataText, "", "", Nothing)
                                            End If
                                        End If
                                End Select
                            Catch ex As Exception
                                Me.InfoEvent.Invoke(InfoType.Error, System.IO.Path.GetFileName(ResxItem.ResxFilePath) & "遇到致命错误并停止创建：".Mu() & ex.Message, "", "", Nothing)
                            End Try
                            ' The Else path yields 30 of 120 entries = 25. The guard yields 100
                            ' only when nothing was counted and nothing processed.
                            If TotalProgressIndex <= 0 AndAlso Not TotalProgressMaxIndex > 0 Then
                                _ProgressValue = 100
                            Else
                                _ProgressValue = CType(CType(TotalProgressIndex, Double) / CType(TotalProgressMaxIndex, Double) * 100, Integer)
                            End If
                            Me.ProgressEvent.Invoke("TotalProgressInfo", "TextEntry", _ProgressValue.ToString, _ProgressValue.ToString & "%", Nothing)
                            Me.ProgressEvent.Invoke("CurrentProgressInfo", "TextEntry", OldSouce.ToString, ResxItem.ResxFileName, Nothing)
                            Application.DoEvents()
                        Next
                        If TotalProgressIndex <= 0 AndAlso Not TotalProgressMaxIndex > 0 Then
                            _ProgressValue = 100
                        Else
                            _ProgressValue = CType(CType(TotalProgressIndex, Double) / CType(TotalProgressMaxIndex, Double) * 100, Integer)
                        End If
                        Me.ProgressEvent.Invoke("TotalProgressInfo", "TextEntry", _ProgressValue.ToString, _ProgressValue.ToString & "%", Nothing)
                        Me.ProgressEvent.Invoke("CurrentProgressInfo", "TextEntry", OldSouce.ToString, ResxItem.ResxFileName, Nothing)
                        ' Old target entries whose names were not written above are kept, imported
                        ' from the old document. Entries that the source still has, but that were
                        ' filtered out, are therefore restored from the old file.
                        If MConfig.ResxSynSaveOldElment = True Then
                            For Each XmlNodeItem As System.Xml.XmlNode In OldSynDataList
                                OldSouce = OldSouce + 1
                                Try
                                    If SynSet.Add(XmlNodeItem.Attributes(ConstInfo.XmlElementAttributeName_Name).Value) = True Then
                                        _NewResxFile.DocumentElement.AppendChild(_NewResxFile.ImportNode(XmlNodeItem, True))
                                        Me.InfoEvent.Invoke(InfoType.Detail, "同步保留旧数据：".Mu() & XmlNodeItem.InnerText.Trim, "", "", Nothing)
                                    End If
                                Catch ex As Exception
                                    Mlog.WriteLog("追加旧数据时遇到错误。此数据可能已保存在新的数据集合中。", ex, TextLog.ShowLogType.AllLog)
                                End Try
                                Me.ProgressEvent.Invoke("CurrentProgressInfo", "TextEntry", OldSouce.ToString, ResxItem.ResxFileName, Nothing)
                                Application.DoEvents()
                            Next
                        End If
                        Try
                            ' The backup is made before the new document overwrites the target
                            ' file, using the shared transaction that BakDataSave commits later.
                            If MSystemConfig.Lang_FileUpdateIsBak = True And MSystemConfig.Bak_SynResxFileBak = True Then
                                BaseCommon.FileBakHeandler(NewResxFilePath, Computer.FileBakType.SynResx, VSession, True, String.Empty, String.Empty)
                            End If
                            FunHelper.ResxXmlSaveToFile(NewResxFilePath, _NewResxFile)
                            '将已同步的项目保存到缓存中。
                            If MConfig.CachSet_EnabledResxSyn = True Then
                                ' The pair is cached only after a successful save, so a file that
                                ' failed to save is processed again on the next run.
                                CachList.AddItem(ResxItem.ResxFilePath, NewResxFilePath)
                            End If
                        Catch ex As Exception
                            Mlog.WriteLog("写入Resx资源到文件时发生错误：", ResxItem.ResxFilePath, ex, TextLog.ShowLogType.Normal)
                            Me.InfoEvent.Invoke(InfoType.Error, Path.GetFileName(ResxItem.ResxFilePath) & "保存文件时遇到致命错误，但未保存此文件：".Mu() & ex.Message, "", "", Nothing)
                        End Try
                    Catch ex As Exception
                        Me.InfoEvent.Invoke(InfoType.Error, Path.GetFileName(ResxItem.ResxFilePath) & "此文件执行到了意外的操作：".Mu() & ex.Message, "", "", Nothing)
                        Mlog.WriteLog("执行操作语言资源时发生错误。", ResxItem.ResxFilePath, ex, TextLog.ShowLogType.Normal)
                    End Try
                Next
            Next
            ' Every .resx under the System folder whose path string does not exactly match one
            ' built in the first pass is deleted. The comparison uses List.Contains and is
            ' case-sensitive.
            If Directory.Exists(MConfig.GetLangDirPath & "\System\") = False Then Directory.CreateDirectory(MConfig.GetLangDirPath & "\System\")
            Dim FileResxList As String() = Directory.GetFiles(MConfig.GetLangDirPath & "\System\", "*.resx", SearchOption.AllDirectories)
            For Each PathItem As String In FileResxList
                If PathList.Contains(PathItem) = False Then
                    Try
                        File.Delete(PathItem)
                    Catch ex As Exception
                        Mlog.WriteLog("删除多余文件时发生错误", ex, TextLog.ShowLogType.Normal)
                        Me.InfoEvent.Invoke(InfoType.Error, "删除多余文件时发生错误：".Mu() & ex.Message & "：" & PathItem, "", "", Nothing)
                    End Try
                End If
            Next
            ' The count is exposed through MThCount after the run; the label and value are also
            ' sent as a final total-progress update.
            MThCount = SynThCount
            Me.ProgressEvent.Invoke("TotalProgressInfo", "Text 线 条:", SynThCount.ToString, String.Empty, Nothing)
            ' When no characters were counted, both progress channels are reset so the display
            ' shows completion rather than a stale value.
            If SynThCount <= 0 Then
                Me.ProgressEvent.Invoke("CurrentProgressInfo", "TextEntry", 0.ToString, "执行完成".Mu(), Nothing)
                Me.InfoEvent.Invoke(InfoType.Detail, "执行同步文件完毕。 可能并未有".Mu(), "", "", Nothing)
                Me.ProgressEvent.Invoke("TotalProgressInfo", "TextEntry", 0.ToString, 100.ToString & "%", Nothing)
                Me.ProgressEvent.Invoke("CurrentProgressInfo", "TextEntry",
                                        0.ToString, "执行完成".Mu(), Nothing)
                Application.DoEvents()
            End If
            ' The cache is saved only after all files are processed, so entries added during the
            ' run persist only if the run reaches this point.
            If MConfig.CachSet_EnabledResxSyn = True Then CachList.SaveCachList()
            If MConfig.CachSet_EnabledResxSyn = True Then CachList.Close()
            Me.InfoEvent.Invoke(InfoType.Finish, String.Empty, String.Empty, String.Empty, Nothing)
            ' This shared flag is cleared only on the normal path. After a fatal error it keeps
            ' its previous value.
            ResxFileSynCach.IsChangingUpdateProperty = False
        Catch ex As Exception
            ' On a fatal error the cache is closed without being saved, discarding entries added
            ' during this run.
            If MConfig.CachSet_EnabledResxSyn = True Then CachList.Close()
            Mlog.WriteLog("执行同步发生致命错误。", ex, TextLog.ShowLogType.Normal)
            Me.InfoEvent.Invoke(InfoType.Error, "执行同步发生致命错误：".Mu() & ex.Message & "：" &
                                ex.StackTrace, "", "", Nothing)
        End Try
        ' The commit runs even after a fatal error, so backup rows written before the error are
        ' still stored. BakDataSave tolerates a Nothing session.
        If MSystemConfig.Lang_FileUpdateIsBak = True And MSystemConfig.Bak_SynResxFileBak = True Then
            System.Threading.ThreadPool.QueueUserWorkItem(AddressOf BakDataSave)
        End If
    End Sub
    ''' <summary>
    ''' Only Mode_SynOnlyUserCodeResx narrows the scope. Mode_AllProject, Mode_Custom and any other
    ''' value run the full project synchronisation.
    ''' </summary>
    Public Sub StartSynResxFile()
        Dim IsOnlySynUserCodeResx As Boolean = False
        Select Case MConfig.ResoucesSynType
            Case ResoucesSynMode_.Mode_SynOnlyUserCodeResx
                IsOnlySynUserCodeResx = True
            Case ResoucesSynMode_.Mode_AllProject
                '定义主项目。预留的高级同步功能。
            Case ResoucesSynMode_.Mode_Custom
                '定义自定义模式套件。
        End Select
        SynProjectResxLang(IsOnlySynUserCodeResx)
    End Sub
    Public Sub New()
    End Sub
End Class
End Namespace
