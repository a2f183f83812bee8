Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "18.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Lang
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("ElsaNix.Lang", GetType(Lang).Assembly)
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
        
        Friend ReadOnly Property Lang_ReadConfigError() As String
            Get
                Return ResourceManager.GetString("Lang_ReadConfigError", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Lang_VariableConvertError() As String
            Get
                Return ResourceManager.GetString("Lang_VariableConvertError", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Lang_MapErrorParemsMap() As String
            Get
                Return ResourceManager.GetString("Lang_MapErrorParemsMap", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Lang_Load() As String
            Get
                Return ResourceManager.GetString("Lang_Load", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Lang_Error() As String
            Get
                Return ResourceManager.GetString("Lang_Error", resourceCulture)
            End Get
        End Property
        
    End Module
End Namespace
