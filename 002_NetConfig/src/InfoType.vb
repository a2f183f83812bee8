Namespace NetConfig
''' <summary>
''' Starts at 1, so an unset value (0) matches no member.
''' </summary>
<Serializable> Public Enum InfoType
    Title = 1
    Common = 2
    Warning = 3
    Data = 4
    FileBak = 5
    Error_ = 6
    Succeed = 7
    SucceedColor = 8
    WarningColor = 9
    Detail = 10
    Info = 11
    [Error] = 12
    RunInfo = ProjectType
    Err = 14
    Err_ = 15
    InnerLogInfo = 16
    ItemBuilding = 17
    ItemBuildError = 18
    ItemNoBuild = 19
    FileError = 20
    FileBuildError = 21
    NoteError = 22
    BackError = 23
    [Stop] = ProjectType
    ' The last message of a run goes by several names (the helper's end, the window's own run-ending
    ' failures, the resx sync's end): they are one value, so each screen hears the run end as it names it.
    ProjectType = 25
    InputItemFile = 26
    Information = 27
    FileRemove = 28
    FileCopy = 29
    DirectoryDelete = 30
    TaskEnd = 31
    RunError = 32
    ReportProgress = 33
    ProgressInfo = 34
    MsgBox = 35
    GetProjectClassByInterfaceComplete = 36
    GetProjectClassByInterfaceError = 37
    AddIsStart = 38
    TypeInfo = 39
    SuccessOrNotice = 40
    ProgFreeState = 41
    Normal = 42
    NoRun = 43
    MZero = 44
    Finish = ProjectType
    FileContent = 46
    [Exit] = ProjectType
    ErrorOrFail = 48
    ErrorOrFailDialog = 49
    AllComplete = 50
    Wrong = 51
    Debug = 52
    Success = 53
    Succ = 54
    Output = 55
    Tip = 56
    Status = 57
    ConfigPropertyError = 58
    OperationFailed = 59
    d = 60
    Warn = 61
    ProjectBuildComplete = 62
    Log = 63
End Enum

Public Module NetConfigConst
    Public Const CachCodeFileName As String = "CodeSynCach.db"
End Module
End Namespace
