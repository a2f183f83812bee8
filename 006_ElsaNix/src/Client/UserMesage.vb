Namespace Client
''' <summary>
''' 服务端推送给用户的消息（图片、链接、显示大小、延时与位置）。名称与命名空间须与服务端一致。
''' </summary>
<Global.System.Runtime.Serialization.DataContractAttribute(Name:="UserMesage", [Namespace]:="http://schemas.datacontract.org/2004/07/Qt.MyClass"),
 Global.System.SerializableAttribute()>
Public Class UserMesage
    Implements Global.System.Runtime.Serialization.IExtensibleDataObject

    <Global.System.NonSerializedAttribute()>
    Private extensionDataField As Global.System.Runtime.Serialization.ExtensionDataObject
    Public Property ExtensionData() As Global.System.Runtime.Serialization.ExtensionDataObject Implements Global.System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
        Get
            Return Me.extensionDataField
        End Get
        Set
            Me.extensionDataField = Value
        End Set
    End Property

    <Global.System.Runtime.Serialization.DataMemberAttribute()> Public Property _Id As Integer
    <Global.System.Runtime.Serialization.DataMemberAttribute()> Public Property _ShowTitle As String
    <Global.System.Runtime.Serialization.DataMemberAttribute()> Public Property _HttpImgUrl As String
    <Global.System.Runtime.Serialization.DataMemberAttribute()> Public Property _HttpLinkUrl As String
    ''' <summary>
    ''' True 时按 _CusWidth × _CusHeight 显示
    ''' </summary>
    <Global.System.Runtime.Serialization.DataMemberAttribute()> Public Property _CustShowSize As Boolean
    <Global.System.Runtime.Serialization.DataMemberAttribute()> Public Property _CusWidth As Integer
    <Global.System.Runtime.Serialization.DataMemberAttribute()> Public Property _CusHeight As Integer
    ''' <summary>
    ''' 显示前等待的毫秒数
    ''' </summary>
    <Global.System.Runtime.Serialization.DataMemberAttribute()> Public Property _DeyShow As Integer
    ''' <summary>
    ''' 0 右下角，1 屏幕中间
    ''' </summary>
    <Global.System.Runtime.Serialization.DataMemberAttribute()> Public Property _ShowLocation As Integer
End Class

''' <summary>
''' UpdateInline 的回复（在线状态）；本程序不读其中字段，未声明的成员经 ExtensionData 保留。
''' </summary>
<Global.System.Runtime.Serialization.DataContractAttribute(Name:="UserOnline", [Namespace]:="http://schemas.datacontract.org/2004/07/Qt.MyClass"),
 Global.System.SerializableAttribute()>
Public Class UserOnline
    Implements Global.System.Runtime.Serialization.IExtensibleDataObject

    <Global.System.NonSerializedAttribute()>
    Private extensionDataField As Global.System.Runtime.Serialization.ExtensionDataObject
    Public Property ExtensionData() As Global.System.Runtime.Serialization.ExtensionDataObject Implements Global.System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
        Get
            Return Me.extensionDataField
        End Get
        Set
            Me.extensionDataField = Value
        End Set
    End Property
End Class
End Namespace
