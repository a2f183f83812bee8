''' <summary>
''' Queries installed .NET SDKs and Visual Studio instances by running external tools and parsing
''' their text output. GetDotNetCoreVersions runs dotnet --list-sdks and returns the raw listing.
''' The SDK methods split that listing into lines and take the version number that comes before the
''' bracketed install path. From that they produce Version objects, strings, a maximum or an install
''' path. The Visual Studio checks run vswhere.exe, from the installer folder in one case and from
''' beside the application executable in the others. No state is kept between calls, so each query
''' starts a fresh process, and most methods log failures and return an empty result or Nothing
''' instead of throwing.
''' </summary>
Public Class BaseSdkTool


    ''' <summary>
    ''' 获取电脑安装了的所有SDK版本 字符
    ''' </summary>
    ''' <returns></returns>
    Public Shared Function GetAllSdkVersionStr() As String()
        ' Converts each parsed Version back to text, so 8.0.100 comes back as "8.0.100"; if
        ' parsing failed upstream, the result is an empty array.
        Try
            Dim mList As New List(Of String)
            Dim vArr = GetAllSdkVersion()
            For Each item In vArr
                mList.Add(item.ToString)
            Next
            Return mList.ToArray()
        Catch ex As Exception
            Mlog.WriteLog("获取电脑安装了的所有SDK版本错误", ex)
        End Try
        Return {}
    End Function

    Public Shared Function GetSdkMajorMax(ByVal Major As Integer) As String
        ' Keeps only SDKs with the given major and returns the highest as text; for example, with
        ' 8.0.100 and 8.0.204 installed, Major 8 gives "8.0.204".
        Try
            Dim mList As New List(Of Version)
            Dim vArr = GetAllSdkVersion()
            For Each item In vArr
                If item.Major = Major Then
                    mList.Add(item)
                End If
            Next
            ' When no SDK has that major the list is empty, so Max yields Nothing and ToString
            ' throws; the catch logs it and the method returns Nothing.
            Dim maxVersion As Version = mList.Select(Function(v) v).Max()
            Return maxVersion.ToString()
        Catch ex As Exception
            Mlog.WriteLog("获取电脑SDK版本中最大的版本错误", ex)
        End Try
        Return Nothing
    End Function


    Public Shared Function IsVS2022OrNewerInstalled() As Boolean
        Try
            ' Looks for vswhere.exe in the Visual Studio installer folder under Program Files
            ' (x86), and no process is started when it is absent.
            Dim vsWherePath As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86), "Microsoft Visual Studio\Installer\vswhere.exe")

            If Not IO.File.Exists(vsWherePath) Then
                Return False ' 未找到 vswhere.exe，可能未安装 VS
            End If

            ' -latest limits the output to the newest instance and -property installationPath
            ' prints only its folder, so the output is one path or empty; the result depends only
            ' on that folder existing, and no version number is compared.
            Dim psi As New ProcessStartInfo() With {
            .FileName = vsWherePath,
            .Arguments = "-latest -products * -property installationPath",
            .UseShellExecute = False,
            .RedirectStandardOutput = True,
            .CreateNoWindow = True
        }

            Using proc As Process = Process.Start(psi)
                ' Standard output is read to the end before WaitForExit so that a full output pipe
                ' cannot block the child while this thread waits.
                Dim result As String = proc.StandardOutput.ReadToEnd().Trim()
                proc.WaitForExit()
                Return Not String.IsNullOrEmpty(result) AndAlso IO.Directory.Exists(result)
            End Using
        Catch ex As Exception
            ' Failures are logged at the minimal level, and the method then returns False.
            Mlog.WriteLog("检测 Visual Studio 版本失败", ex, Qt.Config.TextLog.ShowLogType.Min)
        End Try

        Return False
    End Function


    ''' <summary>
    ''' 获取电脑安装了的所有SDK版本
    ''' </summary>
    ''' <returns></returns>
    Public Shared Function GetAllSdkVersion() As Version()
        ' A listing line looks like "8.0.100 [C:\Program Files\dotnet\sdk]": the text before "["
        ' is kept and the regex takes the first dotted number run, so "9.0.100-preview.1" becomes
        ' 9.0.100.
        Try
            Dim mList As New List(Of Version)
            Dim mdotnetinfo As String = GetDotNetCoreVersions()
            Dim versionLines = mdotnetinfo.Split(New String() {DLine}, StringSplitOptions.RemoveEmptyEntries)
            Dim mValiStr As String = String.Empty
            For Each line As String In versionLines
                ' Lines that are blank once DLine and DLine2 are removed are skipped.
                If String.IsNullOrWhiteSpace(line.Replace(DLine, String.Empty).Replace(DLine2, String.Empty).Trim()) Then
                    Continue For
                Else
                    mValiStr = line.Replace(DLine, String.Empty).Replace(DLine2, String.Empty).Trim()
                    mValiStr = mValiStr.Split("[").First().Trim()
                    mValiStr = System.Text.RegularExpressions.Regex.Match(mValiStr, "(\d+\.)+(\d+)", System.Text.RegularExpressions.RegexOptions.IgnoreCase).Value
                    ' If a kept line holds no dotted number, Match returns an empty string and New
                    ' Version throws; the catch then discards the whole list and the method
                    ' returns an empty array.
                    mList.Add(New Version(mValiStr))
                End If
            Next
            Return mList.ToArray()
        Catch ex As Exception
            Mlog.WriteLog("获取电脑安装了的所有SDK版本错误", ex)
        End Try
        Return {}
    End Function

    Public Shared Function GetMaxSdkVersion() As String
        ' Parses the same way as GetAllSdkVersion but keeps strings and converts them only to take
        ' the maximum; for example, 6.0.400 and 8.0.100 give "8.0.100".
        Try
            Dim mdotnetinfo As String = GetDotNetCoreVersions()
            Dim versionLines = mdotnetinfo.Split(New String() {DLine}, StringSplitOptions.RemoveEmptyEntries)

            Dim mValiStr As String = String.Empty
            Dim mSarr As New List(Of String)
            For Each line As String In versionLines
                If String.IsNullOrWhiteSpace(line.Replace(DLine, String.Empty).Replace(DLine2, String.Empty).Trim()) Then
                    Continue For
                Else
                    mValiStr = line.Replace(DLine, String.Empty).Replace(DLine2, String.Empty).Trim()
                    mValiStr = mValiStr.Split("[").First().Trim()
                    mValiStr = System.Text.RegularExpressions.Regex.Match(mValiStr, "(\d+\.)+(\d+)", System.Text.RegularExpressions.RegexOptions.IgnoreCase).Value
                    mSarr.Add(mValiStr)
                End If
            Next
            ' An empty listing makes Max return Nothing and ToString throw, so the method returns
            ' String.Empty.
            Dim maxVersion As Version = mSarr.Select(Function(v) New Version(v)).Max()
            Return maxVersion.ToString()
        Catch ex As Exception
            Mlog.WriteLog("获取电脑安装了的所有SDK版本错误", ex)
        End Try
        Return String.Empty
    End Function
    ''' <summary>
    ''' 获取是否安装指定主版本
    ''' </summary>
    ''' <param name="Major"></param>
    ''' <returns></returns>
    Public Shared Function GetIsSdkMajorInstall(ByVal Major As Integer) As Boolean
        ' GetAllSdkVersion handles its own errors, so any parse failure there gives an empty array
        ' and therefore False.
        For Each aItem In BaseSdkTool.GetAllSdkVersion
            If aItem.Major = Major Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' 获取指定SDK的路径
    ''' </summary>
    ''' <param name="SDKVersion"></param>
    ''' <returns> </returns>
    Public Shared Function GetSDKFilePath(ByVal SDKVersion As String, Optional ByVal GetFailIsReturnMaxSdkVersionPath As Boolean = False) As String
        Try

            ' If the same version appears on several lines, the last matching line's path wins.
            Dim mFilePath As String = String.Empty
            Dim mList As New List(Of String)
            Dim mdotnetinfo As String = GetDotNetCoreVersions()
            Dim mValiStr As String = String.Empty
            ' Splits on carriage return only, so later lines may start with a line feed, which
            ' Trim removes before matching.
            For Each line As String In mdotnetinfo.Split(ChrW(13))
                If String.IsNullOrWhiteSpace(line.Replace(DLine, String.Empty).Replace(DLine2, String.Empty).Trim()) Then
                    Continue For
                Else
                    mValiStr = line.Replace(DLine, String.Empty).Replace(DLine2, String.Empty).Trim()
                    mValiStr = mValiStr.Split("[").First().Trim()
                    mValiStr = System.Text.RegularExpressions.Regex.Match(mValiStr, "(\d+\.)+(\d+)", System.Text.RegularExpressions.RegexOptions.IgnoreCase).Value
                    ' The comparison is exact text, so "8.0.100" matches but "8.0" does not.
                    If SDKVersion = mValiStr Then
                        ' The path is the text after the last "[", for example "C:\Program
                        ' Files\dotnet\sdk" followed by its closing character; that final
                        ' character is dropped when it equals DLine3.
                        mFilePath = line.Split("[").Last().Trim()
                        If mFilePath.Last() = DLine3 Then
                            mFilePath = mFilePath.Substring(0, mFilePath.Length - 1)
                        End If
                    End If
                End If
            Next
            ' The fallback retries once with the highest installed version and the flag turned
            ' off, so the recursion is at most one level deep.
            If GetFailIsReturnMaxSdkVersionPath = True AndAlso String.IsNullOrWhiteSpace(mFilePath) Then
                Return GetSDKFilePath(GetMaxSdkVersion(), False)
            End If
            Return mFilePath.Trim()
        Catch ex As Exception
            Mlog.WriteLog("获取指定SDK的路径错误", ex)
        End Try
        Return String.Empty
    End Function

    Public Shared Function GetVsNewVersionName() As String
        Try
            ' Unlike IsVS2022OrNewerInstalled, this method expects vswhere.exe beside the
            ' application executable.
            Dim vsWhereExe As String = System.IO.Path.GetDirectoryName(Application.ExecutablePath) & "\vswhere.exe"
            If Not System.IO.File.Exists(vsWhereExe) Then

                Return Nothing
            End If

            Dim psi As New ProcessStartInfo()
            psi.FileName = vsWhereExe
            ' Asks for the product display name of the newest instance; an empty answer, a missing
            ' tool and any exception all give Nothing.
            psi.Arguments = "-latest -products * -property catalog_productName"
            psi.UseShellExecute = False
            psi.RedirectStandardOutput = True
            psi.CreateNoWindow = True

            Using proc As Process = Process.Start(psi)
                Dim output As String = proc.StandardOutput.ReadToEnd().Trim()
                proc.WaitForExit()

                ' 如果输出为空，则说明未找到任何实例
                If String.IsNullOrEmpty(output) Then

                    Return Nothing
                End If


                Return output
            End Using
        Catch ex As Exception
            Mlog.WriteLog("获取VS最新版本名字错误", ex)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' 获取 Visual Studio 所有安装版本并写入日志
    ''' </summary>
    Public Shared Function GetVsVersion() As String()

        ' Also uses the vswhere.exe next to the executable; if it is missing, this is logged and
        ' an empty array is returned.
        Dim vsWhereExe As String = System.IO.Path.GetDirectoryName(Application.ExecutablePath) & "\vswhere.exe"
        If Not System.IO.File.Exists(vsWhereExe) Then
            Mlog.WriteLog("未找到 vswhere.exe", "请确保已安装 Visual Studio 或将其添加到系统 PATH。")
            Return {}
        End If
        Dim mLs As New List(Of String)
        ' -all lists every instance, and -format json returns an array with one object per
        ' instance, read as UTF-8 to match the encoding set below.
        Dim mArgar = "-all -format json"
        '执行 vswhere.exe 获取所有实例
        Try
            Dim psi As New ProcessStartInfo With {
                .FileName = vsWhereExe,
                .Arguments = mArgar,
                .UseShellExecute = False,
                .RedirectStandardOutput = True,
                .CreateNoWindow = True,
                .StandardOutputEncoding = System.Text.Encoding.UTF8
            }
            Using proc As Process = Process.Start(psi)
                Dim output As String = proc.StandardOutput.ReadToEnd()
                proc.WaitForExit()

                Console.WriteLine("Raw JSON from vswhere:")
                Console.WriteLine(output)


                ' 解析 JSON
                Try
                    ' 使用 Newtonsoft.Json 解析
                    Dim jsonArray = Newtonsoft.Json.Linq.JArray.Parse(output)
                    Console.WriteLine($"Found {jsonArray.Count} Visual Studio instance(s):")
                    Console.WriteLine(New String("-"c, 40))

                    For Each item In jsonArray
                        Dim jsonObj = CType(item, Newtonsoft.Json.Linq.JObject)
                        ' The version is added before the other fields are read, so an instance
                        ' without a product name or install path still contributes its version. A
                        ' missing catalog_productLineVersion makes ToString throw, which ends the
                        ' loop but keeps the entries gathered so far.
                        mLs.Add(jsonObj("catalog_productLineVersion").ToString())

                        Dim displayName As String = jsonObj("catalog_productLineVersion").ToString()
                        Dim productName As String = jsonObj("catalog_productName").ToString()
                        Dim installPath As String = jsonObj("properties")("installationPath").ToString()

                        Console.WriteLine("VS Version: " & displayName)
                        Console.WriteLine("Install Path: " & installPath)
                        Console.WriteLine("Product Name: " & productName)
                        Console.WriteLine(New String("-"c, 40))
                    Next
                Catch ex As Newtonsoft.Json.JsonException
                    Mlog.WriteLog("解析 JSON 失败：", ex)
                Catch ex As Exception
                    Mlog.WriteLog("解析 Visual Studio 实例信息时发生异常：", ex)
                End Try

            End Using
        Catch ex As Exception
            Mlog.WriteLog("获取 Visual Studio 版本时发生异常：", ex)
        End Try
        ' Returns whatever was collected, even after a parse or process error.
        Return mLs.ToArray()
    End Function

    ''' <summary>
    ''' 获取Sdk版本
    ''' </summary>
    ''' <returns></returns>
    Public Shared Function GetDotNetCoreVersions() As String
        ' Returns the raw standard output of dotnet --list-sdks, one SDK per line. Any failure,
        ' such as dotnet not being found, returns String.Empty without logging, and callers then
        ' parse this as no SDKs.
        Try


            ' Copies the machine and user PATH into this process so that a dotnet installed after
            ' the app started is found without a restart. User-level PATH entries are kept.
            Dim vSystemPath As String = Environment.GetEnvironmentVariable("PATH", EnvironmentVariableTarget.Machine)
            ' When the machine PATH is unavailable, the user PATH is not appended and the process
            ' PATH is left unchanged.
            If Not IsNothing(vSystemPath) Then vSystemPath &= ";" & Environment.GetEnvironmentVariable("PATH", EnvironmentVariableTarget.User)
            If Not IsNothing(vSystemPath) Then Environment.SetEnvironmentVariable("PATH", vSystemPath, EnvironmentVariableTarget.Process)
            Dim psi As New ProcessStartInfo With {.FileName = "dotnet",
            .Arguments = "--list-sdks",
            .UseShellExecute = False,
            .RedirectStandardOutput = True,
            .CreateNoWindow = True}
            ' 加载最新的系统 PATH（适用于刚安装后自动更新）
            If Not IsNothing(vSystemPath) Then psi.Environment("PATH") = vSystemPath
            ' Output is read fully before waiting for exit so that the child cannot stall on a
            ' full pipe.
            Using proc As Process = Process.Start(psi)
                Dim output As String = proc.StandardOutput.ReadToEnd()
                proc.WaitForExit()
                Return output
            End Using
        Catch ex As Exception
            Return String.Empty
        End Try
    End Function

End Class
