/*
 * Declares serializable settings types. WorkConfigItem is a flat set of public fields, each given
 * a default at construction; its enum-typed fields take their values from the enums declared
 * below, and FileCodeScan_AssList holds FileScanAssItem entries. FileScanAssItem wraps five
 * settings in properties over hidden backing fields and sets defaults for them in both
 * constructors. SupportedNetTargetFramework is a closed set of twelve framework version strings.
 * ILocationWindCach and ICodeSynCach declare the same four cache operations under two separate
 * interface types. No member here reads or writes files; these types only carry values.
 */
using System;

namespace NetConfig
{
    /// <summary>
    /// Every field is public and initialised inline, so a new instance already holds a full default
    /// configuration. Every string field starts non-null, and FileCodeScan_AssList is the only
    /// field left null.
    /// </summary>
    [Serializable]
    public class WorkConfigItem
    {
        /// <summary>
        /// None is value 0, so this initialiser and default(WorkConfigMode) agree.
        /// </summary>
        public WorkConfigMode Mode = WorkConfigMode.None;

        public string BaseProjectFilePath = "";
        public ProjectTypeEnum ProjectType = ProjectTypeEnum.WinForms;
        /// <summary>
        /// VB is value 0 of ProjectLangEnum, matching the enum's zero value; Charp is the only
        /// other member.
        /// </summary>
        public ProjectLangEnum ProjectLang = ProjectLangEnum.VB;
        public string ProjectTargetFrameworkVersion = "";
        /// <summary>
        /// Resx_Dll is value 2, not the enum's zero value Resx, so default(ResoucesSynMode_)
        /// differs from the mode a new WorkConfigItem carries.
        /// </summary>
        public ResoucesSynMode_ ResoucesSynMode = ResoucesSynMode_.Resx_Dll;

        public string BaseProjectLangDllPath = "";

        public string BaseSaveResxFilePath = "";
        public string BaseCurrentMasterDefaultLang = "zh";
        public string BaseCurrentVersionLang = "1.0.0.0";

        public string StringLangToke = "F@";

        /// <summary>
        /// This resolves to NetConfig.LoggerVerbosity declared below, not to a type from a build
        /// library, so passing it to such a library needs an explicit mapping.
        /// </summary>
        public LoggerVerbosity ProjectBuildLogType = LoggerVerbosity.Normal;

        public bool IsEnabledFileBack = false;
        public string FileBackPath = "";

        public bool IsProjDelteMuLangResxFile = false;
        public bool IsAddLangGen_AssemblyResolve = false;

        public string FileCodeScan_RgexStr = "";
        public string FileCodeScan_RgexStr_WindLocal = "";
        public bool FileCodeScan_AddDll = false;
        public bool FileCodeScan_AddGlNameSpan = false;
        public bool FileCodeScan_AssemblyAttr = false;
        public bool FileCodeScan_EnabledRegexScan = false;

        public bool FileCodeScan_EnabledBaseContentAss = true;

        public NewRowStr FileCodeScan_NewRowStr = NewRowStr.CrLf;
        /// <summary>
        /// It is left null rather than set to an empty array, so code that iterates it must check
        /// for null first. Each FileScanAssItem entry carries its own IsEnabled flag.
        /// </summary>
        public FileScanAssItem[] FileCodeScan_AssList = null;

        /// <summary>
        /// From here through FileCodeScan_WinLocal_EnImplicitUsings every boolean defaults to true.
        /// The earlier scan flags default to false, except FileCodeScan_EnabledBaseContentAss.
        /// </summary>
        public bool FileCodeScan_IsEnabledWindowsLocation = true;
        public bool FileCodeScan_WinLocal_NoHandlerNameProperty = true;
        public bool FileCodeScan_WinLocal_NoWinClassVerify = true;
        public bool FileCodeScan_WinLocal_UseExistsResxFile = true;

        public bool FileCodeScan_WinLocal_RegiexIg = true;
        public bool FileCodeScan_WinLocal_ParentWindowHandler = true;

