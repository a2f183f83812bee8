' Makes sure the list of metadata references used for analysis contains the language library named
' by Arh.VCurrentOpPara.BaseProjectLangDllPath. It stops early when that path is blank or the file
' is missing. Otherwise it loads each existing reference file and compares its full assembly name
' with one fixed name. It appends a reference to the configured file only when nothing matches.
' Failures are logged, not rethrown.
Imports System.IO
Imports System.Reflection
Imports MultiLangDll

Public Class MetadataReferencesHandler
    ''' <summary>
    ''' VReference is the caller's list, and the new reference is added to it directly.
    ''' </summary>
    Public Shared Sub StartAddRefer(ByRef VProject As Microsoft.CodeAnalysis.Project, ByRef VReference As List(Of Microsoft.CodeAnalysis.MetadataReference))
        Try
            WriteLog(Mu("开始语言库检测........"), BNBaseSharedLib.ShowLogType.ShowBNPrintOrLog)
            If String.IsNullOrWhiteSpace(Arh.VCurrentOpPara.BaseProjectLangDllPath) Then
                WriteLog(Mu("对应语言库版本文件为空,跳过检测.........."), BNBaseSharedLib.ShowLogType.ShowBNPrintOrLog)
                Exit Sub
            End If
            If IO.File.Exists(Arh.VCurrentOpPara.BaseProjectLangDllPath) = False Then
                WriteLog(Mu("对应语言库版本文件不存在跳过检测:") + Arh.VCurrentOpPara.BaseProjectLangDllPath, BNBaseSharedLib.ShowLogType.ShowBNPrintOrLog)
                Exit Sub
            End If
            '验证是否已添加
            Dim VIsNormal As Boolean = False
            For Each VReferenceItem In VReference
                If String.IsNullOrWhiteSpace(VReferenceItem.Display) Then
                    Continue For
                End If
                Try
                    ' File names made of more than one dot-separated part are skipped.
                    ' "System.Core.dll" gives "System.Core", which has two parts and is skipped.
                    ' "MultiLangDll.dll" gives one part and is checked.
                    If Path.GetFileNameWithoutExtension(VReferenceItem.Display).Split(New String() {"."}, StringSplitOptions.RemoveEmptyEntries).Count() > 1 Then
                        WriteLog(Mu("检测文件名跳过:") + VReferenceItem.Display, BNBaseSharedLib.ShowLogType.ShowBNPrintOrLog)
                        Continue For
                    End If
                    ' A file that cannot be read or is not an assembly throws here. That failure
                    ' is caught below, logged, and skipped.
                    Dim VMyCurrentAsm As Assembly = Assembly.Load(IO.File.ReadAllBytes(VReferenceItem.Display))
                    ' The comparison is case-insensitive but covers the whole name, including
                    ' version, culture and public key token. A library with a different version
                    ' does not count as present.
                    If VMyCurrentAsm.FullName.ToLower() = "MultiLangDll, Version=1.0.0.0, Culture=neutral, PublicKeyToken=ae69a0bbf0b9b9bb".ToLower Then
                        VIsNormal = True
                        WriteLog(Mu("检测语言库已存在正常:") + VReferenceItem.Display, BNBaseSharedLib.ShowLogType.ShowBNPrintOrLog)
                        ' A match returns at once, so reaching the check after the loop means no
                        ' reference matched.
                        Exit Sub
                    Else
                        WriteLog(Mu("检测为非语言库跳过:") + VReferenceItem.Display, BNBaseSharedLib.ShowLogType.ShowBNPrintOrLog)
                    End If
                Catch ex As Exception
                    WriteLog(Mu("检测失败跳过:") + VReferenceItem.Display + ":", ex, BNBaseSharedLib.ShowLogType.ShowBNPrintOrLog)
                End Try
            Next
            If VIsNormal = False Then
                Try
                    ' A failure to create the reference from the configured file is logged, and
                    ' the list is left as it was.
                    VReference.Add(Microsoft.CodeAnalysis.MetadataReference.CreateFromFile(Arh.VCurrentOpPara.BaseProjectLangDllPath))
                    WriteLog(Mu("添加分析语言库:") + Arh.VCurrentOpPara.BaseProjectLangDllPath, BNBaseSharedLib.ShowLogType.ShowBNPrintOrLog)
                Catch ex As Exception
                    WriteLog(Mu("添加分析语言库失败:") + Arh.VCurrentOpPara.BaseProjectLangDllPath, ex, BNBaseSharedLib.ShowLogType.ShowBNPrintOrLog)
                End Try

            End If
        Catch ex As Exception
            WriteLog("Er106132203272", ex, BNBaseSharedLib.ShowLogType.ShowNomarl)
        End Try
    End Sub
End Class
