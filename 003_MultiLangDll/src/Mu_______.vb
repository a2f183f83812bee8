''' <summary>
''' Public members of a Friend module are reachable only inside this assembly. Module fields are
''' shared and exist once per application domain.
''' </summary>
Friend Module Module1
    ''' <summary>
    ''' A List keeps duplicates and insertion order and takes no lock, so concurrent writers must
    ''' synchronize themselves.
    ''' </summary>
    Public MLangInfo As New List(Of KeyValuePair(Of String, String))
    ''' <summary>
    ''' Obsolete is set without IsError, so references still compile but raise a warning. The field
    ''' is still allocated when the module is first used.
    ''' </summary>
    <Obsolete("因语言增多缓存会影响一定性能,已暂停使用")>
    Public MLangNameCach As New Dictionary(Of String, Dictionary(Of String, String))
    Public MLog As New Qt.Config.TextLog
End Module

''' <summary>
''' 标记不参与Mu扫描的模块、类或方法。
''' </summary>
<System.AttributeUsage(AttributeTargets.Module Or AttributeTargets.Class Or AttributeTargets.Method,
                       AllowMultiple:=True, Inherited:=False)>
Public NotInheritable Class NoMuSCan
    Inherits Attribute

    ''' <summary>
    ''' Init the attribute.
    ''' </summary>
    ''' <param name="NoScan">不扫描的+内容[字符串操作]</param>
    ''' <param name="NoSynCode">不同步代码[字符串操作]</param>
    Public Sub New(Optional NoScan As Boolean = True, Optional NoSynCode As Boolean = True)
    End Sub
End Class

Public Module StringExtensions
    ''' <summary>
    ''' 将字符串扩展语言，例如： Label6 .Text = "Label6 ".Mu
    ''' </summary>
    ''' <param name="aStrin"></param>
    ''' <returns></returns>
    ''' <remarks>
    ''' 在编辑器里敲代码的时候选择好Mu后可以使用如下3个快捷键进行一些操作，请选中Mu后再操作：  
    ''' 1，Alt+M 将Mu将转换为ME.Mu模式  
    ''' 2，Ctrl+Q 标记Mu区域的字符串，if语法快速操作  
    ''' 3，Alt+Q 查看快速操作列表  
    ''' </remarks>
    <System.Runtime.CompilerServices.Extension()>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)>
    Public Function Mu(ByVal aStrin As String) As String
        Return QtLang.CommonGetResource(aStrin, "", System.Reflection.Assembly.GetCallingAssembly)
    End Function
    ''' <summary>
    ''' 将字符串扩展语言，例如：Label9.Text = "Label9".Mu("Label9_HeaderText")
    ''' </summary>
    ''' <param name="aStrin"></param>
    ''' <param name="DataId"></param><returns></returns>
    ''' <remarks>
    ''' 在编辑器里敲代码的时候选择好Mu后可以使用如下3个快捷键进行一些操作，请选中Mu后再操作：  
    ''' 1，Alt+M 将Mu将转换为ME.Mu模式  
    ''' 2，Ctrl+Q 标记Mu区域的字符串，if语法快速操作  
    ''' 3，Alt+Q 查看快速操作列表  
    ''' </remarks>
    <System.Runtime.CompilerServices.Extension()>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)>
    Public Function Mu(ByVal aStrin As String, ByVal DataId As String) As String
        Return QtLang.CommonGetResource(aStrin, DataId, System.Reflection.Assembly.GetCallingAssembly)
    End Function
    ''' <summary>
    ''' 不需要翻译的浮动于Mu上
    ''' </summary>
    ''' <param name="aStrin"></param>
    ''' <returns></returns>
    <System.Runtime.CompilerServices.Extension()>
    Public Function NMu(ByVal aStrin As String) As String
        ' Returns the same reference unchanged, Nothing included, and performs no lookup.
        Return aStrin
    End Function


End Module