        public bool FileCodeScan_WinLocal_EnabledCachSet = true;
        public string FileCodeScan_WinLocal_EnabledCachSetFilePath = "";

        public bool FileCodeScan_CodeFile_EnabledCachSet = true;
        public string FileCodeScan_CodeFile_EnabledCachSetFilePath = "";
        public string FileCodeScan_CodeFile_EnabledCachSetResxFileFullPath = "";
        public string FileCodeScan_CodeFile_EnabledResxFileSortPath = "";
        public string FileCodeScan_CodeFile_EnabledResxFileMd5 = "";

        public bool FileCodeScan_WinLocal_VerifyDebugAttr = true;

        public bool FileCodeScan_WinLocal_NoRegex = true;
        public bool FileCodeScan_WinLocal_NoUseTypeFuallVerify = true;

        public bool FileCodeScan_WinLocal_ResxImgFilter = true;
        public bool FileCodeScan_WinLocal_ResxFileReFilter = true;

        public bool FileCodeScan_WinLocal_ResxSaveControlType = true;

        public bool FileCodeScan_WinLocal_OnlyResxUpdate = true;

        public bool FileCodeScan_IsShowScanResultInfo = true;

        public bool CodeScanUpdate_SynWindowType = true;

        public bool FileCodeScan_WinLocal_EnCGoNaAdd = true;
        public bool FileCodeScan_WinLocal_EnImplicitUsings = true;

        public string FileCodeScan_WinLocal_EnDefault = "";
        public bool IsWriteLog = true;
        public string LogSaveDir = "";
        /// <summary>
        /// Normal is value 1, not the enum's zero value Min.
        /// </summary>
        public ShowLogType LogSaveType = ShowLogType.Normal;
        public bool IsDebug = false;
        public bool ProjectIsNetCore = false;
        public string MuLangAppName = "";
        public string MuLangAppVersion = "";
        public string BaseProjectLangWpfDllPath = "";
        public string Project_ContentRegex = "";
        public string ScanCustom_WpfResourcesPath = "";
        public bool Bak_UserApplicationDataBak = false;
        /// <summary>
        /// All ProjectSyn_ flags start false.
        /// </summary>
        public bool ProjectSyn_IsAddLandDll = false;
        public bool ProjectSyn_IsAddAppNamespace = false;
        public bool ProjectSyn_IsAddLangAttr = false;
        public bool ProjectSyn_IsAddLangMu = false;
        public bool ProjectSyn_IsAutoEnabledFormLoaclizable = false;
        public bool ProjectSyn_IsEanbleWpfMuAdd = false;
        public bool ProjectSyn_IsEanbleWpfMuContentGet = false;
        public bool ProjectSyn_IsSetShowLoang = false;
        public string ProjectSyn_IsSetShowLoangValue = "";
    }

    /// <summary>
    /// Each setting is a property over a private field marked DebuggerBrowsable Never, so debugger
    /// windows show the properties without their duplicate backing fields.
    /// </summary>
    [Serializable]
    public class FileScanAssItem
    {
        [System.Diagnostics.DebuggerBrowsable(System.Diagnostics.DebuggerBrowsableState.Never)]
        private bool _IsEnabled;
        public bool IsEnabled { get => _IsEnabled; set => _IsEnabled = value; }

        [System.Diagnostics.DebuggerBrowsable(System.Diagnostics.DebuggerBrowsableState.Never)]
        private FileScanAssModeEnum _Mode;
        public FileScanAssModeEnum Mode { get => _Mode; set => _Mode = value; }

        [System.Diagnostics.DebuggerBrowsable(System.Diagnostics.DebuggerBrowsableState.Never)]
        private string _VValue;
        public string VValue { get => _VValue; set => _VValue = value; }

        [System.Diagnostics.DebuggerBrowsable(System.Diagnostics.DebuggerBrowsableState.Never)]
        private bool _IsRegex;
        public bool IsRegex { get => _IsRegex; set => _IsRegex = value; }

