Imports System.IO
Imports System.Threading

Namespace Tasks.BaseTask
    ''' <summary>
    ''' 在后台线程把 SoucesDir 下的文件复制到 TragetDir（AssDir 中的目录不复制），逐个文件报告进度。
    ''' 事件经 vMForm（未设置时为 MBaseFrom）回到界面线程。VIsUpSynInfo 时，与 UpSynFileList 中 MD5 相同且目标已存在的文件不再复制，
    ''' 每个文件的 MD5 记入 MData（ResoucesFileSyn）。
    ''' </summary>
    Public Class DirCopy
        Public Enum TaskEnum
            StartFileLoad
            GetLoadFile
            EndFileLoad
            FileCopyStart
            FileCopyHnadle
            FileCopyEnd
            FileCopyExistsEnd
            FileCopyError
            AllFileCopyComplete
        End Enum

        Public Class TaskInfo
            Public SoucesDir As String = String.Empty
            Public TragetDir As String = String.Empty
            ''' <summary>
            ''' 不复制的目录（完整路径或目录名）
            ''' </summary>
            Public AssDir As String() = {}
            ''' <summary>
            ''' True 保留子目录结构，False 全部复制到目标目录下
            ''' </summary>
            Public IsSaveDirFramework As Boolean = True
            ''' <summary>
            ''' False 时遇到一个文件出错即停止
            ''' </summary>
            Public SingleErrorIsContinue As Boolean = False
            Public VIsUpSynInfo As Boolean = False
            Public UpSynFileList As Dictionary(Of String, String) = Nothing
            Public vMForm As Form = Nothing
        End Class

        Public Class RetInfo
            Public CopyFileNmae As String = String.Empty
            Public CopyFileProgress As Integer = 0
            Public CopySavePath As String = String.Empty
            Public ErrorInfo As String = String.Empty
            Public GetFileCount As Integer = 0
            Public GetHandlerFileCount As Integer = 0
        End Class

        Public Event HandlerEvent(InfoType As TaskEnum, Info As RetInfo)

        Private VInfo As TaskInfo

        Public Sub Start(Info As TaskInfo)
            VInfo = Info
            Dim VThread As New Thread(AddressOf Run)
            VThread.IsBackground = True
            VThread.Start()
        End Sub

        Private Sub Report(InfoType As TaskEnum, File As String, Progress As Integer, SavePath As String, ErrorInfo As String, Count As Integer, Handled As Integer)
            Dim VRet As New RetInfo With {.CopyFileNmae = File, .CopyFileProgress = Progress, .CopySavePath = SavePath,
                .ErrorInfo = ErrorInfo, .GetFileCount = Count, .GetHandlerFileCount = Handled}
            Dim VForm As Form = If(VInfo.vMForm, MBaseFrom)
            Try
                If VForm IsNot Nothing AndAlso VForm.IsHandleCreated AndAlso Not VForm.IsDisposed Then
                    VForm.Invoke(Sub() RaiseEvent HandlerEvent(InfoType, VRet))
                Else
                    RaiseEvent HandlerEvent(InfoType, VRet)
                End If
            Catch ex As Exception
                Mlog.WriteLog("DirCopy.Report", ex, Qt.Config.TextLog.ShowLogType.Normal)
            End Try
        End Sub

        Private Function IsAssDir(VDir As String) As Boolean
            If VInfo.AssDir Is Nothing Then Return False
            For Each item In VInfo.AssDir
                If String.IsNullOrWhiteSpace(item) Then Continue For
                Dim VItem = item.TrimEnd("\"c, "/"c)
                If String.Equals(VItem, VDir.TrimEnd("\"c, "/"c), StringComparison.OrdinalIgnoreCase) Then Return True
            Next
            Return False
        End Function

        Private Sub LoadFiles(VDir As String, VList As List(Of String))
            If IsAssDir(VDir) Then Exit Sub
            VList.AddRange(Directory.GetFiles(VDir))
            For Each item In Directory.GetDirectories(VDir)
                LoadFiles(item, VList)
            Next
        End Sub

        Private Sub Run()
            Dim VFiles As New List(Of String)
            Dim VHandled As Integer = 0
            Try
                Report(TaskEnum.StartFileLoad, String.Empty, 0, String.Empty, String.Empty, 0, 0)
                LoadFiles(VInfo.SoucesDir, VFiles)
                Report(TaskEnum.GetLoadFile, String.Empty, 0, String.Empty, String.Empty, VFiles.Count, 0)
                Report(TaskEnum.EndFileLoad, String.Empty, 0, String.Empty, String.Empty, VFiles.Count, 0)
            Catch ex As Exception
                Report(TaskEnum.FileCopyError, VInfo.SoucesDir, 0, VInfo.TragetDir, ex.Message, 0, 0)
                Exit Sub
            End Try
            Dim VSoucesDir = VInfo.SoucesDir.TrimEnd("\"c, "/"c)
            For Each VFile In VFiles
                Dim VSavePath As String
                If VInfo.IsSaveDirFramework Then
                    VSavePath = VInfo.TragetDir.TrimEnd("\"c, "/"c) & VFile.Substring(VSoucesDir.Length)
                Else
                    VSavePath = Path.Combine(VInfo.TragetDir, Path.GetFileName(VFile))
                End If
                Try
                    Dim VMd5 As String = String.Empty
                    If VInfo.VIsUpSynInfo Then VMd5 = Qt.Security.Md5Hasher.GetFileHashBlack(VFile)
                    Report(TaskEnum.FileCopyStart, VFile, 0, VSavePath, String.Empty, VFiles.Count, VHandled)
                    Dim VOldMd5 As String = Nothing
                    If VInfo.VIsUpSynInfo AndAlso VInfo.UpSynFileList IsNot Nothing AndAlso File.Exists(VSavePath) AndAlso
                        VInfo.UpSynFileList.TryGetValue(VFile, VOldMd5) AndAlso VOldMd5 = VMd5 Then
                        VHandled += 1
                        Report(TaskEnum.FileCopyExistsEnd, VFile, 100, VSavePath, String.Empty, VFiles.Count, VHandled)
                    Else
                        CopyFile(VFile, VSavePath, VFiles.Count, VHandled)
                        VHandled += 1
                        Report(TaskEnum.FileCopyEnd, VFile, 100, VSavePath, String.Empty, VFiles.Count, VHandled)
                    End If
                    If VInfo.VIsUpSynInfo Then MData.AddHis(New BaseDatabase.HisInof_(BaseDatabase.OpertionType_.ResoucesFileSyn, VFile, VMd5))
                Catch ex As Exception
                    Mlog.WriteLog("DirCopy:" & VFile, ex, Qt.Config.TextLog.ShowLogType.Normal)
                    Report(TaskEnum.FileCopyError, VFile, 0, VSavePath, ex.Message, VFiles.Count, VHandled)
                    If Not VInfo.SingleErrorIsContinue Then Exit Sub
                End Try
            Next
            If VInfo.VIsUpSynInfo Then MData.EndHisAddInfoDataSave()
            Report(TaskEnum.AllFileCopyComplete, String.Empty, 100, VInfo.TragetDir, String.Empty, VFiles.Count, VHandled)
        End Sub

        ''' <summary>
        ''' 分块复制，每块报告一次进度（百分比）
        ''' </summary>
        Private Sub CopyFile(VFile As String, VSavePath As String, Count As Integer, Handled As Integer)
            Dim VDir = Path.GetDirectoryName(VSavePath)
            If Not String.IsNullOrEmpty(VDir) AndAlso Not Directory.Exists(VDir) Then Directory.CreateDirectory(VDir)
            Using VIn As New FileStream(VFile, FileMode.Open, FileAccess.Read, FileShare.ReadWrite),
                VOut As New FileStream(VSavePath, FileMode.Create, FileAccess.Write)
                Dim VBuffer(1048575) As Byte
                Dim VTotal As Long = VIn.Length, VDone As Long = 0
                Do
                    Dim VRead = VIn.Read(VBuffer, 0, VBuffer.Length)
                    If VRead <= 0 Then Exit Do
                    VOut.Write(VBuffer, 0, VRead)
                    VDone += VRead
                    Report(TaskEnum.FileCopyHnadle, VFile, CInt(VDone * 100 \ Math.Max(VTotal, 1)), VSavePath, String.Empty, Count, Handled)
                Loop
            End Using
        End Sub
    End Class
End Namespace
