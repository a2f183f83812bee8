Namespace Server
''' <summary>
''' Contract name and namespace must match the service's.
''' </summary>
<CodeDom.Compiler.GeneratedCode("System.Runtime.Serialization", "4.0.0.0")>
<Runtime.Serialization.DataContract(Name:="IServer.CallbackType", [Namespace]:="http://schemas.datacontract.org/2004/07/ElsaNix.BNServer")>
Public Enum IServerCallbackType As Integer
	''' <summary>
	''' Only EnumMember values serialize; names travel on the wire.
	''' </summary>
	<Runtime.Serialization.EnumMember()>
	TestConn = 0
	''' <summary>
	''' Asks the helper to call ConnDebug back.
	''' </summary>
	<Runtime.Serialization.EnumMember()>
	Debug = 1
End Enum
End Namespace
