''' <summary>
''' 服务端回传的工程信息：资源文件列表与工程属性（键值对），UpdateInfo 把属性填入各字段。
''' </summary>
Public Class BaseProjectInfo
    Public VResxList As New List(Of String)
    Public VPropertyList As New List(Of KeyValuePair(Of String, String))

    Public TargetFrameworkVersion As String = String.Empty
    Public TargetDir As String = String.Empty
    Public AssemblyName As String = String.Empty
    Public RootNamespace As String = String.Empty
    Public TargetedRuntimeVersion As String = String.Empty
    Public SignAssembly As String = String.Empty
    Public AssemblyOriginatorKeyFile As String = String.Empty

    Public Sub New()
    End Sub

    ''' <summary>
    ''' 按属性名（不区分大小写）取值；同名属性以最后一条为准，未回传的属性保持原值。
    ''' </summary>
    Public Sub UpdateInfo()
        For Each item In VPropertyList
            If String.IsNullOrEmpty(item.Key) Then Continue For
            Select Case item.Key.Trim.ToLower
                Case "targetframeworkversion" : TargetFrameworkVersion = item.Value
                Case "targetdir" : TargetDir = item.Value
                Case "assemblyname" : AssemblyName = item.Value
                Case "rootnamespace" : RootNamespace = item.Value
                Case "targetedruntimeversion" : TargetedRuntimeVersion = item.Value
                Case "signassembly" : SignAssembly = item.Value
                Case "assemblyoriginatorkeyfile" : AssemblyOriginatorKeyFile = item.Value
            End Select
        Next
    End Sub
End Class
