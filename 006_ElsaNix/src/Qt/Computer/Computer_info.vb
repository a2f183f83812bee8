' Collects facts about the local machine (OS, CPU, memory, disks, screen, user and what
' devmond.exe reports), mostly through WMI queries, and joins them into one text report.
' GetPcBaseInfo calls the getters in turn and posts the report through MClient only while MUser
' holds a login id above -1. GetPcBaseInfoTr runs that work on the thread pool. The getters share
' no state, and most turn failures into an empty, partial or placeholder string instead of
' throwing.
Imports System.Diagnostics
Imports System.Management
Imports System.Windows.Forms
Imports System.IO
Imports System.Xml


Namespace QT.Computer
Public Class Computer_info

    ''' <summary>
    ''' Appends the name, size in GB to two places and serial of each logical disk, with no
    ''' separator between disks. Example: 500107862016 bytes / 1024³ gives "465.76GB". An exception
    ''' ends the loop and returns the text built so far.
    ''' </summary>
    Public Shared Function GetHddInfo() As String
        Dim listTemp As String = String.Empty
        Try

            Dim mos As New ManagementObjectSearcher("select * from Win32_LogicalDisk")
            Dim mObject As ManagementObject
            Dim mocs As ManagementObjectCollection = mos.Get()
            For Each mObject In mocs
                Console.WriteLine("卷标：{0}", mObject("VolumeName"))
                Console.WriteLine("序列号：{0}", mObject("VolumeName"))
                listTemp += mObject("VolumeName") + "/" + Math.Round(mObject("Size") / 1024 / 1024 / 1024, 2).ToString() + "GB/序列号" + mObject("VolumeSerialNumber") + ""
            Next

        Catch ex As Exception

        End Try
        Return listTemp
    End Function

    ''' <summary>
    ''' Runs FilePath hidden, with command as its arguments, and returns its standard output decoded
    ''' as UTF-8. ReadToEnd blocks until the child process closes its output. If the process cannot
    ''' start, the Win32Exception text is returned instead; other exceptions reach the caller.
    ''' </summary>
    Public Shared Function ExcuteCmd(FilePath As String, command As String) As String
        Dim result As String = String.Empty

        Dim myprocess As New Process()
        With myprocess
            With .StartInfo
                .CreateNoWindow = True
                .FileName = FilePath
                .RedirectStandardInput = True
                .RedirectStandardOutput = True
                .UseShellExecute = False
                'arguments设置的是静默执行的cmd命令，
                .Arguments = command
                'path：修改工作路径，正常情况下都会在system32文件夹下打开  
                .WorkingDirectory = Environment.GetFolderPath(Environment.SpecialFolder.System)
                .StandardOutputEncoding = System.Text.Encoding.UTF8
            End With
            Try
                .Start()
                result = .StandardOutput.ReadToEnd()
            Catch ex As System.ComponentModel.Win32Exception
                result = ex.ToString()
            End Try

        End With
        Return result

    End Function


    ''' <summary>
    ''' Returns the Name of the last processor that WMI enumerates, or an empty string on any
    ''' failure.
    ''' </summary>
    Public Shared Function GetCpu() As String
        Dim result As String = String.Empty
        Try
            Dim _Selects = New ManagementObjectSearcher("select * from Win32_Processor", "")
            For Each _CPU As ManagementObject In _Selects.Get()
                Console.WriteLine("处理器型号：", _CPU("Name"))
                Console.WriteLine("处理器制造商：", _CPU("Manufacturer"))
                Console.WriteLine("处理器ID：", _CPU("ProcessorId"))
                result = _CPU("Name")
            Next
            Return result
        Catch ex As Exception

        End Try
        Return String.Empty
    End Function

    ''' <summary>
    ''' With a single OS instance the loop yields one "Caption/…/Version" string. A missing property
    ''' throws, the error is logged, and the result is empty.
    ''' </summary>
    Public Shared Function GetPcVersion() As String
        Try

            Dim result As String = String.Empty
            Using mos_ As New ManagementObjectSearcher("select * from Win32_OperatingSystem")
                For Each mobj As ManagementObject In mos_.Get()
                    result = mobj("Caption").ToString() & "/类型：" & mobj("OSArchitecture").ToString() & "/" & mobj("Version").ToString()
                Next
            End Using
            Return result
        Catch ex As Exception
            Module1.Mlog.WriteLog($"获取电脑操作系统版本失败", ex, ElsaNix.Qt.Config.TextLog.ShowLogType.Normal)
        End Try
        Return String.Empty
    End Function

    ''' <summary>
    ''' Result is overwritten on each pass, so the last module's Capacity is returned, not a sum.
    ''' Example: 8589934592 bytes / 1024³ = 8 gives "8GB", and two such modules still give "8GB". A
    ''' module that fails to convert is skipped.
    ''' </summary>
    Public Shared Function GetTotalPhysicalMemory() As String
        Try

            Dim Result As String = String.Empty
            Dim mc As New ManagementClass("Win32_PhysicalMemory")
            Dim mos As ManagementObjectCollection = mc.GetInstances()
            For Each mobj As ManagementObject In mos
                Try
                    Result = Math.Round(mobj("Capacity") / 1024 / 1024 / 1024, 1).ToString() & "GB"
                Catch ex As Exception

                End Try
            Next
            mos = Nothing
            mc = Nothing
            Return Result
        Catch ex As Exception
            Return String.Empty
        Finally
        End Try
    End Function



    ''' <summary>
    ''' GetEnvironmentVariable gives Nothing when the variable is unset. The placeholder comes back
    ''' only if the read throws.
    ''' </summary>
    Public Shared Function GetComputerName() As String
        Try
            Return System.Environment.GetEnvironmentVariable("ComputerName")
        Catch
            Return "[未知]"
        End Try
    End Function

    ''' <summary>
    ''' The task is neither awaited nor kept. GetPcBaseInfo catches and logs its own exceptions.
    ''' </summary>
    Public Shared Sub GetPcBaseInfoTr()
        Threading.Tasks.Task.Run(AddressOf GetPcBaseInfo)

    End Sub

    ''' <summary>
    ''' Needs devmond.exe beside the application. Its -x XML supplies the product ID and vendor, and
    ''' its -db XML supplies the IDE path whose file version is read. A missing helper or a failed
    ''' first step gives an empty string. A failed second step only appends the lookup-failed note.
    ''' </summary>
    Public Shared Function GetVSInfo() As String
        Try
            Dim result As String = String.Empty
            Dim DevmondExe As String = System.IO.Path.GetDirectoryName(Application.ExecutablePath) & "\devmond.exe"
            If File.Exists(DevmondExe) Then
                Dim infoList As String
                Dim xmldom As XmlDocument
                infoList = ExcuteCmd(DevmondExe, "-x")
                xmldom = New XmlDocument
                xmldom.LoadXml(infoList)

                '安装的版本
                Dim Versionnode = xmldom.SelectSingleNode("root/product/productID")
                result += $"VS版本：{Versionnode.InnerText}/"

                '发行商
                result += $"发行商：{xmldom.SelectSingleNode("root/product/ProductVendor").InnerText}/"
                Try
                    infoList = ExcuteCmd(DevmondExe, "-db")
                    xmldom.LoadXml(infoList)
                    Dim FilePath = xmldom.SelectSingleNode("root/databases/IDE/path").InnerText
                    If IO.File.Exists(FilePath) Then
                        Try
                            ' Matches the first three single digits in the path that are separated
                            ' by any one character. With no match, Value is empty.
                            result += $"版本编号：{System.Text.RegularExpressions.Regex.[Match](FilePath, "(\d).(\d).(\d)").Value}/"
                        Catch ex As Exception

                        End Try
                        result += $"版本：{FileVersionInfo.GetVersionInfo(FilePath).FileVersion}/"
                    End If
                Catch ex As Exception
                    result += $"版本：查找失败/"
                End Try
            End If
            Return result
        Catch ex As Exception

        End Try
        Return String.Empty
    End Function
    Public Shared Sub GetPcBaseInfo()

        Dim pcInfoStr As String = String.Empty
        Try

            pcInfoStr += " ChineseTool "
            pcInfoStr &= $"/{Module1.MVersion}{vbCrLf}"
            pcInfoStr &= $"ChangeVersion{ Computer_info.GetPcVersion()}{vbCrLf}"
            pcInfoStr &= $"电脑名字{System.Environment.MachineName}{vbCrLf}"
            pcInfoStr &= $"用户名:{Environment.UserName.ToString()}{vbCrLf}"
            pcInfoStr &= $"处理器型号:{Computer_info.GetCpu()}/{Environment.ProcessorCount.ToString()}{vbCrLf}"
            pcInfoStr &= $"我的电脑是64位 : {Environment.Is64BitOperatingSystem.ToString()}{vbCrLf}"
            pcInfoStr &= $"内存大小 : {Computer_info.GetTotalPhysicalMemory()}{vbCrLf}"
            pcInfoStr &= $"硬盘信息 : {Computer_info.GetHddInfo()}{vbCrLf}"
            pcInfoStr &= $"分辨率 : {My.Computer.Screen.Bounds.Width.ToString()}x{My.Computer.Screen.Bounds.Height.ToString()}{vbCrLf}"
            pcInfoStr &= GetVSInfo()
            pcInfoStr &= "Vs编译器路径："
            ' The report is sent only for a logged-in session. Otherwise, or on any exception
            ' (which is logged), nothing is uploaded.
            If Not IsNothing(MUser) AndAlso MUser._LoginInfoId > -1 Then
                MClient.UserLongPcInfo(MUser._LoginInfoId, pcInfoStr)
            End If

        Catch ex As Exception
            Module1.Mlog.WriteLog($"获取电脑信息失败", ex, ElsaNix.Qt.Config.TextLog.ShowLogType.Normal)
        End Try
    End Sub

    Public Sub New()


    End Sub
End Class
End Namespace
