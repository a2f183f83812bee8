' Holds one project's persisted settings as a data-contract object. Each DataMember property or
' field is written by SaveConfig, while the Get… properties and ThlangCount are computed wrappers
' over stored members and are not saved themselves. The constructor fills most members with
' first-run defaults and creates the empty BindingList collections that other code binds to.
' ConfigFileVersionNoSynIni upgrades an older saved file by resetting groups of settings chosen by
' the stored ConfigVersion, stamps it with MVersion and saves. SaveConfig can first call SetBak,
' which copies the config file and ThLangInfo.json into a Bak folder and prunes that folder, then
' writes the serialized object to MConfigFilePath as UTF-8.
Imports System.ComponentModel
Imports System.Runtime.Serialization
Imports System.Text
Imports MultiLangDll
Imports NetConfig
Imports ElsaNix.BaseCommonClass
Imports ElsaNix.ResxSynTypeData
Imports ElsaNix.Qt.Config
Imports ElsaNix.Qt.Serialization2

''' <summary>
''' With DataContract, data-contract serialization includes only members tagged DataMember. Untagged
''' members such as GetLangDirPath, GetSngFilePath, GetProjectConfigFilePath and ThlangCount are
''' left out of the saved data and are worked out again from the stored members.
''' </summary>
<System.Serializable>
<System.Reflection.Obfuscation(ApplyToMembers:=True, StripAfterObfuscation:=False, Exclude:=True, Feature:="all")>
<System.Runtime.Serialization.DataContract()>
Public Class BaseConfig
    ''' <summary>
    ''' These three encoding names are public fields rather than properties, but as DataMembers they
    ''' are saved the same way. The constructor and the "1.0" upgrade both set all three to "UTF-8".
    ''' </summary>
    <DataMember> Public FileCodeScan_DocSaveEncode As String
    <DataMember> Public FileCodeScan_DocReadEncode As String
    <DataMember> Public WinFormFileCodeScan_FileContentEncode As String

    ''' <summary>
    ''' Starts as "1.0" in the constructor. ConfigFileVersionNoSynIni reads this value to pick an
    ''' upgrade block and then overwrites it with MVersion.
    ''' </summary>
    <DataMember> Public Property ConfigVersion As String
    <DataMember> Public Property ResxBuild_CustomRootSpace As String
    ''' <summary>
    ''' Members marked Obsolete keep their DataMember tag, so they are still written and read with
    ''' the rest of the settings. The constructor still assigns them defaults.
    ''' </summary>
    <DataMember> <Obsolete("已舍弃")> Public Property FileCodeScan_AddDll As Boolean
    <DataMember> <Obsolete("已舍弃")> Public Property FileCodeScan_WinLocal_NoHandlerNameProperty As Boolean
    <DataMember> Public Property CachSet_EnabledWidowsLocal As Boolean
    <DataMember> Public Property ProjectSyn_IsAddLangAttr As Boolean
    <DataMember> <Obsolete("已舍弃")> Public Property FileCodeScan_WinLocal_NoUseTypeFuallVerify As Boolean
    <DataMember> <Obsolete("已舍弃")> Public Property FileCodeScan_WinLocal_UseExistsResxFile As Boolean
    <DataMember> Public Property Count_DefaultShowNoThCount As Boolean
    <DataMember> Public Property BuildPath_IsTh As Boolean
    <DataMember> Public Property ResxSyn_ShowMoeryResxSynInfo As Boolean
    <DataMember> Public Property CachSet_EnabledLangBuild As Boolean
    <DataMember> <Obsolete("已舍弃")> Public Property FileCodeScan_WinLocal_ResxImgFilter As Boolean
    <DataMember> Public Property FastTh_NoCodeScanSyn As Boolean
    <DataMember> Public Property ProjectSyn_IsAddLandDll As Boolean
    <DataMember> Public Property ResxSynEnabledDefaultLangMatchCustomRegexStr As String
    <DataMember> Public Property FastTh_EnabledLangResxSyn As Boolean

    ''' <summary>
    ''' The getter and setter are not symmetric. Reading joins the folder of MConfigFilePath with
    ''' LangDirName, so "C:\p\cfg.json" and "Lang" give "C:\p\Lang". Writing stores the value as
    ''' LangDirName, so assign a folder name, not a full path; a path would be appended after
    ''' "C:\p\" on the next read.
    ''' </summary>
    Public Property GetLangDirPath As String
        Get
            ' With LangDirName empty, which is the constructor default, the result is the config
            ' file's folder followed by a trailing backslash.
            Return IO.Path.GetDirectoryName(MConfigFilePath) & "\" & LangDirName
        End Get
        Set(value As String)
            LangDirName = value
        End Set
    End Property

    <DataMember> Public Property FastTh_AutoUseProjectInSngFile As Boolean

    ''' <summary>
    ''' Created empty by the constructor and left empty until InitalResxSynTypeList fills it with
    ''' the default filters.
    ''' </summary>
    <DataMember> Public Property ResxSynTypeList As BindingList(Of ResxSynTypeData)
    <DataMember> Public Property FastTh_EnabledBuild As Boolean
    <DataMember> Public Property FileCodeScan_NameSpaceAddLastRow As Boolean

    ''' <summary>
    ''' 本地化语言
    ''' </summary>
    ''' <returns></returns>
    <DataMember> Public Property LangGenLang As String


    ''' <summary>
    ''' 本地化源码语言
    ''' </summary>
    ''' <returns></returns>
    <DataMember> Public Property LangSourcesLang As String

    ''' <summary>
    ''' 本地化语言代码版本
    ''' </summary>
    ''' <returns></returns>
    <DataMember> Public Property LangGenVersion As String
    ''' <summary>
    ''' Holds the raw stored path. Callers normally read it through GetSngFilePath, which passes it
    ''' through BaseCommon.GetFilePath first.
    ''' </summary>
    <DataMember> Public Property SngFilePath_ As String
    <DataMember> <Obsolete("已舍弃")> Public Property FileCodeScan_WinLocal_ParentWindowHandler As Boolean
    <DataMember> <Obsolete("已舍弃")> Public Property FileCodeScan_WinLocal_EnCGoNaAdd As Boolean
    <DataMember> Public Property ProjectSyn_IsAddLangMu As Boolean
    ''' <summary>
    ''' Like the other BindingList members, this list is created empty in the constructor, so a new
    ''' instance never starts with it set to Nothing.
    ''' </summary>
    <DataMember> Public Property ThResxAssList As BindingList(Of BaseAssData.ThResxAssItem)
    <DataMember> <Obsolete("已舍弃")> Public Property Find_EnabledRegisIsFullMatchShow As Boolean
    <DataMember> Public Property CachSet_EnabledDllFileSyn As Boolean
    <DataMember> Public Property FastTh_IsSynLangFileToProject As Boolean
    <DataMember> Public Property FileCodeScan_IsShowScanHandlerResultInfo As Boolean
    <DataMember> Public Property ResxBuild_EnabledCustomRootSpace As Boolean
    ''' <summary>
    ''' Builds its result by appending nine StringDecoder fragments in a fixed order. The value
    ''' depends only on those calls, not on any member of this instance, and it is not stored
    ''' anywhere.
    ''' </summary>
    Public Function GetEnCGoDefautl() As String
        Dim Defautl = String.Empty
        Defautl &= StringDecoder._1801()
        Defautl &= StringDecoder._1802()
        Defautl &= StringDecoder._1803()
        Defautl &= StringDecoder._1804()
        Defautl &= StringDecoder.DecodedText149()
        Defautl &= StringDecoder._1806()
        Defautl &= StringDecoder._1807()
        Defautl &= StringDecoder._1808()
        Defautl &= StringDecoder._1809()
        Return Defautl
    End Function

    <DataMember> Public Property Count_AllNewTh As Boolean
    <DataMember> Public Property ResxEditCompleteAutoTh As Boolean
    <DataMember> Public Property FileRe_AllColl As Boolean
    <DataMember> <Obsolete("已舍弃")> Public Property FileCodeScan_IsShowScanResultInfo_Dialog As Boolean

    ''' <summary>
    ''' Reset to empty together with DefaultNamespaceIsCustom and DefaultNamespace_Custom by the
    ''' constructor and by the "1.0" and "2.4.6" upgrades.
    ''' </summary>
    <DataMember> Public Property DefaultNamespace As String
    ''' <summary>
    ''' Line-break style for scanned code. It defaults to CrLf; see the NewRowStr enum at the end of
    ''' the class.
    ''' </summary>
    <DataMember> Public Property FileCodeScan_NewRowStr As NewRowStr
    <DataMember> <Obsolete("已舍弃")> Public Property FileCodeScan_WinLocal_ResxSaveControlType As Boolean
    <DataMember> Public Property AllThOrNewAddThBuild As Boolean


    <DataMember> <Obsolete("已舍弃")> Public Property FileCodeScan_WinLocal_RegiexIg As Boolean

    <DataMember> Public Property FileRe_ShowLateGroup As Boolean
    <DataMember> Public Property FastTh_EndCloseWindows As Boolean


    <DataMember> Public Property DefaultNamespaceIsCustom As Boolean
    <DataMember> Public Property Count_Eidt As Boolean
    <DataMember> Public Property FileCodeScan_EnabledBaseContentAss As Boolean
    <DataMember> <Obsolete("已舍弃")> Public Property FileCodeScan_IsShowScanResultInfo As Boolean

    <DataMember> Public Property ContentAssList As BindingList(Of BaseAssData.ContentAssItem)
    ''' <summary>
    ''' Like its neighbours, this is a DataMember, so a data-contract serializer writes it to the
    ''' saved file.
    ''' </summary>
    <DataMember> Public Property AssemblyName_Custom As String
    ''' <summary>
    ''' Defaults to empty and is reset to empty alongside AssemblyNameIsCustom in the constructor
    ''' and the older upgrade blocks.
    ''' </summary>
    <DataMember> Public Property DefaultNamespace_Custom As String
    <DataMember> Public Property Bak_UserApplicationDataBak As Boolean
    <DataMember> Public Property ResxBuilAssMulangResxFile As Boolean
    <DataMember> <Obsolete("已舍弃")> Public Property FileCodeScan_WinLocal_EnDefault As String
    <DataMember> Public Property ProjectSyn_IsAddAppNamespace As Boolean
    <DataMember> Public Property ScanCustom_WpfResourcesName As String
    <DataMember> Public Property ResxSynEnabledDefaultLangMatch As Boolean

    ''' <summary>
    ''' 扫描后配置对应的Project文件路径，不分工程类型是vb还是cs
    ''' </summary>
    ''' <returns></returns>
    <DataMember> Public Property TragetProjectFilePath_ As String
    <DataMember> Public Property BuildResxAssList As BindingList(Of BaseAssData.BuildResxAssItem)
    ''' <summary>
    ''' Replaces whatever the list holds with fourteen defaults. Twelve match by property-name
    ''' pattern, such as "*.Text", and two match by full control type name. Only the Content,
    ''' HeaderText and Button entries pass True as the last argument. Clear runs first, so a second
    ''' call yields the same fourteen entries instead of duplicates. The list must already exist;
    ''' the constructor guarantees this.
    ''' </summary>
    Public Sub InitalResxSynTypeList()
        ResxSynTypeList.Clear()
        ResxSynTypeList.Add(New ResxSynTypeData(True, ResxSynTypeDataMode.AllSyn, "*.Text", ResxSynTypeFilterMode.PropertyName, False))
        ResxSynTypeList.Add(New ResxSynTypeData(True, ResxSynTypeDataMode.AllSyn, "*.ToolTip", ResxSynTypeFilterMode.PropertyName, False))
        ResxSynTypeList.Add(New ResxSynTypeData(True, ResxSynTypeDataMode.AllSyn, "*.NullText", ResxSynTypeFilterMode.PropertyName, False))
        ResxSynTypeList.Add(New ResxSynTypeData(True, ResxSynTypeDataMode.AllSyn, "*.Title", ResxSynTypeFilterMode.PropertyName, False))
        ResxSynTypeList.Add(New ResxSynTypeData(True, ResxSynTypeDataMode.AllSyn, "*.Note", ResxSynTypeFilterMode.PropertyName, False))
        ResxSynTypeList.Add(New ResxSynTypeData(True, ResxSynTypeDataMode.AllSyn, "*.Message", ResxSynTypeFilterMode.PropertyName, False))
        ResxSynTypeList.Add(New ResxSynTypeData(True, ResxSynTypeDataMode.AllSyn, "*.Caption", ResxSynTypeFilterMode.PropertyName, False))
        ResxSynTypeList.Add(New ResxSynTypeData(True, ResxSynTypeDataMode.AllSyn, "*.Header", ResxSynTypeFilterMode.PropertyName, False))
        ResxSynTypeList.Add(New ResxSynTypeData(True, ResxSynTypeDataMode.AllSyn, "*.TabCaption", ResxSynTypeFilterMode.PropertyName, False))
        ResxSynTypeList.Add(New ResxSynTypeData(True, ResxSynTypeDataMode.AllSyn, "*.GroupText", ResxSynTypeFilterMode.PropertyName, False))
        ResxSynTypeList.Add(New ResxSynTypeData(True, ResxSynTypeDataMode.AllSyn, "*.Content", ResxSynTypeFilterMode.PropertyName, True))
        ResxSynTypeList.Add(New ResxSynTypeData(True, ResxSynTypeDataMode.AllSyn, "*.HeaderText", ResxSynTypeFilterMode.PropertyName, True))
        ResxSynTypeList.Add(New ResxSynTypeData(True, ResxSynTypeDataMode.AllSyn, "System.Windows.Forms.ToolStripMenuItem", ResxSynTypeFilterMode.ContrlFullName, False))
        ResxSynTypeList.Add(New ResxSynTypeData(True, ResxSynTypeDataMode.AllSyn, "System.Windows.Forms.Button", ResxSynTypeFilterMode.ContrlFullName, True))
    End Sub

    <DataMember> Public Property ProjectSyn_IsEanbleWpfMuContentGet As Boolean
    ''' <summary>
    ''' Translation counter stored as Long. The constructor and the "1.0" upgrade both set it to 0,
    ''' alongside Count_NoAllCount.
    ''' </summary>
    <DataMember> Public Property Count_ThCount As Long
    <DataMember> Public Property ProjectSyn_IsAutoEnabledFormLoaclizable As Boolean
    <DataMember> Public Property SngPfxPassword As String
    <DataMember> Public Property FastTh_DefaultNetAddThMode As Boolean
    <DataMember> Public Property Count_NoAllCount As Long
    <DataMember> <Obsolete("已舍弃")> Public Property FileCodeScan_WinLocal_NoWinClassVerify As Boolean
    <DataMember> <Obsolete("已舍弃")> Public Property FileCodeScan_AddGlNameSpan As Boolean

    ''' <summary>
    ''' Not stored. The getter resolves TragetProjectFilePath_ through BaseCommon.GetFilePath, while
    ''' the setter stores the value exactly as given.
    ''' </summary>
    Public Property GetProjectConfigFilePath As String
        Get
            Return BaseCommon.GetFilePath(TragetProjectFilePath_)
        End Get
        Set(value As String)
            TragetProjectFilePath_ = value
        End Set
    End Property

    <DataMember> Public Property FastTh_LangResxBuild As Boolean

    ''' <summary>
    ''' Upgrades the shared MConfig instance, not Me, so it changes and saves MConfig whichever
    ''' object it is called on. Select Case does not fall through. A "1.0" file gets the widest
    ''' reset: encodings, cache switches, counters, names, paths and project-sync settings. "2.4.6"
    ''' gets the names, paths and project-sync group. "2.4.8" and "3.0.0" reset only the backup,
    ''' regex, project-sync and WPF resource name settings. Any other stored version matches no case
    ''' and is only restamped and saved.
    ''' </summary>
    Public Sub ConfigFileVersionNoSynIni()
        ' A file with no stored version is treated as the oldest one, so it gets the full "1.0"
        ' reset.
        If IsNothing(MConfig.ConfigVersion) Then MConfig.ConfigVersion = "1.0"
        Select Case MConfig.ConfigVersion
            Case "1.0"
                MConfig.CachSet_EnabledLangBuild = True
                MConfig.CachSet_EnabledResxSyn = True
                MConfig.CachSet_EnabledDllFileSyn = True
                MConfig.CachSet_EnabledWidowsLocal = True
                MConfig.CachSet_EnabledCodeSyn = True
                MConfig.WinFormFileCodeScan_FileContentEncode = "UTF-8"
                MConfig.FileCodeScan_DocReadEncode = "UTF-8"
                MConfig.FileCodeScan_DocSaveEncode = "UTF-8"
                ' A "1.0" file loses its stored counts here; both counters return to 0.
                MConfig.Count_NoAllCount = 0
                MConfig.Count_ThCount = 0
                MConfig.Resx_IsNoMuInfo = False
                MConfig.CachSet_EnabledResxCount = True
                MConfig.Count_ResxSyn = True
                MConfig.Count_PrThSyn = True
                MConfig.Count_AllNewTh = True
                MConfig.Count_Eidt = True

                MConfig.Count_DefaultShowNoThCount = True
                MConfig.DefaultNamespaceIsCustom = False
                ' VB默认“”
                MConfig.DefaultNamespace = String.Empty
                MConfig.DefaultNamespace_Custom = String.Empty
                MConfig.AssemblyNameIsCustom = False
                ' VB默认“”
                MConfig.AssemblyName = String.Empty
                MConfig.AssemblyName_Custom = String.Empty
                MConfig.BuildPath_IsCustom = False
                MConfig.BuildPath_SavePath = String.Empty
                MConfig.BuildPath_IsTh = True
                MConfig.FileCodeScan_IsShowScanHandlerResultInfo = True
                MConfig.FileCodeScan_IsShowScanHandlerResultInfo_Dialog = True
                MConfig.Bak_UserApplicationDataBak = True
                MConfig.Find_EnabledCustomRegex = False
                ' The upgrades take the default regex from BaseCommon.GetDefaultLangRegexStr, not
                ' the literal that the constructor uses.
                MConfig.Project_ContentRegex = BaseCommon.GetDefaultLangRegexStr
                MConfig.ProjectSyn_IsAddLandDll = False
                MConfig.ProjectSyn_IsAutoEnabledFormLoaclizable = False
                MConfig.ProjectSyn_IsAddAppNamespace = False
                MConfig.ProjectSyn_IsAddLangAttr = False
                MConfig.ProjectSyn_IsAddLangMu = False
                MConfig.ProjectSyn_IsEanbleWpfMuAdd = False
                MConfig.ProjectSyn_IsEanbleWpfMuContentGet = False
                MConfig.ScanCustom_WpfResourcesName = "Properties.Resources"
            ' Same statements as the "1.0" block from the namespace settings onward. It skips the
            ' encodings, cache switches and counters, so those keep their saved values.
            Case "2.4.6"

                ' VB默认“”
                MConfig.DefaultNamespaceIsCustom = False
                MConfig.DefaultNamespace = String.Empty
                MConfig.DefaultNamespace_Custom = String.Empty
                MConfig.AssemblyNameIsCustom = False
                MConfig.AssemblyName = String.Empty
                MConfig.AssemblyName_Custom = String.Empty
                MConfig.BuildPath_IsCustom = False
                MConfig.BuildPath_SavePath = String.Empty
                MConfig.BuildPath_IsTh = True
                MConfig.FileCodeScan_IsShowScanHandlerResultInfo = True
                MConfig.FileCodeScan_IsShowScanHandlerResultInfo_Dialog = True
                MConfig.Bak_UserApplicationDataBak = True
                MConfig.Find_EnabledCustomRegex = False
                MConfig.Project_ContentRegex = BaseCommon.GetDefaultLangRegexStr
                MConfig.ProjectSyn_IsAddLandDll = False
                MConfig.ProjectSyn_IsAutoEnabledFormLoaclizable = False
                MConfig.ProjectSyn_IsAddAppNamespace = False
                MConfig.ProjectSyn_IsAddLangAttr = False
                MConfig.ProjectSyn_IsAddLangMu = False
                MConfig.ProjectSyn_IsEanbleWpfMuAdd = False
                MConfig.ProjectSyn_IsEanbleWpfMuContentGet = False
                MConfig.ScanCustom_WpfResourcesName = "Properties.Resources"
            ' "2.4.8" and "3.0.0" run identical bodies. For example, a "2.4.8" file keeps its
            ' namespace, assembly and counter values but has ProjectSyn_IsAddLandDll set to False
            ' and Project_ContentRegex replaced.
            Case "2.4.8"
                MConfig.Bak_UserApplicationDataBak = True
                MConfig.Find_EnabledCustomRegex = False
                MConfig.Project_ContentRegex = BaseCommon.GetDefaultLangRegexStr
                MConfig.ProjectSyn_IsAddLandDll = False
                MConfig.ProjectSyn_IsAutoEnabledFormLoaclizable = False
                MConfig.ProjectSyn_IsAddAppNamespace = False
                MConfig.ProjectSyn_IsAddLangAttr = False
                MConfig.ProjectSyn_IsAddLangMu = False
                MConfig.ProjectSyn_IsEanbleWpfMuAdd = False
                MConfig.ProjectSyn_IsEanbleWpfMuContentGet = False
                MConfig.ScanCustom_WpfResourcesName = "Properties.Resources"
            Case "3.0.0"
                MConfig.Bak_UserApplicationDataBak = True
                MConfig.Find_EnabledCustomRegex = False
                MConfig.Project_ContentRegex = BaseCommon.GetDefaultLangRegexStr
                MConfig.ProjectSyn_IsAddLandDll = False
                MConfig.ProjectSyn_IsAutoEnabledFormLoaclizable = False
                MConfig.ProjectSyn_IsAddAppNamespace = False
                MConfig.ProjectSyn_IsAddLangAttr = False
                MConfig.ProjectSyn_IsAddLangMu = False
                MConfig.ProjectSyn_IsEanbleWpfMuAdd = False
                MConfig.ProjectSyn_IsEanbleWpfMuContentGet = False
                MConfig.ScanCustom_WpfResourcesName = "Properties.Resources"
        End Select
        ' The version is stamped before saving so the written file records MVersion. The next call
        ' then matches no block, unless MVersion is itself one of the listed versions. Saving also
        ' makes a backup when SaveConfig's switches allow it.
        MConfig.ConfigVersion = MVersion
        MConfig.SaveConfig()
    End Sub

    <DataMember> Public Property AssemblyNameIsCustom As Boolean

    ''' <summary>
    ''' Returns exactly what the GetProjectConfigFilePath getter returns.
    ''' </summary>
    Public Function GetNewTragetProjectFilePath() As String
        Dim value = GetProjectConfigFilePath
        Return value
    End Function

    ''' <summary>
    ''' 获取或设置用于Scan或ReScan时的资源或扩展资源名称（在各种工程中，资源名称可能不同）
    ''' </summary>
    ''' <returns></returns>

    <DataMember> Public Property ScanCustom_ResourcesName As String

    ''' <summary>
    ''' Sets first-run defaults: a WinForms VB project, source language "zh", generated language
    ''' "en", UTF-8 encodings, CrLf line breaks, empty names and paths, and counters at zero. All
    ''' eight BindingList members are created empty here, so code using a new instance can add to
    ''' them directly. ResxSynTypeList stays empty until InitalResxSynTypeList is called.
    ''' </summary>
    Public Sub New()
        ' 配置文件版本
        Bak_UserApplicationDataBak = True
        ConfigVersion = "1.0"
        ProjectType = ProjectTypeEnum.WinForms
        ProjectLang = ProjectLangEnum.VB
        ProjectSyn_IsEanbleWpfMuAdd = False
        ProjectSyn_IsEanbleWpfMuContentGet = False
        Find_EnabledCustomRegex = False
        ' Matches one or more consecutive characters in the range U+4E00 to U+9FA5. The upgrade
        ' blocks replace this literal with BaseCommon.GetDefaultLangRegexStr.
        Project_ContentRegex = "[\u4e00-\u9fa5]+"
        ProjectSyn_IsSetShowLoang = True
        ' A culture name, paired with ProjectSyn_IsSetShowLoang, which is set to True just above.
        ProjectSyn_IsSetShowLoangValue = "zh-CN"
        ProjectSyn_IsAddLandDll = True
        ProjectSyn_IsAutoEnabledFormLoaclizable = True
        ProjectSyn_IsAddAppNamespace = True
        ProjectSyn_IsAddLangAttr = False
        ProjectSyn_IsAddLangMu = True
        ' 默认命名空间
        DefaultNamespaceIsCustom = False
        ' VB默认“”
        DefaultNamespace = String.Empty
        DefaultNamespace_Custom = String.Empty
        AssemblyNameIsCustom = False
        ' VB默认“”
        AssemblyName = String.Empty
        AssemblyName_Custom = String.Empty
        BuildPath_IsCustom = False
        BuildPath_SavePath = String.Empty
        BuildPath_IsTh = True
        TragetProjectFilePath_ = String.Empty
        ' Empty, so GetLangDirPath, and through it SetBak's Bak folder, starts out as the config
        ' file's own folder.
        LangDirName = String.Empty
        LangSourcesLang = "zh"
        LangGenVersion = "1.0"
        LangGenLang = "en"
        FileCodeScan_EnabledBaseContentAss = True
        FileCodeScan_CellectionShow = True
        FileCodeScan_NameSpaceAddLastRow = True
        FileCodeScan_NewRowStr = NewRowStr.CrLf
        FileCodeScan_DocReadEncode = "UTF-8"
        FileCodeScan_DocSaveEncode = "UTF-8"
        WinFormFileCodeScan_FileContentEncode = "UTF-8"
        FileCodeScan_IsShowScanHandlerResultInfo = True
        FileCodeScan_IsShowScanHandlerResultInfo_Dialog = True
        CachSet_EnabledLangBuild = True
        CachSet_EnabledResxSyn = True
        CachSet_EnabledDllFileSyn = True
        CachSet_EnabledWidowsLocal = True
        CachSet_EnabledCodeSyn = True
        CachSet_EnabledResxCount = True
        SngIsEnablde = True
        SngPfxPassword = String.Empty
        SngFilePath_ = String.Empty
        LogSaveType = NetConfig.ShowLogType.Normal
        AllThOrNewAddThBuild = False
        ResxBuilAssMulangResxFile = False
        ResxBuilDeleteHisFile = False

        ResxThAssMulangResxFile = True
        ResxEditCompleteAutoTh = True
        ResxSynSaveOldElment = False
        ResxBuild_EnabledCustomRootSpace = False
        ResxBuild_CustomRootSpace = String.Empty
        ResoucesSynType = ResoucesSynMode_.FileName
        ResxSynEnabledDefaultLangMatch = True
        ResxSynEnabledDefaultLangMatchCustomRegex = False
        ResxSynEnabledDefaultLangMatchCustomRegexStr = String.Empty
        ' WinForms resource class name used by default. Its WPF counterpart is set on the next
        ' line, and the upgrade blocks also restore it.
        ScanCustom_ResourcesName = "My.Resources.Resources"
        ScanCustom_WpfResourcesName = "Properties.Resources"
        ThlangCount_ = 0
        FastTh_EnabledBuild = False
        FastTh_IsSynLangFileToProject = True
        FastTh_ResxSynMode = 2
        FastTh_GetProjectInfoShowAll = False
        FastTh_DefaultNetAddThMode = True
        FastTh_AutoUseProjectInSngFile = True
        FastTh_IsProjDelteMuLangResxFile = False
        FastTh_EnabledTh = True
        FastTh_NoCodeScanSyn = False
        FastTh_EnabledLangResxSyn = True
        FastTh_LangResxBuild = True
        FastTh_EndCloseWindows = False
        ResxSyn_ShowMoeryResxSynInfo = False
        FileRe_AllColl = True
        FileRe_ShowLateGroup = True
        ResxEdit_ResxEditAutoBak = True
        ' Records the local time at which this object was constructed.
        CreateDate = Now
        ResxAssList = New BindingList(Of BaseAssData.ResxAssItem)
        ContentAssList = New BindingList(Of BaseAssData.ContentAssItem)
        FileScanAssList = New BindingList(Of FileScanAssItem)
        ThLangAssList = New BindingList(Of BaseAssData.ThLangAssItem)
        ThResxAssList = New BindingList(Of BaseAssData.ThResxAssItem)
        BuildLangAssList = New BindingList(Of BaseAssData.BuildLangAssItem)
        BuildResxAssList = New BindingList(Of BaseAssData.BuildResxAssItem)
        ResxSynTypeList = New BindingList(Of ResxSynTypeData)
        Count_ResxSyn = True
        Count_PrThSyn = True
        Count_AllNewTh = True
        Count_Eidt = True
        Count_NoAllCount = 0
        Count_ThCount = 0
        Count_DefaultShowNoThCount = True
        Resx_IsNoMuInfo = False
        FileCodeScan_AssemblyResolve = False
        FileCodeScan_IsEnabledWindowsLocation = True
        FileCodeScan_EnabledRegexScan = False
        Find_EnabledRegisIsFullMatchShow = False
        FileCodeScan_AddDll = True
        FileCodeScan_AddGlNameSpan = False
        FileCodeScan_IsShowScanResultInfo_Dialog = True
        FileCodeScan_IsShowScanResultInfo = True
        FileCodeScan_AutoAddNameSpace = True
        FileCodeScan_WinLocal_OnlyResxUpdate = False
        FileCodeScan_WinLocal_NoWinClassVerify = True
        FileCodeScan_WinLocal_ParentWindowHandler = True
        FileCodeScan_WinLocal_NoUseTypeFuallVerify = True
        FileCodeScan_WinLocal_VerifyDebugAttr = False
        FileCodeScan_WinLocal_EnCGoNaAdd = False
        FileCodeScan_WinLocal_EnImplicitUsings = True
        FileCodeScan_WinLocal_EnDefault = String.Empty
        CodeScanUpdate_SynWindowType = True
        FileCodeScan_WinLocal_RegiexIg = True
        FileCodeScan_WinLocal_NoRegex = False
        FileCodeScan_AssemblyAttr = False
        Find_CustomRegexStr = String.Empty
        FileCodeScan_WinLocal_NoHandlerNameProperty = True
        FileCodeScan_WinLocal_UseExistsResxFile = True
        FileCodeScan_WinLocal_ResxImgFilter = False
        FileCodeScan_WinLocal_ResxFileReFilter = False
        FileCodeScan_WinLocal_ResxSaveControlType = True
    End Sub
    <DataMember> Public Property FastTh_IsProjDelteMuLangResxFile As Boolean

    <DataMember> Public Property ResxAssList As BindingList(Of BaseAssData.ResxAssItem)

    <DataMember> Public Property ThlangCount_ As ULong

    <DataMember> Public Property Find_EnabledCustomRegex As Boolean

    <DataMember> Public Property FileScanAssList As BindingList(Of FileScanAssItem)
    <DataMember> Public Property ResxBuilDeleteHisFile As Boolean

    ''' <summary>
    ''' 代码扫描按正则规则
    ''' </summary>
    ''' <returns></returns>
    <DataMember> <Obsolete("已舍弃")> Public Property FileCodeScan_EnabledRegexScan As Boolean
    <DataMember> <Obsolete("已舍弃")> Public Property FileCodeScan_WinLocal_OnlyResxUpdate As Boolean
    <DataMember> Public Property FastTh_GetProjectInfoShowAll As Boolean

    Private _Count_ResxSyn As Boolean

    ''' <summary>
    ''' Backed by an explicit field but behaves like the neighbouring auto-properties. The
    ''' DataMember tag on the property means it is stored under the property name.
    ''' </summary>
    <DataMember> Public Property Count_ResxSyn As Boolean
        Get
            Return _Count_ResxSyn
        End Get
        Set
            _Count_ResxSyn = Value
        End Set
    End Property
    <DataMember> Public Property ResxSynSaveOldElment As Boolean

    <DataMember> <Obsolete("已舍弃")> Public Property FileCodeScan_AutoAddNameSpace As Boolean
    <DataMember> <Obsolete("已舍弃")> Public Property FileCodeScan_WinLocal_VerifyDebugAttr As Boolean
    <DataMember> Public Property ResxEdit_ResxEditAutoBak As Boolean

    ''' <summary>
    ''' 生成语言资源项集合
    ''' </summary>
    ''' <returns></returns>
    <DataMember> Public Property ThLangAssList As BindingList(Of BaseAssData.ThLangAssItem)
    <DataMember> <Obsolete("已舍弃")> Public Property CodeScanUpdate_SynWindowType As Boolean
    <DataMember> Public Property BuildPath_SavePath As String

    ''' <summary>
    ''' 获取sng程序集文件完全路径
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property GetSngFilePath As String
        Get
            Return BaseCommon.GetFilePath(SngFilePath_)
        End Get
        Set(value As String)
            SngFilePath_ = value
        End Set
    End Property

    <DataMember> Public Property ProjectSyn_IsEanbleWpfMuAdd As Boolean
    <DataMember> Public Property Project_ContentRegex As String

    ''' <summary>
    ''' 备份配置文件
    ''' </summary>
    Private Sub SetBak()
        Try
            MShowInfo.Show(InfoType.Info, "BaseConfig.Bak:备份配置文件……".Mu)
            ' 存储的路径
            Dim BakDir = GetLangDirPath & "\Bak"
            If Not IO.Directory.Exists(BakDir) Then IO.Directory.CreateDirectory(BakDir)
            ' 源配置文件路径
            Dim SourcesFilePath = MConfigFilePath
            ' 存储的路径
            Dim GoalFilePath = BakDir & "\" & IO.Path.GetFileNameWithoutExtension(SourcesFilePath) & Now.ToString("yyyyMMddHHmm") & ".bak"
            ' 备份文件
            IO.File.Copy(SourcesFilePath, GoalFilePath, True)

            '  备份翻译后的语言文件
            Dim ThLangInfoFilePath = GetLangDirPath & "\" & "ThLangInfo.json"
            ' 复制备份语言信息
            IO.File.Copy(ThLangInfoFilePath, BakDir & "\" & IO.Path.GetFileNameWithoutExtension(ThLangInfoFilePath) & Now.ToString("yyyyMMddHHmm") & ".bak", True)


            Dim Filters = IO.Directory.GetFiles(BakDir, "*.bak")
            ' Sorted by the yyyyMMddHHmm stamp that ends each name, so the oldest backups of
            ' either kind are removed first.
            Array.Sort(Filters, Function(a, b) String.CompareOrdinal(Right(IO.Path.GetFileNameWithoutExtension(a), 12), Right(IO.Path.GetFileNameWithoutExtension(b), 12)))
            ' Deletes all but the newest twenty backups. With 25 files the loop runs i = 0 to 4
            ' and removes five; with twenty or fewer it does not run at all. Config and language
            ' backups share this folder, so together they count toward the limit.
            For i = 0 To Filters.Length - 21
                IO.File.Delete(Filters(i))
            Next
            MShowInfo.Show(InfoType.Info, "BaseConfig.Bak:备份配置文件完成".Mu)
        Catch ex As Exception
            MShowInfo.Show(InfoType.Err, "BaseConfig.Bak:备份配置文件错误：".Mu & ex.Message)
            Mlog.WriteLog("BaseConfig.Bak:备份配置文件错误", ex, Qt.Config.TextLog.ShowLogType.Normal)
        End Try
    End Sub

    ''' <summary>
    ''' Serializes Me and writes it over MConfigFilePath as UTF-8. Failures are logged and shown
    ''' rather than thrown, so callers do not learn whether the save succeeded.
    ''' </summary>
    Public Sub SaveConfig()
        Try
            ' The backup runs only when both MSystemConfig switches are on, and before the write,
            ' so the Bak copy holds the previous file contents. SetBak catches its own errors, so
            ' a failed backup never stops the save. And evaluates both operands.
            If MSystemConfig.Lang_FileUpdateIsBak And MSystemConfig.Bak_LangProjConfigBak Then SetBak()

            MShowInfo.Show(InfoType.Info, "BaseConfig.Save:开始存储Config文件……".Mu)
            Dim ConfigJsonStr = Serialization.DataSerialization(Me)
            IO.File.WriteAllText(MConfigFilePath, ConfigJsonStr, System.Text.Encoding.UTF8)
            MShowInfo.Show(InfoType.Info, "BaseConfig.Save:存储Config文件完成".Mu)
        Catch ex As Exception
            Mlog.WriteLog("BaseConfig.Save:存储Config文件错误", ex, Qt.Config.TextLog.ShowLogType.Normal)
            MShowInfo.Show(InfoType.Info, "BaseConfig.Save:存储Config文件发生错误：".Mu & ex.Message)
        End Try
    End Sub
    <DataMember> <Obsolete("已舍弃")> Public Property Find_CustomRegexStr As String
    <DataMember> Public Property CachSet_EnabledResxSyn As Boolean

    ''' <summary>
    ''' Not stored. It reads and writes ThlangCount_, which carries the DataMember tag and defaults
    ''' to 0 in the constructor.
    ''' </summary>
    Public Property ThlangCount As ULong
        Get
            If IsNothing(ThlangCount_) Then Return 0
            Return ThlangCount_
        End Get
        Set(value As ULong)
            ThlangCount_ = value
        End Set
    End Property

    <DataMember> Public Property FastTh_EnabledTh As Boolean

    <DataMember> Public Property ResoucesSynType As ResoucesSynMode_


    <DataMember> <Obsolete("已舍弃")> Public Property FileCodeScan_AssemblyAttr As Boolean

    <DataMember> Public Property FastTh_ResxSynMode As Integer
    <DataMember> Public Property Count_PrThSyn As Boolean

    ''' <summary>
    ''' 扫描后展示在集合编辑器
    ''' </summary>
    ''' <returns></returns>
    <DataMember> Public Property FileCodeScan_CellectionShow As Boolean

    <DataMember> Public Property CachSet_EnabledResxCount As Boolean
    <DataMember> Public Property BuildPath_IsCustom As Boolean
    <DataMember> Public Property Resx_IsNoMuInfo As Boolean
    <DataMember> Public Property CachSet_EnabledCodeSyn As Boolean
    <DataMember> <Obsolete("已舍弃")> Public Property FileCodeScan_WinLocal_EnImplicitUsings As Boolean
    <DataMember> Public Property ProjectType As ProjectTypeEnum


    <DataMember> Public Property ProjectSyn_IsSetShowLoang As Boolean

    <DataMember> Public Property CreateDate As DateTime

    <DataMember> Public Property ProjectLang As ProjectLangEnum
    <DataMember> Public Property SngIsEnablde As Boolean

    <DataMember> <Obsolete("已舍弃")> Public Property FileCodeScan_WinLocal_NoRegex As Boolean


    <DataMember> Public Property ProjectSyn_IsSetShowLoangValue As String

    <DataMember> <Obsolete("已舍弃")> Public Property FileCodeScan_IsEnabledWindowsLocation As Boolean


    <DataMember> Public Property ResxSynEnabledDefaultLangMatchCustomRegex As Boolean

    <DataMember> Public Property LogSaveType As NetConfig.ShowLogType

    <DataMember> Public Property ResxThAssMulangResxFile As Boolean
    <DataMember> Public Property BuildLangAssList As BindingList(Of BaseAssData.BuildLangAssItem)
    <DataMember> Public Property FileCodeScan_IsShowScanHandlerResultInfo_Dialog As Boolean
    <DataMember> Public Property AssemblyName As String
    <DataMember> <Obsolete("已舍弃")> Public Property FileCodeScan_AssemblyResolve As Boolean
    <DataMember> <Obsolete("已舍弃")> Public Property FileCodeScan_WinLocal_ResxFileReFilter As Boolean
    ''' <summary>
    ''' Folder name relative to the config file's folder. GetLangDirPath combines the two to get the
    ''' language directory used for backups and ThLangInfo.json.
    ''' </summary>
    <DataMember> Public Property LangDirName As String

    ''' <summary>
    ''' Line-break styles for FileCodeScan_NewRowStr, with explicit values 0 to 2. The constructor
    ''' selects CrLf.
    ''' </summary>
    <System.Serializable>
    Public Enum NewRowStr
        Cr = 0
        Lf = 1
        CrLf = 2
    End Enum

    ''' <summary>
    ''' Source language of the target project. The constructor selects VB.
    ''' </summary>
    <System.Serializable>
    Public Enum ProjectLangEnum
        VB = 0
        Charp = 1
    End Enum

    ''' <summary>
    ''' Kind of target project, with explicit values 0 to 5. The constructor selects WinForms.
    ''' </summary>
    <System.Serializable>
    Public Enum ProjectTypeEnum
        WinForms = 0
        ASPNET = 1
        NetLib = 2
        WpfForm = 3
        AspNetWebMvc = 4
        Console = 5
    End Enum
End Class
