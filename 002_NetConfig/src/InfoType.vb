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
End Enum
End Namespace
