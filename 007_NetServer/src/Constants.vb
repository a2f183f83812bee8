Imports Microsoft.CodeAnalysis

' Names the handlers compare with or build text from.

Partial Public Class AWpfNameSpaceAnd
    Private Const LANG_CSHARP As String = LanguageNames.CSharp
    Private Const LANG_VISUALBASIC As String = LanguageNames.VisualBasic
    ''' <summary>Code-behind of a XAML file; dropping the last three characters gives the .xaml file.</summary>
    Private Const EXT_VBXML As String = ".xaml.vb"
    Private Const EXT_CSXML As String = ".xaml.cs"
End Class

Namespace MainInsert
Partial Public Class MainVerifyVisitorcCharp
    ''' <summary>Class that receives the resource-assembly resolver.</summary>
    Private Const Attribute_Class_IdentifierToken As String = "MyApplication"
    ''' <summary>Resolver method; its presence means the class was already handled.</summary>
    Private Const Class_Initialize_IdentifierToken As String = "PELBENIAMultiLangGen_AssemblyResolve"
    ''' <summary>Method whose body registers the resolver.</summary>
    Private Const DataNameText As String = "Main"
End Class
End Namespace

Namespace WinLocal
Partial Public Class Common
    ''' <summary>Separator between logged values.</summary>
    Public Const FLGF_Str As String = ": "
    ''' <summary>Separator of a member path such as button1.Font.Bold (one character).</summary>
    Public Const VClassSplitStr As String = "."
    ''' <summary>C# designer line reading a resource into a member path.</summary>
    Public Const VClassFormat As String = "this.{0} = resources.GetString(""{1}"");"
    ''' <summary>C# designer line applying resources to an object reached through a path.</summary>
    Public Const VClassMidFormat As String = "resources.ApplyResources({0}, ""{1}"");"
    ''' <summary>C# designer line adding a DataGridView column with a resource header.</summary>
    Public Const VClassType_DataGridView As String = "this.{0}.Columns.Add(""{1}"", resources.GetString(""{1}.Text""));"
    Public Const InitializeFuncName As String = "InitializeComponent"
    ''' <summary>Call that opens the designer's layout block, spaces and line breaks removed.</summary>
    Public Const MeField As String = "this.SuspendLayout()"
End Class

Partial Public Class WindowsVisitCharp
    Private Const FLGF_Str As String = Common.FLGF_Str
    Private Const VClassSplitStr As String = Common.VClassSplitStr
End Class
End Namespace
