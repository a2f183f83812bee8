' Gives the SDK install folder as Lib\sdk_dl under the application's startup directory.
Imports ElsaNix.Qt

Namespace Qt.Computer
Public Class SdkTool
    Public Shared Function GetSdkInstallPath() As String
        Return Application.StartupPath & "\Lib\sdk_dl"
    End Function
End Class
End Namespace
