' Combines the contract with IClientChannel, giving one proxy for the operations and for channel
' control.
Imports System.ServiceModel

Namespace Server
<System.CodeDom.Compiler.GeneratedCode("System.ServiceModel", "4.0.0.0")>
Public Interface NetConnChannel
    Inherits NetConn, IClientChannel
End Interface
End Namespace
