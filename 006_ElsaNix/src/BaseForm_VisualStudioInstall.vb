' Runs once on first launch and saves a default Visual Studio entry in MSystemConfig. It prefers
' the first version name that matches a pattern, and otherwise the one equal to
' GetVsNewVersionName.
Imports System.Text.RegularExpressions

Imports DevExpress.Utils.Svg
Imports DevExpress.XtraEditors

Imports ElsaNix.Qt.Config.TextLog
Imports ElsaNix.Qt.Serialization2
Imports ElsaNix.Qt.Computer
Imports DevExpress.XtraTreeList
Imports System.Security

Partial Public Class BaseForm
	''' <summary>
	''' 设置第一次安装VisualStudio默认使用版本
	''' </summary>
	''' <remarks></remarks>
	Public Sub SetFirstInstallVisualStudioUseVersion()
		Try
			If BaseSdkTool.IsVS2022OrNewerInstalled Then
				Dim V() = BaseSdkTool.GetVsVersion
				Dim IsSetVS As Boolean = False
				For N As Integer = 0 To V.Count - 1
					If Regex.IsMatch(V(N), StringDecoder._1690()) Then

						' The entry's index in GetVsVersion is stored as text, along with its
						' name. If nothing matches, nothing is saved, and errors are ignored.
						MSystemConfig.VS_VisualStudioVersuib = N.ToString
						MSystemConfig.VS_VisualStudioVersuibValue = V(N)
						MSystemConfig.Save()
						IsSetVS = True
						Exit For
					End If
				Next

				Dim VVS = BaseSdkTool.GetVsNewVersionName()
				If IsSetVS = False Then
					If IsNothing(VVS) = False Then
						For N As Integer = 0 To V.Count - 1
							If V(N) = VVS Then
								MSystemConfig.VS_VisualStudioVersuib = N.ToString
								MSystemConfig.VS_VisualStudioVersuibValue = V(N)
								MSystemConfig.Save()
								IsSetVS = True
								Exit For
							End If
						Next
					End If
				End If

			End If
		Catch ex As Exception

		End Try

	End Sub

End Class