        [System.Diagnostics.DebuggerBrowsable(System.Diagnostics.DebuggerBrowsableState.Never)]
        private bool _IsRegexIg;
        public bool IsRegexIg { get => _IsRegexIg; set => _IsRegexIg = value; }

        /// <summary>
        /// The defaults are: enabled, matched by FileName, an empty VValue, and both regex flags
        /// off.
        /// </summary>
        public FileScanAssItem()
        {
            IsEnabled = true;
            Mode = FileScanAssModeEnum.FileName;
            VValue = "";
            IsRegex = false;
            IsRegexIg = false;
        }

        /// <summary>
        /// Applies the same defaults as the parameterless constructor, then overwrites Mode and
        /// VValue. For example, (Content, "abc") yields IsEnabled true, Mode Content, VValue "abc",
        /// and IsRegex and IsRegexIg false. A null VValue is stored as null.
        /// </summary>
        public FileScanAssItem(FileScanAssModeEnum Mode, string VValue)
        {
            IsEnabled = true;
            this.Mode = FileScanAssModeEnum.FileName;
            this.VValue = "";
            this.IsRegex = false;
            this.IsRegexIg = false;

            // The parameters shadow the properties, so the this. prefix is required; without it
            // each parameter would be assigned to itself and the defaults would remain.
            this.Mode = Mode;
            this.VValue = VValue;
        }
    }

    /// <summary>
    /// Members take implicit values 0 to 7 in declaration order, so inserting a member renumbers
    /// every member after it. FileName is 0, the same mode both constructors set.
    /// </summary>
    [Serializable]
    public enum FileScanAssModeEnum
    {
        FileName,
        Content,
        FilePath,
        RelativeFilePath,
        ImportAss,
        ExportAss,
        CopyAss,
        ResxDefaultOutName
    }

    /// <summary>
    /// Implicit values run from 0 to 4; Normal, the WorkConfigItem default, is 2.
    /// </summary>
    [Serializable]
    public enum LoggerVerbosity
    {
        Quiet,
        Minimal,
        Normal,
        Detailed,
        Diagnostic
    }

    /// <summary>
    /// Values are explicit; CrLf, the WorkConfigItem default, is 2 rather than the zero value Cr.
    /// </summary>
    [Serializable]
    public enum NewRowStr
    {
        Cr = 0,
        Lf = 1,
        CrLf = 2
    }

    /// <summary>
    /// Numbering starts at 1, so default(OpertaionInfo), which is 0, matches no named member.
    /// </summary>
    [Serializable]
    public enum OpertaionInfo
    {
        Title = 1,
        Common = 2,
        Warning = 3,
        Data = 4,
        FileBak = 5,
        Error_ = 6,
        Succeed = 7
    }

    [Serializable]
    public enum ProjectLangEnum
    {
        VB = 0,
        Charp = 1
    }

    /// <summary>
    /// WinForms is 0, both the enum's zero value and the WorkConfigItem default; the values run
    /// contiguously up to 8.
    /// </summary>
    [Serializable]
    public enum ProjectTypeEnum
    {
        WinForms = 0,
        ASPNET = 1,
        NetLib = 2,
        WpfForm = 3,
        AspNetWebMvc = 4,
        Console = 5,
        WCFApplication = 6,
        WinUI = 7,
        SetWinformGlobalization = 8
    }

    [Serializable]
    public enum ResoucesSynMode_
    {
        Resx = 0,
        Dll = 1,
        Resx_Dll = 2,
        VS2010 = 3,
        VS2017 = 4,
        RICH2017 = 5,
        Mode_SynOnlyUserCodeResx = 6,
        Mode_AllProject = 7,
        Mode_Custom = 8,
        Manual_Custom = 9,
        Auto_Default = 10,
        Auto_ResxChange = 11,
        FileName = 12
    }

