Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "18.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module CommonMulLang
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("ElsaNix.CommonMulLang", GetType(CommonMulLang).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend ReadOnly Property comboBoxEditList01() As String
            Get
                Return ResourceManager.GetString("comboBoxEditList01", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Error_Log02() As String
            Get
                Return ResourceManager.GetString("Error_Log02", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Question_Save01() As String
            Get
                Return ResourceManager.GetString("Question_Save01", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Error_Save01() As String
            Get
                Return ResourceManager.GetString("Error_Save01", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Error_savefile() As String
            Get
                Return ResourceManager.GetString("Error_savefile", resourceCulture)
            End Get
        End Property
        
    End Module
End Namespace
