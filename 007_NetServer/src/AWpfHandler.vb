' Runs the WPF stage of project processing in two steps, each switched on by its own flag in the
' shared configuration. The first step scans the XAML windows under the project folder to add Mu
' translation markers, then adds namespace and loader setup to those windows. The second step
' pulls translatable text out of the XAML using the configured content regex. It hands that text
' to the resource generator, which writes it to the configured WPF resources path.
Imports System.Collections.Concurrent
Imports System.Collections.Generic
Imports System.IO
Imports MultiLangDll
Imports NetConfig

Public Class AWpfHandler

    ''' <summary>
    ''' Wpf待翻译窗体添加命名空间和Mu方法
    ''' </summary>
    Public Shared Sub RunWpfMuProcessing()
        ' Both flags are checked on every call, so when both are set the marking pass finishes
        ' before content extraction starts; the scan root is the folder that holds the base
        ' project file.
        If Module1.MConfig.ProjectSyn_IsEanbleWpfMuAdd Then
            MInfo.Send(InfoType.Debug, "开始扫描Wpf工程窗体，加入Mu翻译标记".Mu(), ShowLogType.Info)
            Dim VScan As XamlScanHandler = New XamlScanHandler()
            VScan.ProcessProject(IO.Path.GetDirectoryName(MConfig.BaseProjectFilePath))
            MInfo.Send(InfoType.Debug, "完成扫描Wpf工程窗体，加入Mu翻译标记".Mu(), ShowLogType.Info)
            MInfo.Send(InfoType.Debug, "开始扫描Wpf工程中所有窗体，并自动生成对应的translate.cn.csv翻译文件".Mu(), ShowLogType.Info)
            AWpfNameSpaceAnd.WpfWindowsAddNameSpaceAndMuLoad()
        End If

        If MConfig.ProjectSyn_IsEanbleWpfMuContentGet Then
            MInfo.Send(InfoType.Debug, "开始执行把Wpf的原文加入到Resx待译文件中".Mu(), ShowLogType.Info)
            Dim VContentScan As ScanXamlGetContent = New ScanXamlGetContent()
            Dim VNeedResxList As List(Of KeyValuePair(Of String, String)) = VContentScan.ExtractToResxList(IO.Path.GetDirectoryName(MConfig.BaseProjectFilePath), Module1.MConfig.Project_ContentRegex)
            ' A Nothing or empty result only logs a message and ends the method, so no resource
            ' file is created or touched.
            If IsNothing(VNeedResxList) OrElse VNeedResxList.Count <= 0 Then
                MInfo.Send(InfoType.Debug, "未发现从Wpf工程中可发现待译内容".Mu(), ShowLogType.Info)
            Else
                MInfo.Send(InfoType.Debug, "在Wpf工程中已发现待译内容".Mu(), ShowLogType.Info)
                Try

                    ' The generator writes to this path, so its parent folder is created first to
                    ' keep the save from failing on a missing directory.
                    If Not Directory.Exists(Path.GetDirectoryName(MConfig.ScanCustom_WpfResourcesPath)) Then
                        Directory.CreateDirectory(Path.GetDirectoryName(MConfig.ScanCustom_WpfResourcesPath))
                    End If

                    ' The pair list is turned into an array for the generator, and duplicate keys
                    ' are passed through unchanged.
                    Dim VDict As KeyValuePair(Of String, String)() = VNeedResxList.ToArray()
                    ProjectHost.ProjectHnadler.GenResx(VDict, MConfig.ScanCustom_WpfResourcesPath)
                    MInfo.Send(InfoType.Succ, "提取wpf可译内容成功，文件：".Mu() & IO.Path.GetFileName(Module1.MConfig.BaseSaveResxFilePath.ToPrgPath()), ShowLogType.Debug)
                    StringExtensions.WriteLog(Module1.MConfig.ScanCustom_WpfResourcesPath.ToPrgPath(), ShowLogType.Info)
                Catch ex As Exception
                    MLog.WriteLog("执行到WpfTranslite()把Wpf原文存入Resx可译文件时出错", ex)
                    MInfo.Send(InfoType.Err, "出错：".Mu() & ex.Message & "，请查看：" & Module1.MConfig.ScanCustom_WpfResourcesPath.ToPrgPath(), ShowLogType.Info)
                End Try
            End If
        End If


    End Sub


End Class