    /// <summary>
    /// Values run from 0 to 24 in sequence, except No, which is 100 and sits out of order among
    /// them. Because every value is explicit, moving a member leaves its number unchanged, and a
    /// new member needs a number that is not already used.
    /// </summary>
    [Serializable]
    public enum ShowLogType
    {
        Min = 0,
        Normal = 1,
        MuLog = 2,
        AllLog = 3,
        No = 100,
        Debug = 4,
        ShowMsg = 5,
        Info = 6,
        InfoLogType = 7,
        ShowLog = 8,
        None = 9,
        LogShowTypeAll = 10,
        Error = 11,
        Lable = 12,
        Log = 13,
        Err = 14,
        Success = 15,
        ServerExclusive = 16,
        File = 17,
        Box = 18,
        ErrorLogType = 19,
        Warning = 20,
        ShowStatus = 21,
        Popup = 22,
        d = 23,
        Show = 24
    }

    /// <summary>
    /// Values are explicit and contiguous from 0 to 14, with None at 0.
    /// </summary>
    [Serializable]
    public enum WorkConfigMode
    {
        None = 0,
        CodeScanUpdate = 1,
        AddDllReferenced = 2,
        GetProjectConfigInfo = 3,
        ProjectBuild = 4,
        FileCodeScan = 5,
        all_go = 6,
        Release = 7,
        Dll = 8,
        ProjectInfo = 9,
        CodeScan = 10,
        FileContentScan_解密 = 11,
        NewYSHO = 12,
        ProjectQuoteScanBuild = 13,
        GenResoucesBase = 14
    }

    /// <summary>
    /// The .NET Framework versions the language DLL is shipped for; Value is the project file's
    /// TargetFrameworkVersion.
    /// </summary>
    public sealed class SupportedNetTargetFramework
    {
        public string Value { get; }
        /// <summary>
        /// The only constructor is private, so the twelve static fields below are the only
        /// instances. Equals is not overridden, so instances compare by reference, which works here
        /// because no other instance can be created.
        /// </summary>
        private SupportedNetTargetFramework(string value) { Value = value; }
        public static readonly SupportedNetTargetFramework Net_v20 = new SupportedNetTargetFramework("v2.0");
        public static readonly SupportedNetTargetFramework Net_v35 = new SupportedNetTargetFramework("v3.5");
        public static readonly SupportedNetTargetFramework Net_v40 = new SupportedNetTargetFramework("v4.0");
        public static readonly SupportedNetTargetFramework Net_v45 = new SupportedNetTargetFramework("v4.5");
        public static readonly SupportedNetTargetFramework Net_v451 = new SupportedNetTargetFramework("v4.5.1");
        public static readonly SupportedNetTargetFramework Net_v452 = new SupportedNetTargetFramework("v4.5.2");
        public static readonly SupportedNetTargetFramework Net_v46 = new SupportedNetTargetFramework("v4.6");
        public static readonly SupportedNetTargetFramework Net_v461 = new SupportedNetTargetFramework("v4.6.1");
        public static readonly SupportedNetTargetFramework Net_v462 = new SupportedNetTargetFramework("v4.6.2");
        public static readonly SupportedNetTargetFramework Net_v47 = new SupportedNetTargetFramework("v4.7");
        public static readonly SupportedNetTargetFramework Net_v471 = new SupportedNetTargetFramework("v4.7.1");
        public static readonly SupportedNetTargetFramework Net_v472 = new SupportedNetTargetFramework("v4.7.2");
    }

    /// <summary>
    /// Declares the same four members as ICodeSynCach but is a distinct type, so one class serves
    /// both only if it lists both interfaces. AddItem and IsCach take the same pair of paths.
    /// </summary>
    public interface ILocationWindCach
    {
        void AddItem(string FullPath, string SortFilePath);
        bool IsCach(string FullPath, string SortFilePath);
        void Save();
        void Close();
    }

    public interface ICodeSynCach
    {
        void AddItem(string FullPath, string SortFilePath);
        bool IsCach(string FullPath, string SortFilePath);
        void Save();
        void Close();
    }
}
