Namespace My.Resources
    
    Partial Friend Module Resources
        
        Friend ReadOnly Property Lang() As String
            Get
                Return ResourceManager.GetString("Lang", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ModifyClassName() As String
            Get
                Return ResourceManager.GetString("ModifyClassName", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property DefaultDemoValue() As String
            Get
                Return ResourceManager.GetString("DefaultDemoValue", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property DemoString() As String
            Get
                Return ResourceManager.GetString("DemoString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MainGroupSplic() As String
            Get
                Return ResourceManager.GetString("MainGroupSplic", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property OpenSplicFlag() As String
            Get
                Return ResourceManager.GetString("OpenSplicFlag", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property CloseSplicFlag() As String
            Get
                Return ResourceManager.GetString("CloseSplicFlag", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property NoLoadProjects() As String
            Get
                Return ResourceManager.GetString("NoLoadProjects", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property GoToLabel() As String
            Get
                Return ResourceManager.GetString("GoToLabel", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property WinGo() As String
            Get
                Return ResourceManager.GetString("WinGo", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property WinGoSplic() As String
            Get
                Return ResourceManager.GetString("WinGoSplic", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property WinGenSplic() As String
            Get
                Return ResourceManager.GetString("WinGenSplic", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property WinFromSplic() As String
            Get
                Return ResourceManager.GetString("WinFromSplic", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property WinModifyClassName() As String
            Get
                Return ResourceManager.GetString("WinModifyClassName", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property CheckWin() As String
            Get
                Return ResourceManager.GetString("CheckWin", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property CheckWinHelp() As String
            Get
                Return ResourceManager.GetString("CheckWinHelp", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ClearLangError() As String
            Get
                Return ResourceManager.GetString("ClearLangError", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ClearLangSuccess() As String
            Get
                Return ResourceManager.GetString("ClearLangSuccess", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property IsClearLang() As String
            Get
                Return ResourceManager.GetString("IsClearLang", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property multiplication() As String
            Get
                Return ResourceManager.GetString("multiplication", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property version() As String
            Get
                Return ResourceManager.GetString("version", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TabNavigationPage4ToolTip() As String
            Get
                Return ResourceManager.GetString("TabNavigationPage4ToolTip", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property SimpleButton4_Click() As String
            Get
                Return ResourceManager.GetString("SimpleButton4_Click", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property SimpleButton6_Click() As String
            Get
                Return ResourceManager.GetString("SimpleButton6_Click", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property zh_CN() As String
            Get
                Return ResourceManager.GetString("zh_CN", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ExeFileNoExist() As String
            Get
                Return ResourceManager.GetString("ExeFileNoExist", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property NoValueSelect() As String
            Get
                Return ResourceManager.GetString("NoValueSelect", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Resources47() As String
            Get
                Return ResourceManager.GetString("Resources47", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Resources398() As String
            Get
                Return ResourceManager.GetString("Resources398", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Resources537() As String
            Get
                Return ResourceManager.GetString("Resources537", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Resources539() As String
            Get
                Return ResourceManager.GetString("Resources539", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Resources572() As String
            Get
                Return ResourceManager.GetString("Resources572", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Resources995() As String
            Get
                Return ResourceManager.GetString("Resources995", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Resources1158() As String
            Get
                Return ResourceManager.GetString("Resources1158", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Resources3430() As String
            Get
                Return ResourceManager.GetString("Resources3430", resourceCulture)
            End Get
        End Property
        
    End Module
End Namespace
