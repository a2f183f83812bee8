' Counts text characters in resource files across the configured languages on a background thread,
' then shows the totals on the main form. StartCount sets the status item to a busy state,
' prepares an optional per-file cache and starts CountHandler on a new thread. CountHandler walks
' each language folder, skips excluded files and either takes per-file counts from the cache or
' parses the file's data nodes. It splits the lengths into two running totals. UpdateData then
' stores the totals, closes the cache and updates the status item through the form's Invoke.
Imports System.Threading
Imports System.Xml
Imports System.Text
Imports DevExpress.Utils
Imports MultiLangDll
Public Class ThCharCount
    ''' <summary>
    ''' Tick count at the start of a run, used by UpdateData to log how long the run took.
    ''' </summary>
    Private Shared vTime As Integer = Environment.TickCount
    ''' <summary>
    ''' Only created when caching is enabled; UpdateData closes it and sets it back to Nothing.
    ''' </summary>
    Public Shared VResxCountCach As ResxCountCach = Nothing
    ''' <summary>
    ''' Running totals for entries whose VHaveTh is false (this one) and true (the next one), reset
    ''' by each CountHandler run.
    ''' </summary>
    Private Shared VNoThAll As Long = 0
    Private Shared AllThAll As Long = 0
    ''' <summary>
    ''' The parameter is not read in the body.
    ''' </summary>
    Private Shared Sub CountHandler(ByVal IsOnlySynUserCodeResx As Boolean)
        vTime = Environment.TickCount
        VNoThAll = 0
        AllThAll = 0
        Try
            Dim VLangOutDir As String = MConfig.GetLangDirPath
            ' With no language directory there is nothing to count, so the totals are published as
            ' zero.
            If Not IO.Directory.Exists(VLangOutDir) Then
                IO.Directory.CreateDirectory(VLangOutDir)
                UpdateData()
                Return
            End If

            ' Empty entries are dropped, so "a,,b" yields two languages.
            Dim LangArr() As String = MConfig.LangGenLang.Split({","}, StringSplitOptions.RemoveEmptyEntries)

            Dim VOutLangDir As String = MConfig.GetLangDirPath & "\"
            Dim VBaseResxDir As String = VLangOutDir & "\Resx"
            Dim VFilePaths() As String = Nothing

            ' Only checks that base resource files exist. If the Resx folder is missing, GetFiles
            ' throws and the outer catch still publishes the totals.
            VFilePaths = IO.Directory.GetFiles(VBaseResxDir, "*.rs_resx", IO.SearchOption.AllDirectories)

            If VFilePaths.Count <= 0 Then
                UpdateData()
                Return
            End If
            For Each VLangItem As String In LangArr
                ' A missing language folder throws to the outer catch, which ends the remaining
                ' languages but keeps the partial totals.
                VFilePaths = IO.Directory.GetFiles(VOutLangDir & VLangItem, "*.rs_resx", IO.SearchOption.AllDirectories)
                For Each VResxFile In VFilePaths
                    Dim VHaveTh As Boolean = False
                    Dim VThData As String = String.Empty
                    Dim VThData_T As Long = 0
                    Dim VNoThData_T As Long = 0
                    Try
                        If BaseAssData.ThVerifyAssItemIsExists(VResxFile.Replace(VOutLangDir, String.Empty)) Then
                            Continue For
                        End If
                        If MConfig.ResxThAssMulangResxFile Then
                            If TaskCommon.IsMuLangResxFile(VResxFile) Then
                                Continue For
                            End If
                        End If
                        If BaseAssData.ResxAssItemIsExistsVerfiy_Count(VResxFile.Replace(VOutLangDir & VLangItem & "\", String.Empty)) Then
                            Continue For
                        End If
                        If MConfig.CachSet_EnabledResxCount Then
                            ' On a hit, the cached per-file counts are added and the file is not
                            ' parsed.
                            If VResxCountCach.IsCach(VResxFile, VThData_T, VNoThData_T) Then
                                AllThAll += VThData_T
                                VNoThAll += VNoThData_T
                                Continue For
                            End If
                        End If
                        Dim VXmlDoc As New System.Xml.XmlDocument
                        VXmlDoc.LoadXml(IO.File.ReadAllText(VResxFile, Encoding.UTF8))
                        Dim VXmlValue As XmlNodeList = VXmlDoc.SelectNodes($"//data")
                        For Each VNode As XmlNode In VXmlValue
                            ' A missing attribute or a value that cannot convert to Boolean throws
                            ' into the inner catch. The file is then skipped and not cached.
                            VHaveTh = VNode.Attributes("VHaveTh").Value

                            VThData = VNode.Attributes(BaseReData.TextFieldCST).Value

                            ''计算未汉化字符
                            If VHaveTh Then
                                ' Length counts UTF-16 code units, not bytes.
                                VThData_T += VThData.Length
                                AllThAll += VThData.Length
                            Else
                                VNoThData_T += VThData.Length
                                VNoThAll += VThData.Length
                            End If
                        Next
                        ' Per-file counts are cached only after the whole file has been read.
                        If MConfig.CachSet_EnabledResxCount Then VResxCountCach.AddItem(VResxFile, VThData_T, VNoThData_T)
                    Catch ex As Exception
                        Mlog.WriteLog($"计算汉化率1首次错误忽略", ex, Qt.Config.TextLog.ShowLogType.AllLog)
                    End Try
                Next
            Next

            UpdateData()
        Catch ex As Exception
            Mlog.WriteLog($"计算汉化率错误忽略", ex, Qt.Config.TextLog.ShowLogType.Normal)
            UpdateData()
        End Try
    End Sub
    ''' <summary>
    ''' The cached branch hands the totals to the cache; only the other branch calls SaveConfig.
    ''' </summary>
    Public Shared Sub UpdateData()
        Try
            If MConfig.CachSet_EnabledResxCount Then
                VResxCountCach.SetCount(AllThAll, VNoThAll)
                VResxCountCach.SaveAddNewCachList()
                VResxCountCach.Close()
                VResxCountCach = Nothing
                MConfig.Count_NoAllCount = VNoThAll
                MConfig.Count_ThCount = AllThAll
            Else

                MConfig.Count_NoAllCount = VNoThAll
                MConfig.Count_ThCount = AllThAll
                MConfig.SaveConfig()
            End If
            Debug.WriteLine("更新数据时长M:" & (Environment.TickCount - vTime).ToString)
            ' The count runs on a worker thread, so control updates are marshalled to the form's
            ' thread.
            MBaseFrom.Invoke(Sub()
                                 Try
                                     Dim st As New SuperToolTip
                                     st.Items.Add("未汉化:".Mu() & VNoThAll.ToString & "字节".Mu() & vbCrLf & "总计:".Mu() & AllThAll.ToString & "字节".Mu())
                                     MBaseFrom.VReImage.Vi.SuperTip = st

                                     ' The configuration setting picks which total appears as the
                                     ' label; the tooltip always shows both.
                                     If MConfig.Count_DefaultShowNoThCount Then
                                         MBaseFrom.VReImage.Vi.Text = "未汉化:".Mu() & BaseCommon.GetCountName(VNoThAll).ToString
                                     Else
                                         MBaseFrom.VReImage.Vi.Text = "总计:".Mu() & BaseCommon.GetCountName(AllThAll).ToString
                                     End If
                                     If MBaseFrom.VReImage.VPress Then
                                         MBaseFrom.VReImage.Vi.Image = BaseForm.ReImage.GetHoveredImage
                                     Else
                                         MBaseFrom.VReImage.Vi.Image = BaseForm.ReImage.GetNormalImage
                                     End If
                                     ' Re-enables the item that StartCount disabled.
                                     MBaseFrom.VReImage.Vi.Enabled = True
                                 Catch ex As Exception
                                     Mlog.WriteLog($"计算汉化率M错误0", ex, Qt.Config.TextLog.ShowLogType.Normal)
                                 End Try
                             End Sub)
        Catch ex As Exception
            Mlog.WriteLog($"计算汉化率M外围错误0", ex, Qt.Config.TextLog.ShowLogType.Normal)
        End Try
    End Sub


    Public Shared Sub StartCount()
        If MConfig.CachSet_EnabledResxCount Then
            ' Closes any previous cache before it is replaced.
            If Not IsNothing(VResxCountCach) Then VResxCountCach.Close()
            VResxCountCach = New ResxCountCach
        End If

        MBaseFrom.VReImage.Vi.Enabled = False
        MBaseFrom.VReImage.Vi.ImageOptions.Image = BaseForm.ReImage.ProgressGif
        MBaseFrom.VReImage.Vi.Text = "计算中"
        MBaseFrom.VReImage.Vi.SuperTip = Nothing
        ' Start is called without an argument, and the worker reports back only through
        ' UpdateData.
        Dim ggg As New Thread(AddressOf CountHandler)
        ggg.SetApartmentState(ApartmentState.MTA)
        ggg.Start()
    End Sub
End Class
