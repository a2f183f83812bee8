Imports System
Imports System.ServiceModel

Namespace Server
<System.CodeDom.Compiler.GeneratedCode("System.ServiceModel", "4.0.0.0")>
Public Interface NetConnCallback

    <System.ServiceModel.OperationContractAttribute(IsOneWay:=true, Action:="http://Microsoft.ServiceModel.Samples/NetConn/CallClient")>
    Sub CallClient(ByVal result As IServerCallbackType, AttatchInof As String)


End Interface
End Namespace
