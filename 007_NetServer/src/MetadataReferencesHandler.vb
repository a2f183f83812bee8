' Decides whether the language DLL named in the configuration should be added to a compilation's
' metadata reference list. It first checks the configured path. It then loads the bytes of each
' existing reference to look for an assembly named System.Runtime. A reference to the DLL is
' appended only when none is found, and every failure is logged rather than thrown.
Imports System.Collections.Concurrent
Imports System.Collections.Generic
Imports System.IO
Imports Microsoft.CodeAnalysis
Imports MultiLangDll
Imports NetConfig
Public Class MetadataReferencesHandler

    ''' 开始添加Ref
    Public Shared Sub StartAddRefer(ByRef VProject As Project, ByRef VReference As List(Of MetadataReference))
        Const V_System_Runtime As String = "System.Runtime"
        Try
            StringExtensions.WriteLog("开始处理添加MuLangDll".Mu(), ShowLogType.Debug)
            ' A blank or missing configured path ends the method early and leaves the list
            ' unchanged.
            If String.IsNullOrWhiteSpace(MConfig.BaseProjectLangDllPath) Then
                StringExtensions.WriteLog("配置的MuLangDll文件路径为空.".Mu(), ShowLogType.Debug)
                Return
            End If
            If Not File.Exists(MConfig.BaseProjectLangDllPath) Then
                StringExtensions.WriteLog("配置的MuLangDll文件不存在:".Mu() & MConfig.BaseProjectLangDllPath, ShowLogType.Debug)
                Return
            End If
            Dim VSyatemRuntimeContains As Boolean = False
            Dim VAssembly As Reflection.Assembly
            For Each VR In VReference
                ' References with no display text have no file to read and are skipped.
                If String.IsNullOrWhiteSpace(VR.Display) Then
                    Continue For
                End If
                Try
                    ' Files whose name without extension contains a dot are skipped before
                    ' loading: "Newtonsoft.Json.dll" gives "Newtonsoft.Json", which splits into 2
                    ' parts, while "mscorlib.dll" gives one part and goes on to be loaded.
                    If System.IO.Path.GetFileNameWithoutExtension(VR.Display).Split(".").Count > 1 Then
                        StringExtensions.WriteLog("扫描到加载的异常程序集:".Mu() & VR.Display, ShowLogType.Debug)
                        Continue For
                    End If
                    ' The bytes are read first and the assembly is loaded from memory, so the file
                    ' is not held open; a failure here only logs and moves on to the next
                    ' reference.
                    VAssembly = System.Reflection.Assembly.Load(System.IO.File.ReadAllBytes(VR.Display))
                    ' The assembly name is compared case-insensitively, and the first match ends
                    ' the scan.
                    If VAssembly.GetName().Name.ToLower() = V_System_Runtime.ToLower Then
                        VSyatemRuntimeContains = True
                        StringExtensions.WriteLog("扫描到已加载.Net程序集:".Mu() & VR.Display, ShowLogType.Debug)
                        Exit For
                    End If
                    StringExtensions.WriteLog("扫描到加载.Net程序集:".Mu() & VR.Display, ShowLogType.Debug)
                Catch ex As Exception
                    StringExtensions.WriteLog("加载程序集:".Mu() & VR.Display & "出现异常:", ex, ShowLogType.Debug)
                End Try
            Next

            ' The DLL is appended to the caller's list only when no System.Runtime assembly was
            ' seen; a failure while creating the reference is logged and the list stays as it was.
            If Not VSyatemRuntimeContains Then
                Try
                    VReference.Add(MetadataReference.CreateFromFile(MConfig.BaseProjectLangDllPath))
                    StringExtensions.WriteLog("成功添加MuLangDll:".Mu() & MConfig.BaseProjectLangDllPath, ShowLogType.Debug)
                Catch ex As Exception
                    StringExtensions.WriteLog("添加MuLangDll:".Mu() & MConfig.BaseProjectLangDllPath & "出现异常:".Mu(), ex, ShowLogType.Debug)
                End Try
            End If
        Catch ex As Exception
            ' Errors raised outside the per-reference handlers land here and are logged at error
            ' level.
            StringExtensions.WriteLog("添加Ref时出现异常", ex, ShowLogType.Err)
        End Try
    End Sub

End Class
