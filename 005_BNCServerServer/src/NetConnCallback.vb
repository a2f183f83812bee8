' Server-to-client callback contract for NetConn sessions.
Imports System.ServiceModel

<System.CodeDom.Compiler.GeneratedCode("System.ServiceModel", "4.0.0.0")> _
Public Interface NetConnCallback

    ''' <summary>
    ''' One-way: the server does not wait for the client.
    ''' </summary>
    <OperationContract(IsOneWay:=True, Action:="http://Microsoft.ServiceModel.Samples/NetConn/CallClient")> _
    Sub CallClient(ByVal result As IServerCallbackType, ByVal AttatchInof As String)

End Interface
