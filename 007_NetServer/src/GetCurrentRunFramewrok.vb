' Classifies a build target-framework string as either NetFramework or NetCore. GetFrame is the
' only entry point and keeps no state. It checks for an empty value, then for the substring "net",
' then compares against a fixed set of names, and finally falls back to a pattern test. Every
' returning path writes a log line first, so each classification leaves a record.
Imports NetConfig
Imports Microsoft.CodeAnalysis
Imports Microsoft.CodeAnalysis.CSharp
Imports System.ServiceModel
Imports Microsoft.CodeAnalysis.CSharp.Syntax
Imports Microsoft.CodeAnalysis.VisualBasic.Syntax
Imports Microsoft.CodeAnalysis.VisualBasic
Imports MultiLangDll.StringExtensions
Public Class GetCurrentRunFramewrok
    ''' <summary>
    ''' NetFramework is also the result for empty input or input without "net", so this value alone
    ''' does not show that a Framework target was named.
    ''' </summary>
    Public Enum FrameEnum
        NetFramework
        NetCore
    End Enum
    Public Shared Function GetFrame(TragetVersion As String) As FrameEnum
        ' A Nothing or empty target returns NetFramework without further checks.
        If String.IsNullOrEmpty(TragetVersion) Then
            Call "编译的目标对象不包括框架信息，默认为core".Mu.WriteLog(NetConfig.ShowLogType.LogShowTypeAll)
            Return FrameEnum.NetFramework
        Else
            ' The lowercase copy is used only for this test, so "NET48" passes here. A string with
            ' no "net" anywhere, such as "v4.8", returns NetFramework.
            If TragetVersion.ToLower.IndexOf("net") <= -1 Then
                Call ("编译的目标对象不符合编译要求,默认返回core:".Mu & TragetVersion).WriteLog(NetConfig.ShowLogType.LogShowTypeAll)
                Return FrameEnum.NetFramework
            Else
                ' Every branch of the Select below assigns Back, so this starting value is never
                ' returned unchanged.
                Dim Back = FrameEnum.NetFramework
                ' Matching is by exact whole string. Every listed name returns NetCore. A variant like
                ' "net8.0-windows7.0" or "net9.0" falls to Case Else.
                Select Case TragetVersion
                    Case "net8.0"
                        Back = FrameEnum.NetCore
                    Case "net8.0-windows"
                        Back = FrameEnum.NetCore
                    Case "net7-windows"
                        Back = FrameEnum.NetCore
                    Case "net6-windows"
                        Back = FrameEnum.NetCore
                    Case "net5-windows"
                        Back = FrameEnum.NetCore
                    Case "netcoreapp6.0"
                        Back = FrameEnum.NetCore
                    Case "netcoreapp6.0-windows"
                        Back = FrameEnum.NetCore
                    Case "netcoreapp5.0"
                        Back = FrameEnum.NetCore
                    Case "netcoreapp5.0-windows"
                        Back = FrameEnum.NetCore
                    Case "netcoreapp3.0-windows"
                        Back = FrameEnum.NetCore
                    Case "netcoreapp3.0"
                        Back = FrameEnum.NetCore
                    Case "netcoreapp3.1-windows"
                        Back = FrameEnum.NetCore
                    Case "netcoreapp3.1"
                        Back = FrameEnum.NetCore
                    Case "netcoreapp3.1windows"
                        Back = FrameEnum.NetCore
                    Case "netcorecoreapp3.1"
                        Back = FrameEnum.NetCore
                    Case "netcoreapp30.0-windows"
                        Back = FrameEnum.NetCore
                    Case "netcoreapp31.0"
                        Back = FrameEnum.NetCore
                    Case "netcoreapp31.0-windows"
                        Back = FrameEnum.NetCore
                    Case "netcoreapp31.0windows"
                        Back = FrameEnum.NetCore
                    Case "netcorecoreapp30.0"
                        Back = FrameEnum.NetCore
                    Case "netcorecoreapp31.0"
                        Back = FrameEnum.NetCore
                    ' Any unlisted name that contains "net" ends here. "net" followed only by digits,
                    ' such as "net48", returns NetFramework; anything else returns NetCore.
                    Case Else
                        ' The pattern ignores case and allows only digits after "net". "net472"
                        ' and "NET48" give NetFramework, while "netstandard2.0" or "Net8.0" fail
                        ' on the letters or the dot and give NetCore.
                        If System.Text.RegularExpressions.Regex.IsMatch(TragetVersion, "^net\d+$", System.Text.RegularExpressions.RegexOptions.IgnoreCase) Then
                            Back = FrameEnum.NetFramework
                        Else
                            Back = FrameEnum.NetCore
                        End If
                End Select
                ' Logs the chosen kind followed by the original string, for example "NetCore,
                ' net8.0".
                Call ("编译目标对象:".Mu & Back.ToString & ", " & TragetVersion).WriteLog(NetConfig.ShowLogType.LogShowTypeAll)
                Return Back
            End If
        End If
    End Function

End Class
