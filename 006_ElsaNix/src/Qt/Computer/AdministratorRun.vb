' Relaunches the running executable through the Windows elevation prompt when the current user is
' not in the built-in Administrators role, then closes this instance.
Namespace QT.Computer
Public Class AdministratorRun
    Public Shared Sub VAdministratorRun()

        Try
            Dim currentIdentity = System.Security.Principal.WindowsIdentity.GetCurrent()
            Dim principal = New System.Security.Principal.WindowsPrincipal(currentIdentity)
            ' An already elevated process skips the block and keeps running.
            If (Not principal.IsInRole(System.Security.Principal.WindowsBuiltInRole.Administrator)) Then
                Dim start = New ProcessStartInfo
                Dim pro = New Process

                start.WorkingDirectory = Application.StartupPath

                start.Verb = "runas"
                start.FileName = Application.ExecutablePath
                ' If the user cancels the prompt, Process.Start throws, so Exit is skipped and the
                ' instance continues unelevated after logging.
                Process.Start(start)
                Application.Exit()
                Return
            End If

        Catch ex As Exception
            Mlog.WriteLog("MAIN", ex, ElsaNix.Qt.Config.TextLog.ShowLogType.Normal)
        End Try
    End Sub
End Class
End Namespace
