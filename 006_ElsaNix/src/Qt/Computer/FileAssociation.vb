' Registers and removes Windows file associations. RegisterFileAssociation maps each extension to
' a handler name under HKEY_CLASSES_ROOT, then gives that handler a DefaultIcon and a shell open
' command. ClearAssociation removes the same extension and handler keys under Software\Classes.
' The two private routines build the extension list .mff plus .mff01 to .mff20 and pass it, with
' the handler name MffViewer, to one or the other.
Imports System.Security.Principal
Imports ElsaNix.QT
Imports System.Runtime.InteropServices

Namespace Qt.Computer
Public Class FileAssociation
    Public Shared Sub RegisterFileAssociation(VHandName As String, FileExtension As String(), VicoPath As String, VExePath As String)
        'https://docs.microsoft.com/zh-cn/dotnet/visual-basic/developing-apps/programming/computer-resources/how-to-create-a-file-association
        Dim identity As WindowsIdentity = WindowsIdentity.GetCurrent
        Dim principal As WindowsPrincipal = New WindowsPrincipal(identity)
        ' Without administrator rights the app relaunches itself with the runas verb and exits at
        ' once. The new process gets no arguments, so this call's parameters are not passed on to
        ' it.
        If Not principal.IsInRole(WindowsBuiltInRole.Administrator) Then
            Dim psi As System.Diagnostics.ProcessStartInfo = New System.Diagnostics.ProcessStartInfo
            Dim p As System.Diagnostics.Process = New System.Diagnostics.Process
            psi.WorkingDirectory = Application.StartupPath
            psi.Verb = "runas"
            psi.FileName = Application.ExecutablePath
            System.Diagnostics.Process.Start(psi)
            Application.Exit()
            Exit Sub
        End If
        '保存文件设置
        Dim key As Microsoft.Win32.RegistryKey = Nothing
        For Each extension As String In FileExtension
            key = My.Computer.Registry.ClassesRoot.CreateSubKey(extension)
            key.SetValue(String.Empty, VHandName)
            ' The content type is "application/" followed by the extension with its dots removed,
            ' so ".mff03" gives "application/mff03".
            key.SetValue("Content Type", "application/" + extension.Replace(".", String.Empty))
            key.Close()
        Next extension

        key = My.Computer.Registry.ClassesRoot
        key = My.Computer.Registry.ClassesRoot.CreateSubKey(VHandName)
        Dim RefreshIco As Boolean = False
        Dim subs = key.GetSubKeyNames()
        ' RefreshIco records whether the handler already had a DefaultIcon key. The desktop icon
        ' cache is refreshed only when this key is newly created.
        If subs.Contains("DefaultIcon") Then RefreshIco = True
        Dim Regkey As Microsoft.Win32.RegistryKey = key.CreateSubKey("DefaultIcon")
        Regkey.SetValue(String.Empty, """" + VicoPath + """")
        Regkey.Close()
        Regkey = key.CreateSubKey("shell\open\command")
        ' Both the executable path and %1 are quoted so paths containing spaces stay whole, giving
        ' "<exe>" "%1".
        Regkey.SetValue(String.Empty, """" + VExePath + """ ""%1""")
        Regkey.Close()
        key.Close()
        If RefreshIco = False Then
            QT.Image_.RefreshDeskTopIconCach.RefreshDesktopIcons()
        End If

    End Sub

    Public Shared Sub ClearAssociation(VHandName As String, FileExtension As String())
        Try
            '清太注册表
            For Each extension As String In FileExtension
                Registry.DeleteALLBitRegistryKey("Software\Classes\" + extension)
            Next extension
            '清除图标
            Registry.DeleteALLBitRegistryKey("Software\Classes\" + VHandName)
            QT.Image_.RefreshDeskTopIconCach.RefreshDesktopIcons()
        Catch ex As Exception
            Mlog.WriteLog("卸载文件关联失败。", ex, Qt.Config.TextLog.ShowLogType.Normal)
        End Try
    End Sub
    Private Sub UnFileAssociation_Thread()
        Try
            Dim Extension = New System.Collections.Generic.List(Of String)
            Extension.Add(".mff")
            For i = 1 To 20
                ' PadLeft makes every suffix two digits, so i=1 gives ".mff01" and i=20 gives
                ' ".mff20", for 21 extensions in all.
                Extension.Add(".mff" + i.ToString.PadLeft(2, "0"c))
            Next
            '还原文件关联
            ClearAssociation("MffViewer", Extension.ToArray)
        Catch ex As Exception
            Mlog.WriteLog("解除文件关联失败", ex, Qt.Config.TextLog.ShowLogType.Normal)
        End Try
    End Sub
    Private Sub AddFileAssociation_Thread()
        Try
            Dim Extension = New System.Collections.Generic.List(Of String)
            Extension.Add(".mff")
            For i = 1 To 20
                Extension.Add(".mff" + i.ToString.PadLeft(2, "0"c))
            Next
            '关联默认程序
            RegisterFileAssociation("MffViewer", Extension.ToArray, Application.ExecutablePath, Application.ExecutablePath)
        Catch ex As Exception
            Mlog.WriteLog("添加上下文右键时发生错误", ex, Qt.Config.TextLog.ShowLogType.Normal)
        End Try
    End Sub
End Class
End Namespace
