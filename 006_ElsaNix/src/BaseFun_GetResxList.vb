' Extends BaseFun with the steps that gather Windows Forms resx translation work.
' WindowsForms_GetThResxFileList maps each eligible target language folder to its resx file paths.
' WindowsForms_GetAllThXmlNode then loads each of those files and produces one record per selected
' node, keyed by file path. Other helpers save an XML document, run sn.exe to create a key file,
' and read the resx project file path from a project XML file. All of them rely on the
' module-level MConfig, MShowInfo and Mlog.
Imports System.IO
Imports System.Text
Imports System.Web
Imports System.Windows.Forms
Imports System.Xml
Imports MultiLangDll
Imports NetConfig

Partial Public Class BaseFun
    ''' <summary>
    ''' 获取资源列表内容
    ''' </summary>
    ''' <returns></returns>
    Public Function WindowsForms_GetThResxFileList() As Dictionary(Of String, List(Of String))

        Dim VBack As New Dictionary(Of String, List(Of String))
        ' Lowercases a separate array so the comparisons below are case-insensitive; a zero-length
        ' language list gives an empty array, and no language is then accepted.
        Dim langList(QtLang.GetAllLangName.Count - 1) As String
        Array.Copy(QtLang.GetAllLangName, langList, QtLang.GetAllLangName.Length) '' 复制到新数组

        For va_ = 0 To langList.Count - 1
            langList(va_) = langList(va_).ToLower
        Next

        Dim vLangDir As String = String.Format("{0}\", MConfig.GetLangDirPath)
        ' The configured target languages are pipe-separated and empty entries are dropped, so
        ' "en|ja||fr" yields en, ja and fr.
        Dim pLangGenArray As String() = MConfig.LangGenLang.Split(New String() {"|"}, StringSplitOptions.RemoveEmptyEntries)

        For Each pLangGen In pLangGenArray
            Dim vLangGenName As String = MConfig.GetLangDirPath & "\" & pLangGen

            ' A language is skipped when it is not a known language, when its folder is missing,
            ' when it equals the source language, or when it is on the excluded-language list.
            If Not langList.Contains(pLangGen.ToLower) Then
                Continue For
            End If

            If Not My.Computer.FileSystem.DirectoryExists(vLangGenName) Then
                Continue For
            End If
            If pLangGen.ToLower = MConfig.LangSourcesLang.ToLower Then
                Continue For
            End If
            If BaseAssData.ThLangVerifyAssItemIsExists(pLangGen) Then
                Continue For
            End If
            Dim vResxFileList As New List(Of String)
            For Each V_File In IO.Directory.GetFiles(vLangGenName, "*.resx", IO.SearchOption.AllDirectories)
                '' => 未启用用户自定义Resx时，排除CodeScanResx文件
                If Not TaskCommon.IsEnabledUseUserCustomResx = True Then
                    ' Unless user custom resx is enabled, a file whose name ends with the scan
                    ' resource name plus ".resx" is dropped, compared case-insensitively.
                    If V_File.ToLower.EndsWith(MConfig.ScanCustom_ResourcesName.ToString.ToLower & ".resx".ToLower) Then
                        Continue For
                    End If
                End If
                '' => 排除用户自定义屏蔽的如main窗体的界面文件的resx综合
                If Not BaseAssData.ThVerifyAssItemIsExists(V_File.Replace(vLangDir, String.Empty)) = True Then
                    If MConfig.ResxThAssMulangResxFile = True Then
                        ' When this setting is on, files recognised as multi-language resx files
                        ' are also left out.
                        If TaskCommon.IsMuLangResxFile(V_File) = True Then
                            Continue For
                        End If
                    End If
                    vResxFileList.Add(V_File)
                End If
            Next
            ' A language gets an entry even when no files qualified; the same language listed
            ' twice in the configuration makes Add throw.
            VBack.Add(pLangGen, vResxFileList)
        Next
        Return VBack
    End Function


    Public Function ResxXmlSaveToFile(ByVal VSavePath As String, ByRef VXmlDoc As Xml.XmlDocument) As Boolean
        ' Passing Nothing for the error slot means no error message comes back to this caller.
        Return ResxSaveXmlToFile(VSavePath, VXmlDoc, Nothing)
    End Function
    Public Function ResxSaveXmlToFile(ByVal VSavePath As String, ByRef VXmlDoc As Xml.XmlDocument, ByRef ReturnErrorInfo As String) As Boolean
        MShowInfo.Show(InfoType.InnerLogInfo, "开始保存Xml文件...".Mu)
        Try
            Dim VSaveXmlDoc As New XmlDocument
            VXmlDoc.Save(VSavePath)
            ' The shown path drops the project configuration folder, so the user sees a path
            ' relative to the project.
            MShowInfo.Show(InfoType.SuccessOrNotice, "Xml文件保存成功：...".Mu & VSavePath.Replace(IO.Path.GetDirectoryName(MConfig.GetProjectConfigFilePath), String.Empty))
            Mlog.WriteLog("Xml文件保存成功：...".Mu & VSavePath, Qt.Config.TextLog.ShowLogType.Normal)
            Return True
        Catch ex As Exception
            ' The message is written back only when the caller passed a non-Nothing string, for
            ' example String.Empty.
            If Not IsNothing(ReturnErrorInfo) Then
                ReturnErrorInfo = ex.Message
            End If

            Mlog.WriteLog("产生异常：Xml文件保存失败", ex, Qt.Config.TextLog.ShowLogType.Min)
            MShowInfo.Show(InfoType.ErrorOrFail, "Xml文件保存失败...".Mu & ex.Message)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' 创建Assembly.snk文件到目标路径
    ''' </summary>
    ''' <param name="VSnkSaveFile"></param>
    ''' <returns></returns>
    Public Function Snk_Generate(ByVal VSnkSaveFile As String) As Boolean
        Try
            MShowInfo.Show(InfoType.InnerLogInfo, "开始创建Snk强类型密钥文件....".Mu)
            Dim sn As String = Application.StartupPath & "\sn.exe"
            ' Runs sn.exe from the application folder with -k to write a new key pair. The tool
            ' path and the target are quoted so either may contain spaces; cmd /c strips the outer pair.
            Dim v As String = String.Format("""""{0}"" -k ""{1}""""", sn, VSnkSaveFile)
            ' True means only that the command call did not throw; the key file's presence is not
            ' checked here.
            Qt.Computer.Cmd.ConsoleOutput.ExcuteCmd(v)
            MShowInfo.Show(InfoType.InnerLogInfo, "Snk强类型密钥文件Assembly.snk创建完成： ".Mu & VSnkSaveFile)
            Return True
        Catch ex As Exception
            Mlog.WriteLog("创建Snk强类型密钥文件失败", ex, Qt.Config.TextLog.ShowLogType.Normal)
            MShowInfo.Show(InfoType.ErrorOrFailDialog, "创建Snk强类型密钥文件失败: ".Mu & ex.Message)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' 获取Sng工程文件信息
    ''' </summary>
    ''' <param name="VProjectFile"></param>
    ''' <param name="vConfig"></param>
    ''' <returns></returns>
    Overloads Shared Function GetSngInfo(ByVal VProjectFile As String, ByRef vConfig As BaseConfig) As Boolean
        Dim VXmlDoc As New XmlDocument
        ' There is no Try here, so a missing file or malformed XML raises an exception to the
        ' caller instead of returning False.
        VXmlDoc.LoadXml(File.ReadAllText(VProjectFile, Encoding.UTF8))
        Dim VXmlNodeList As XmlNodeList = VXmlDoc.GetElementsByTagName("ProjectType")
        If VXmlNodeList.Count > 0 Then
            If VXmlNodeList(0).InnerText.ToLower = "WindowsForms".ToLower Then

                Dim t_ As String = Path.GetDirectoryName(VProjectFile)
                VXmlNodeList = VXmlDoc.GetElementsByTagName("ProjectFile")
                If VXmlNodeList.Count > 0 Then
                    ' ProjectFile is resolved against the project file's folder: a project at
                    ' C:\p\a.xml naming "x.sng" gives C:\p\x.sng.
                    t_ = t_ & "\" & VXmlNodeList(0).InnerText
                    If Not IO.File.Exists(t_) Then
                        Return False
                    End If
                    ' The path is stored before the extension test, so an existing non-.sng file
                    ' is still recorded even though False is returned.
                    vConfig.GetSngFilePath = t_
                    If Path.GetExtension(t_).ToLower = ".sng" Then


                        Return True
                    Else
                        Return False
                    End If

                Else
                    Return False
                End If
            Else
                Return False
            End If


        Else
            Return False
        End If


    End Function
    ''' <summary>
    ''' 获取所有的代码内的翻译列表
    ''' </summary>
    ''' <param name="VResxFileList"></param>
    ''' <returns></returns>
    Public Function WindowsForms_GetAllThXmlNode(ByRef VResxFileList As Dictionary(Of String, List(Of String))) As Dictionary(Of String, WindowsForms_ResxInfo)

        Dim T_ As New Dictionary(Of String, WindowsForms_ResxInfo)
        For Each VKey In VResxFileList
            For Each VFile In VKey.Value
                Dim V_WindowsForms_ResxInfo As New WindowsForms_ResxInfo
                V_WindowsForms_ResxInfo.XmlDocFilePath = VFile
                V_WindowsForms_ResxInfo.XmlDoc = New Xml.XmlDocument
                ' Each resx file is read as UTF-8; a parse error stops the whole collection.
                V_WindowsForms_ResxInfo.XmlDoc.LoadXml(File.ReadAllText(VFile, Encoding.UTF8))
                ' Which nodes count as translatable is decided by GetResxAllowSynTypeThList; the
                ' count is cached alongside.
                V_WindowsForms_ResxInfo.XmlNodeList = BaseTask.ResxFileAllowSynType.GetResxAllowSynTypeThList(V_WindowsForms_ResxInfo.XmlDoc)
                V_WindowsForms_ResxInfo.XmlNodeListCount = V_WindowsForms_ResxInfo.XmlNodeList.Count
                V_WindowsForms_ResxInfo.ThNodeList = New List(Of WindowsForms_ThXmlNode)
                For Each Xn As Xml.XmlNode In V_WindowsForms_ResxInfo.XmlNodeList
                    Dim VThNode As New WindowsForms_ThXmlNode
                    VThNode.FilePath = VFile
                    ' Holds the live node of the loaded document, so edits made through it reach
                    ' XmlDoc and can be written out with ResxSaveXmlToFile.
                    VThNode.XmlNode = Xn
                    ' Reads the attribute named by BaseConst.GetXmlAttName and HTML-decodes it, so
                    ' "&amp;" becomes "&"; a node without that attribute throws.
                    VThNode.XmlNodeInnerText = HttpUtility.HtmlDecode(Xn.Attributes(BaseConst.GetXmlAttName).Value)
                    VThNode.VSourcesLang = MConfig.LangSourcesLang
                    VThNode.VTagLang = VKey.Key
                    ' Counts UTF-8 bytes rather than characters: "Menu" gives 4 and "菜单" gives 6.
                    VThNode.SouceCharLong = Encoding.UTF8.GetByteCount(VThNode.XmlNodeInnerText)
                    V_WindowsForms_ResxInfo.ThNodeList.Add(VThNode)
                Next
                ' Keys are file paths, so the same path listed under two languages makes Add
                ' throw.
                T_.Add(VFile, V_WindowsForms_ResxInfo)
            Next
        Next

        Return T_
    End Function
End Class
