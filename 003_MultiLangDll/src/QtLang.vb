' Translates user-interface text at run time and stores the program's chosen display language.
' SetShowLang applies a culture to the current thread and as the default for new threads, then
' writes it to a per-user file that SysReadLang and ReadLangShow read back on a later start. F
' hashes the text, or takes a caller-supplied id, and CommonGetResource searches satellite
' resource assemblies in the folder named after the current UI culture for a resource set holding
' that key; when nothing matches, the original text comes back. With EanbledCach on, each resource
' set that gets opened is copied into the shared Module1.MLangInfo collection, so later lookups
' for the same culture skip the assemblies, and SetShowLang empties that collection when the
' language changes. The remaining shared functions are fixed tables that map language codes to
' English, native and Chinese names.
Imports System.Globalization
Imports System.IO
Imports System.Reflection
Imports System.Resources
Imports System.Security.Cryptography
Imports System.Text
Imports System.Threading


Public Class QtLang
    '多语言版本号：20241104
    ''' <summary>
    ''' 是否输出日志，默认不输出，因.NET FrameWork 相应方法在运行出错时会引发异常，正式环境不适应启用日志,(调试 排查环境下使用)
    ''' </summary>
    Public Shared IsOutLog As Boolean = False
    ''' <summary>
    ''' 是否带缓存（开启缓存在多次GetLag的时候可以有效提高速度），默认不带缓存
    ''' </summary>
    Public Shared EanbledCach As Boolean = False
    ''' <summary>
    ''' 当前缓存语言，内部使用，交换直接调用 SetShowLang可进行更换
    ''' </summary>
    Private Shared CachLang As String = ""
    ''' <summary>
    ''' Keyed by the full path of a satellite DLL found in the final directory scan, so each file is
    ''' read and loaded once per process and later scans reuse that Assembly.
    ''' </summary>
    Private Shared LoadedResAsm As New System.Collections.Concurrent.ConcurrentDictionary(Of String, Assembly)
    ''' <summary>
    ''' An instance is needed only for GetNativeName, which is the one member here that is not
    ''' Shared.
    ''' </summary>
    Public Sub New()

    End Sub
    ''' <summary>
    ''' 记录日志
    ''' </summary>
    ''' <param name="Content"></param>
    Private Shared Sub WriteLog(ByVal Content As String)
        Try
            If Not IsNothing(Content) AndAlso Content <> "" AndAlso Not Content.Trim = "" Then

                ' The timestamp is 19 characters, so PadRight(20) adds one space and the message
                ' text starts in the same column on every line.
                Dim Msg As String = Now.ToString("yyyy-MM-dd HH:mm:ss").PadRight(20) & Content & vbCrLf
                File.AppendAllText(GetSaveFilePath(), Msg, System.Text.Encoding.UTF8)
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' 记录日志
    ''' </summary>
    ''' <param name="PointTitle"></param>
    ''' <param name="ex"></param>
    Private Shared Sub WriteLog(ByVal PointTitle As String, ByRef ex As Exception)
        Try
            If Not IsNothing(PointTitle) AndAlso PointTitle <> "" AndAlso Not PointTitle.Trim = "" Then
                Dim Msg As String = Now.ToString("yyyy-MM-dd HH:mm:ss").PadRight(20) & PointTitle & ":" & ex.Message & vbCrLf & ex.StackTrace & vbCrLf
                File.AppendAllText(GetSaveFilePath(), Msg, System.Text.Encoding.UTF8)
            End If
        Catch ex1 As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Chooses how often a new log file is started; GetSaveFilePath switches on one of these
    ''' values.
    ''' </summary>
    Private Enum SaveTpye
        Minute = 0
        Hour = 1
        Day = 2
    End Enum
    ''' <summary>
    ''' 获取日志保存文件
    ''' </summary>
    ''' <returns></returns>
    Private Shared Function GetSaveFilePath() As String
        Dim DirMain As String = ""
        Dim SaveFileName As String = ""
        ' The Select expression is a constant, so only the Hour branch runs. Changing it to Day or
        ' Minute changes how often a new file is started.
        Select Case SaveTpye.Hour
            Case SaveTpye.Day
                SaveFileName = "Mu" & Now.ToString("yyyyMMdd") & ".txt"
            Case SaveTpye.Minute
                SaveFileName = "Mu" & Now.ToString("yyyyMMddhhmm") & ".txt"
            Case SaveTpye.Hour
                ' "HH" is the 24-hour clock, so each hour of the day gets its own file name.
                SaveFileName = "Mu" & Now.ToString("yyyyMMddHH") & ".txt"
        End Select

        Try
            Dim AssemblyEntry As Assembly = Assembly.GetEntryAssembly()
            ' 获取当前执行程序集的完整路径
            Dim assemblyPath As String = System.Reflection.Assembly.GetEntryAssembly().Location
            DirMain = Path.GetDirectoryName(assemblyPath) & "\Log"
            ' The folder is created on first use because AppendAllText does not create missing
            ' directories.
            If Not Directory.Exists(DirMain) Then Directory.CreateDirectory(DirMain)
        Catch ex1 As Exception

        End Try

        Return DirMain & "\" & SaveFileName
    End Function
    ''' <summary>
    ''' 设置程序当前语言
    ''' </summary>
    ''' <param name="ShowLang">语言</param>
    Public Shared Sub SetShowLang(ShowLang As String)
        Try
            Thread.CurrentThread.CurrentCulture = New CultureInfo(ShowLang)
            Thread.CurrentThread.CurrentUICulture = New CultureInfo(ShowLang)
            CultureInfo.DefaultThreadCurrentCulture = New CultureInfo(ShowLang)
            CultureInfo.DefaultThreadCurrentUICulture = New CultureInfo(ShowLang)
            ' Saved only after all four culture assignments have succeeded, so the file never
            ' records a name that CultureInfo rejected.
            SysSaveLang(ShowLang)
            ' Cached entries are keyed only by hash or id, not by language. Clearing here stops
            ' translations loaded for the previous language from being returned for the new one.
            If EanbledCach Then
                CachLang = ShowLang
                Module1.MLangInfo.Clear()
            Else
                ' An empty CachLang turns off the cache check in CommonGetResource, even if the
                ' flag is switched on later.
                CachLang = ""
            End If
        Catch ex As Exception
            If IsOutLog Then WriteLog("Er412210802252", ex)
        End Try
    End Sub
    ''' <summary>
    ''' 读取当前默认
    ''' </summary>
    Public Shared Sub ReadLangShow()
        Try

            ' The file text is used as-is, so it must be exactly a culture name. Anything else
            ' makes CultureInfo throw, and the catch leaves the thread cultures unchanged.
            Dim ashow As String = SysReadLang()
            Thread.CurrentThread.CurrentCulture = New CultureInfo(ashow)
            Thread.CurrentThread.CurrentUICulture = New CultureInfo(ashow)
            CultureInfo.DefaultThreadCurrentCulture = New CultureInfo(ashow)
            CultureInfo.DefaultThreadCurrentUICulture = New CultureInfo(ashow)
        Catch ex As Exception
            If IsOutLog Then WriteLog("Er312210802284", ex)
        End Try
    End Sub
    ''' <summary>
    ''' 获取配置文件 Language，返回ashow 中其中一个 
    ''' </summary>
    Public Shared Function SysReadLang() As String
        ' With no entry assembly, as under some hosting setups, reading Location throws, and the
        ' catch makes the function return "en".
        Try
            Dim AssemblyEntry As Assembly = Assembly.GetEntryAssembly()
            ' 获取当前执行程序集的完整路径
            Dim assemblyPath As String = System.Reflection.Assembly.GetEntryAssembly().Location
            ' The path is "%APPDATA%\<entry file name without extension>\PELBENIASetLang.ini".
            ' Because it sits under the roaming profile folder, each Windows user keeps a
            ' separate choice. SysSaveLang builds the same path, and the two must stay
            ' identical.
            Dim cfile As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\" & Path.GetFileNameWithoutExtension(assemblyPath) & "\PELBENIASetLang.ini"
            If File.Exists(cfile) Then
                Return File.ReadAllText(cfile)
            Else
                ' TwoLetterISOLanguageName drops the region, so a system culture of "de-AT" yields
                ' "de". The value is not checked against GetLangName, so it can be a code outside
                ' that list.
                Return Thread.CurrentThread.CurrentCulture.TwoLetterISOLanguageName
            End If
        Catch ex As Exception
            If IsOutLog Then WriteLog("Er412210802275", ex)
        End Try
        ' Reached only when an exception was caught above.
        Return "en"

    End Function
    ''' <summary>
    ''' 保存当前语言，只内部使用
    ''' </summary>
    ''' <param name="LangName"></param>
    Private Shared Sub SysSaveLang(LangName As String)
        Try
            Dim AssemblyEntry As Assembly = Assembly.GetEntryAssembly()
            ' 获取当前执行程序集的完整路径
            Dim assemblyPath As String = System.Reflection.Assembly.GetEntryAssembly().Location
            Dim cfile As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\" & Path.GetFileNameWithoutExtension(assemblyPath) & "\PELBENIASetLang.ini"
            ' The per-program folder under the roaming profile may not exist on first use, and
            ' WriteAllText would fail without it.
            If Not Directory.Exists(Path.GetDirectoryName(cfile)) Then Directory.CreateDirectory(Path.GetDirectoryName(cfile))
            File.WriteAllText(cfile, LangName, System.Text.Encoding.ASCII)
        Catch ex As Exception
            If IsOutLog Then WriteLog("Er312210802245", ex)
        End Try
    End Sub
    ''' <summary>
    ''' 获取当前可更换的所有语言列表
    ''' </summary>
    ''' <returns></returns>
    Public Shared Function GetAllLangName() As String()
        Return GetLangName()
    End Function
    ''' <summary>
    ''' 获取当前可更换的所有语言列表
    ''' </summary>
    ''' <returns></returns>
    Public Shared Function GetLangName() As String()
        Dim arr2() As String = {"af",
                               "ar",
                               "az",
                               "bg",
                               "bn",
                               "ca",
                               "cs",
                               "cy",
                               "da",
                               "de",
                               "en",
                               "es",
                               "et",
                               "eu",
                               "fa",
                               "fi",
                               "fil", '菲律宾 
                               "fr",
                               "ga",
                               "gl",
                               "gu",
                               "he",
                               "hi",
                               "hr",
                               "hu",
                               "hy", '亚美尼亚语
                               "id",
                               "is",
                               "it",
                               "ja",
                               "ka",
                               "kk",
                               "km",
                               "kn",
                               "ko",
                               "lo",
                               "lt",
                               "lv",
                               "mi",
                               "mk", '马其顿
                               "mr",
                               "ms",
                               "mt",
                               "my", '缅甸语
                               "ne",
                               "nl",
                               "no",
                               "pa",
                               "pl",
                               "ps",
                               "pt",
                               "ro",
                               "ru",
                               "sk",
                               "sl",
                               "so", '索马里语
                               "sq", '阿尔巴尼亚语
                               "sv",'瑞典语
                               "ta",'泰米尔语
                               "te", '泰卢固语
                               "th",'泰语
                               "tk",'土库曼语
                               "tr",'土耳其语
                               "tt",'鞑靼语
                               "ur",'乌尔都语
                               "vi",
                               "zh",
                               "zh-Hant",
                               "zu" '祖鲁语
                                }

        ' Array.Sort on strings uses the current culture's comparison, so only this first group is
        ' ordered, and that order is computed before the second group is added.
        Array.Sort(arr2)
        Dim aList As List(Of String) = arr2.ToList
        Dim arr3() As String = {"ak", 'Akan
                                "byn", '布莱恩语
                                "fy", '弗里斯兰语
                                "gv", '曼恩语
                                "ia", '国际语
                                "kab", '卡拜尔语
                                "ku", '库德语
                                "kw", '康沃尔语
                                "ky",'吉尔吉斯语
                                "lg", '卢干达语
                                "mfe",'毛里求斯法语（路易斯安那
                                "mg", '马达加斯加语
                                "oc", '奥西坦语
                                "pap", '帕皮阿门托语
                                "rn", '基隆迪语
                                "sn", '修纳语
                                "to", '汤加语
                                "ts", '聪加语
                                "tl", '他加禄语(菲律宾语）
                                "bho", '博杰普尔语
                                "am", '阿姆哈拉语(Amharic
                                "su", '巽他语(Sundanese
                                "ber",  '柏柏尔语(Berber
                                "mai", '迈蒂利语(Maithili
                                "ht", '海地克里奥尔(Haitian Creole
                                "ilo", '伊洛克语(Iloko
                                "hil", '希利盖农(印度尼西亚)(Hiligaynon
                                "kg", '刚果(Kongo
                                "war", '瓦雷（菲律宾）(Waray
                                "ace", '亚齐（印度尼西亚）(Achinese
                                "umb", '宗德瓦语(Umbundu
                                "zza" '扎扎其语(Zaza
                                }

        ' The second group is added after the sort and so keeps its declared order.
        aList.AddRange(arr3)

        Return aList.ToArray
    End Function
    ''' <summary>
    ''' 获取语言和本地语言对照
    ''' </summary>
    ''' <param name="Lang"></param>
    ''' <returns>字典 key-本地语言名称，Value-英文名</returns>
    Public Shared Function GetShowName_NativeName(ByVal Lang As String) As Dictionary(Of String, String)
        Dim VDic As Dictionary(Of String, String) = AllLangNativeList.GetShowName_NativeName(Lang)
        If Not IsNothing(VDic) Then
            Return VDic
        Else
            Return Nothing
        End If

    End Function
    ''' <summary>
    ''' 获取语本地言名称和英文名称的名称(用于 界面显示的语言名称）
    ''' </summary>
    ''' <param name="Lang">语言相对名称</param>
    ''' <param name="VEnglisName"></param>
    ''' <returns>返回语言的本地名称 ，找不到返回 VEnglisName</returns>
    Public Shared Function GetShowName_NativeName(ByVal Lang As String, ByVal VEnglisName As String) As String
        Dim VDic As Dictionary(Of String, String) = GetShowName_NativeName(Lang)
        If IsNothing(VDic) Then Return VEnglisName
        If Not VDic.ContainsKey(VEnglisName) Then Return VEnglisName
        Return VDic(VEnglisName)

    End Function
    ''' <summary>
    ''' 获取各语言名称 ,返回是英语名称，一般放在软件参数设置 变量表
    ''' </summary>
    ''' <param name="Lang">语言相对名称</param>
    ''' <returns></returns>
    Public Shared Function GetEnglishName(ByVal Lang As String) As String

        ' The table is rebuilt on every call. Keys must stay unique, because a duplicate Add would
        ' throw ArgumentException on every call. Lookup uses the default string comparer, so case
        ' matters: "zh-Hant" finds "Traditional Chinese", but "zh-hant" does not.
        Dim TmpDic As New SortedDictionary(Of String, String)
        TmpDic.Add("af", "Afrikaans")
        TmpDic.Add("ar", "Arabic")
        TmpDic.Add("az", "Azerbaijani")
        TmpDic.Add("bg", "Bulgarian")
        TmpDic.Add("bn", "Bengali")
        TmpDic.Add("ca", "Catalan")
        TmpDic.Add("cs", "Czech")
        TmpDic.Add("cy", "Welsh")
        TmpDic.Add("da", "Danish")
        TmpDic.Add("de", "German")
        TmpDic.Add("en", "English")
        TmpDic.Add("es", "Spanish")
        TmpDic.Add("et", "Estonian")
        TmpDic.Add("eu", "Basque")
        TmpDic.Add("fa", "Persian")
        TmpDic.Add("fi", "Finnish")
        TmpDic.Add("fil", "Filipino")
        TmpDic.Add("fr", "French")
        TmpDic.Add("ga", "Irish")
        TmpDic.Add("gl", "Galician")
        TmpDic.Add("gu", "Gujarati")
        TmpDic.Add("he", "Hebrew")
        TmpDic.Add("hi", "Hindi")
        TmpDic.Add("hr", "Croatian")
        TmpDic.Add("hu", "Hungarian")
        TmpDic.Add("hy", "Armenian")
        TmpDic.Add("id", "Indonesian")
        TmpDic.Add("is", "Icelandic")
        TmpDic.Add("it", "Italian")
        TmpDic.Add("ja", "Japanese")
        TmpDic.Add("ka", "Georgian")
        TmpDic.Add("kk", "Kazakh")
        TmpDic.Add("km", "Khmer")
        TmpDic.Add("kn", "Kannada")
        TmpDic.Add("ko", "Korean")
        TmpDic.Add("lo", "Lao")
        TmpDic.Add("lt", "Lithuanian")
        TmpDic.Add("lv", "Latvian")
        TmpDic.Add("mi", "Maori")
        TmpDic.Add("mk", "Macedonian")
        TmpDic.Add("mr", "Marathi")
        TmpDic.Add("ms", "Malay")
        TmpDic.Add("mt", "Maltese")
        TmpDic.Add("my", "Burmese")
        TmpDic.Add("ne", "Nepali")
        TmpDic.Add("nl", "Dutch")
        TmpDic.Add("no", "Norwegian")
        TmpDic.Add("pa", "Punjabi")
        TmpDic.Add("pl", "Polish")
        TmpDic.Add("ps", "Pashto")
        TmpDic.Add("pt", "Portuguese")
        TmpDic.Add("ro", "Romanian")
        TmpDic.Add("ru", "Russian")
        TmpDic.Add("sk", "Slovak")
        TmpDic.Add("sl", "Slovenian")
        TmpDic.Add("so", "Somali")
        TmpDic.Add("sq", "Albanian")
        TmpDic.Add("sv", "Swedish")
        TmpDic.Add("ta", "Tamil")
        TmpDic.Add("te", "Telugu")
        TmpDic.Add("th", "Thai")
        TmpDic.Add("tk", "Turkmen")
        TmpDic.Add("tr", "Turkish")
        TmpDic.Add("tt", "Tatar")
        TmpDic.Add("ur", "Urdu")
        TmpDic.Add("vi", "Vietnamese")
        TmpDic.Add("zh", "Chinese")
        TmpDic.Add("zh-Hant", "Traditional Chinese")
        TmpDic.Add("zu", "Zulu")
        '其它语言 因为语言对话框不显示 
        TmpDic.Add("ak", "Akan") '阿坎语
        TmpDic.Add("byn", "Blin") '布莱恩语
        TmpDic.Add("fy", "Western Frisian") '弗里斯兰语
        TmpDic.Add("gv", "Manx") '曼恩语
        TmpDic.Add("ia", "Interlingua") '国际语
        TmpDic.Add("kab", "Kabyle") '卡拜尔语
        TmpDic.Add("ku", "Kurdish") '库德语
        TmpDic.Add("kw", "Cornish") '康沃尔语
        TmpDic.Add("ky", "Kyrgyz") '吉尔吉斯语
        TmpDic.Add("lg", "Ganda") '卢干达语
        TmpDic.Add("mfe", "Morisyen") '毛里求斯法语（路易斯安那）
        TmpDic.Add("mg", "Malagasy") '马达加斯加语
        TmpDic.Add("oc", "Occitan") '奥西坦语
        TmpDic.Add("pap", "Papiamento") '帕皮阿门托语
        TmpDic.Add("rn", "Kirundi") '基隆迪语
        TmpDic.Add("sn", "Shona") '修纳语
        TmpDic.Add("to", "Tongan") '汤加语
        TmpDic.Add("ts", "Tsonga") '聪加语
        TmpDic.Add("tl", "Tagalog") '他加禄语(菲律宾语）
        TmpDic.Add("bho", "Bhojpuri") '博杰普尔语
        TmpDic.Add("am", "Amharic") '阿姆哈拉语(Amharic
        TmpDic.Add("su", "Sundanese") '巽他语(Sundanese
        TmpDic.Add("ber", "Berber") '柏柏尔语(Berber
        TmpDic.Add("mai", "Maithili") '迈蒂利语(Maithili
        TmpDic.Add("ht", "Haitian Creole") '海地克里奥尔(Haitian Creole
        TmpDic.Add("ilo", "Iloko") '伊洛克语(Iloko
        TmpDic.Add("hil", "Hiligaynon") '希利盖农(印度尼西亚)(Hiligaynon
        TmpDic.Add("kg", "Kongo") '刚果(Kongo
        TmpDic.Add("war", "Waray") '瓦雷（菲律宾）(Waray
        TmpDic.Add("ace", "Achinese") '亚齐（印度尼西亚）(Achinese
        TmpDic.Add("umb", "Umbundu") '宗德瓦语(Umbundu
        TmpDic.Add("zza", "Zaza") '扎扎其语(Zaza
        ' Any code not listed returns an empty string, not Nothing.
        If TmpDic.ContainsKey(Lang) Then
            Return TmpDic(Lang)
        Else
            Return ""
        End If
    End Function
    ''' <summary>
    ''' 获取各语言名称 ,返回是本地语言名称，一般放在软件参数设置 变量表
    ''' </summary>
    ''' <param name="Lang">语言相对名称</param>
    ''' <returns></returns>
    Public Shared Function GetDisplayName(ByVal Lang As String) As String
        ' Uses the same codes as GetEnglishName, but the values are each language's name in its
        ' own script. A new language needs an entry here, in GetEnglishName, GetChineseName,
        ' GetEnglishChineseName and GetLangName.
        Dim TmpDic As New SortedDictionary(Of String, String)
        TmpDic.Add("af", "Afrikaans")
        TmpDic.Add("ar", "العربية")
        TmpDic.Add("az", "azərbaycanca")
        TmpDic.Add("bg", "български")
        TmpDic.Add("bn", "বাংলা")
        TmpDic.Add("ca", "català")
        TmpDic.Add("cs", "čeština")
        TmpDic.Add("cy", "Cymraeg")
        TmpDic.Add("da", "dansk")
        TmpDic.Add("de", "Deutsch")
        TmpDic.Add("en", "English")
        TmpDic.Add("es", "español")
        TmpDic.Add("et", "eesti")
        TmpDic.Add("eu", "euskara")
        TmpDic.Add("fa", "فارسی")
        TmpDic.Add("fi", "suomi")
        TmpDic.Add("fil", "Filipino")
        TmpDic.Add("fr", "français")
        TmpDic.Add("ga", "Gaeilge")
        TmpDic.Add("gl", "galego")
        TmpDic.Add("gu", "ગુજરાતી")
        TmpDic.Add("he", "עברית")
        TmpDic.Add("hi", "हिन्दी")
        TmpDic.Add("hr", "hrvatski")
        TmpDic.Add("hu", "magyar")
        TmpDic.Add("hy", "հայերեն") '亚美尼亚语
        TmpDic.Add("id", "Bahasa Indonesia")
        TmpDic.Add("is", "íslenska")
        TmpDic.Add("it", "italiano")
        TmpDic.Add("ja", "日本語")
        TmpDic.Add("ka", "ქართული")
        TmpDic.Add("kk", "қазақ тілі")
        TmpDic.Add("km", "ខ្មែរ")
        TmpDic.Add("kn", "ಕನ್ನಡ")
        TmpDic.Add("ko", "한국어")
        TmpDic.Add("lo", "ລາວ")
        TmpDic.Add("lt", "lietuvių")
        TmpDic.Add("lv", "latviešu")
        TmpDic.Add("mi", "Māori")
        TmpDic.Add("mk", "македонски")
        TmpDic.Add("mr", "मराठी")
        TmpDic.Add("ms", "Bahasa Melayu")
        TmpDic.Add("mt", "Malti")
        TmpDic.Add("my", "ဗမာ") '缅甸语
        TmpDic.Add("ne", "नेपाली")
        TmpDic.Add("nl", "Nederlands")
        TmpDic.Add("no", "norsk")
        TmpDic.Add("pa", "ਪੰਜਾਬੀ")
        TmpDic.Add("pl", "polski")
        TmpDic.Add("ps", "پښتو")
        TmpDic.Add("pt", "português")
        TmpDic.Add("ro", "română")
        TmpDic.Add("ru", "русский")
        TmpDic.Add("sk", "slovenčina")
        TmpDic.Add("sl", "slovenščina")
        TmpDic.Add("so", "Soomaali")
        TmpDic.Add("sq", "shqip")
        TmpDic.Add("sv", "svenska")
        TmpDic.Add("ta", "தமிழ்")
        TmpDic.Add("te", "తెలుగు")
        TmpDic.Add("th", "ไทย")
        TmpDic.Add("tk", "Türkmençe")
        TmpDic.Add("tr", "Türkçe")
        TmpDic.Add("tt", "татарча")
        TmpDic.Add("ur", "اردو")
        TmpDic.Add("vi", "Tiếng Việt")
        TmpDic.Add("zh", "中文")
        TmpDic.Add("zh-Hant", "繁體中文")
        TmpDic.Add("zu", "isiZulu")
        '其它语言 因为语言对话框不显示 
        TmpDic.Add("ak", "Akan") '阿坎语
        TmpDic.Add("byn", "ብሊን") '布莱恩语
        TmpDic.Add("fy", "Frysk") '弗里斯兰语
        TmpDic.Add("gv", "Gaelg") '曼恩语
        TmpDic.Add("ia", "Interlingua") '国际语
        TmpDic.Add("kab", "Taqbaylit") '卡拜尔语
        TmpDic.Add("ku", "Kurdî") '库德语
        TmpDic.Add("kw", "Kernewek") '康沃尔语
        TmpDic.Add("ky", "Кыргызча") '吉尔吉斯语
        TmpDic.Add("lg", "Luganda") '卢干达语
        TmpDic.Add("mfe", "morisyen") '毛里求斯法语（路易斯安那）
        TmpDic.Add("mg", "Malagasy") '马达加斯加语
        TmpDic.Add("oc", "occitan") '奥西坦语
        TmpDic.Add("pap", "Papiamentu") '帕皮阿门托语
        TmpDic.Add("rn", "Ikirundi") '基隆迪语
        TmpDic.Add("sn", "chiShona") '修纳语
        TmpDic.Add("to", "lea fakatonga") '汤加语
        TmpDic.Add("ts", "Xitsonga") '聪加语
        TmpDic.Add("tl", "Tagalog") '他加禄语(菲律宾语）
        TmpDic.Add("bho", "भोजपुरी") '博杰普尔语
        TmpDic.Add("am", "አማርኛ") '阿姆哈拉语(Amharic
        TmpDic.Add("su", "Basa Sunda") '巽他语(Sundanese
        TmpDic.Add("ber", "Tamaziɣt") '柏柏尔语(Berber
        TmpDic.Add("mai", "मैथिली") '迈蒂利语(Maithili
        TmpDic.Add("ht", "Kreyòl ayisyen") '海地克里奥尔(Haitian Creole
        TmpDic.Add("ilo", "Ilokano") '伊洛克语(Iloko
        TmpDic.Add("hil", "Hiligaynon") '希利盖农(印度尼西亚)(Hiligaynon
        TmpDic.Add("kg", "Kikongo") '刚果(Kongo
        TmpDic.Add("war", "Winaray") '瓦雷（菲律宾）(Waray
        TmpDic.Add("ace", "Acèh") '亚齐（印度尼西亚）(Achinese
        TmpDic.Add("umb", "Umbundu") '宗德瓦语(Umbundu
        TmpDic.Add("zza", "Zazaki") '扎扎其语(Zaza
        ' An unknown code returns an empty string, as in GetEnglishName.
        If TmpDic.ContainsKey(Lang) Then
            Return TmpDic(Lang)
        Else
            Return ""
        End If
    End Function
    ''' <summary>
    ''' 获取各语言名称 ,返回是本地语言名称，一般放在软件参数设置 变量表
    ''' </summary>
    ''' <param name="Lang">语言相对名称</param>
    ''' <returns></returns>
    Public Function GetNativeName(ByVal Lang As String) As String
        ' An instance wrapper around the shared GetDisplayName, so it requires an object created
        ' with New.
        Return GetDisplayName(Lang)
    End Function
    ''' <summary>
    ''' 获取各语言名称 ,返回是 中文 名称 ，一般放在软件参数设置 变量表
    ''' </summary>
    ''' <param name="Lang">语言相对名称</param>
    ''' <returns></returns>
    Public Shared Function GetChineseName(ByVal Lang As String) As String
        ' Uses the same code keys and the same empty-string result for unknown codes as
        ' GetEnglishName.
        Dim TmpDic As New SortedDictionary(Of String, String)

        TmpDic.Add("af", "南非荷兰语")
        TmpDic.Add("ar", "阿拉伯语")
        TmpDic.Add("az", "阿塞拜疆语")
        TmpDic.Add("bg", "保加利亚语")
        TmpDic.Add("bn", "孟加拉语")
        TmpDic.Add("ca", "加泰罗尼亚语")
        TmpDic.Add("cs", "捷克语")
        TmpDic.Add("cy", "威尔士语")
        TmpDic.Add("da", "丹麦语")
        TmpDic.Add("de", "德语")
        TmpDic.Add("en", "英语")
        TmpDic.Add("es", "西班牙语")
        TmpDic.Add("et", "爱沙尼亚语")
        TmpDic.Add("eu", "巴斯克语")
        TmpDic.Add("fa", "波斯语")
        TmpDic.Add("fi", "芬兰语")
        TmpDic.Add("fil", "菲律宾语")
        TmpDic.Add("fr", "法语")
        TmpDic.Add("ga", "爱尔兰语")
        TmpDic.Add("gl", "加利西亚语")
        TmpDic.Add("gu", "古吉拉特语")
        TmpDic.Add("he", "希伯来语")
        TmpDic.Add("hi", "印地语")
        TmpDic.Add("hr", "克罗地亚语")
        TmpDic.Add("hu", "匈牙利语")
        TmpDic.Add("hy", "亚美尼亚语")
        TmpDic.Add("id", "印度尼西亚语")
        TmpDic.Add("is", "冰岛语")
        TmpDic.Add("it", "意大利语")
        TmpDic.Add("ja", "日语")
        TmpDic.Add("ka", "格鲁吉亚语")
        TmpDic.Add("kk", "哈萨克语")
        TmpDic.Add("km", "高棉语")
        TmpDic.Add("kn", "卡纳达语")
        TmpDic.Add("ko", "韩语")
        TmpDic.Add("lo", "老挝语")
        TmpDic.Add("lt", "立陶宛语")
        TmpDic.Add("lv", "拉脱维亚语")
        TmpDic.Add("mi", "毛利语")
        TmpDic.Add("mk", "马其顿语")
        TmpDic.Add("mr", "马拉地语")
        TmpDic.Add("ms", "马来语")
        TmpDic.Add("mt", "马耳他语")
        TmpDic.Add("my", "缅甸语")
        TmpDic.Add("ne", "尼泊尔语")
        TmpDic.Add("nl", "荷兰语")
        TmpDic.Add("no", "挪威语")
        TmpDic.Add("pa", "旁遮普语")
        TmpDic.Add("pl", "波兰语")
        TmpDic.Add("ps", "普什图语")
        TmpDic.Add("pt", "葡萄牙语")
        TmpDic.Add("ro", "罗马尼亚语")
        TmpDic.Add("ru", "俄语")
        TmpDic.Add("sk", "斯洛伐克语")
        TmpDic.Add("sl", "斯洛文尼亚语")
        TmpDic.Add("so", "索马里语")
        TmpDic.Add("sq", "阿尔巴尼亚语")
        TmpDic.Add("sv", "瑞典语")
        TmpDic.Add("ta", "泰米尔语")
        TmpDic.Add("te", "泰卢固语")
        TmpDic.Add("th", "泰语")
        TmpDic.Add("tk", "土库曼语")
        TmpDic.Add("tr", "土耳其语")
        TmpDic.Add("tt", "鞑靼语")
        TmpDic.Add("ur", "乌尔都语")
        TmpDic.Add("vi", "越南语")
        TmpDic.Add("zh", "中文")
        TmpDic.Add("zh-Hant", "中文繁体")
        TmpDic.Add("zu", "祖鲁语")
        ' 其他语言 因为语言不在语言选择对话框中显示 '
        TmpDic.Add("ak", "阿肯语") 'Akan
        TmpDic.Add("byn", "比林语") 'Blin
        TmpDic.Add("fy", "西弗里斯语") '弗里斯兰语
        TmpDic.Add("gv", "马恩语") '曼恩语
        TmpDic.Add("ia", "国际语") '国际语
        TmpDic.Add("kab", "卡拜尔语") '卡拜尔语
        TmpDic.Add("ku", "库尔德语") '库德语
        TmpDic.Add("kw", "康沃尔语") '康沃尔语
        TmpDic.Add("ky", "吉尔吉斯语") '吉尔吉斯语
        TmpDic.Add("lg", "卢干达语") '卢干达语
        TmpDic.Add("mfe", "毛里求斯克里奥尔语") '毛里求斯法语（路易斯安那）
        TmpDic.Add("mg", "马尔加什语") '马达加斯加语
        TmpDic.Add("oc", "奥克语") '奥西坦语
        TmpDic.Add("pap", "帕皮阿门托语") '帕皮阿门托语
        TmpDic.Add("rn", "克伦地语") '基隆迪语
        TmpDic.Add("sn", "修纳语") '修纳语
        TmpDic.Add("to", "汤加语") '汤加语
        TmpDic.Add("ts", "聪加语") '聪加语
        TmpDic.Add("tl", "塔加洛语") '他加禄语(菲律宾语）
        TmpDic.Add("bho", "博杰普尔语") '博杰普尔语
        TmpDic.Add("am", "阿姆哈拉语") '阿姆哈拉语(Amharic
        TmpDic.Add("su", "巽他语") '巽他语(Sundanese
        TmpDic.Add("ber", "柏柏尔语") '柏柏尔语(Berber
        TmpDic.Add("mai", "迈蒂利语") '迈蒂利语(Maithili
        TmpDic.Add("ht", "海地克里奥尔语") '海地克里奥尔(Haitian Creole
        TmpDic.Add("ilo", "伊洛卡诺语") '伊洛克语(Iloko
        TmpDic.Add("hil", "希利盖农语") '希利盖农(印度尼西亚)(Hiligaynon
        TmpDic.Add("kg", "刚果语") '刚果(Kongo
        TmpDic.Add("war", "瓦雷语") '瓦雷（菲律宾）(Waray
        TmpDic.Add("ace", "亚齐语") '亚齐（印度尼西亚）(Achinese
        TmpDic.Add("umb", "姆本杜语") '宗德瓦语(Umbundu
        TmpDic.Add("zza", "扎扎其语") '扎扎其语(Zaza
        If TmpDic.ContainsKey(Lang) Then
            Return TmpDic(Lang)
        Else
            Return ""
        End If
    End Function
    ''' <summary>
    ''' 获取各英文 名称 ,返回中文名称  ，一般放在软件参数设置 变量表
    ''' </summary>
    ''' <param name="EnglishName">英文名</param>
    ''' <returns></returns>
    Public Shared Function GetEnglishChineseName(ByVal EnglishName As String) As String
        ' Keyed by the English names that GetEnglishName returns, so
        ' GetEnglishChineseName(GetEnglishName("fr")) gives the Chinese name for French. Keys are
        ' matched exactly and case-sensitively.
        Dim TmpDic As New Dictionary(Of String, String)

        TmpDic.Add("Afrikaans", "南非荷兰语")
        TmpDic.Add("Arabic", "阿拉伯语")
        TmpDic.Add("Azerbaijani", "阿塞拜疆语")
        TmpDic.Add("Bulgarian", "保加利亚语")
        TmpDic.Add("Bengali", "孟加拉语")
        TmpDic.Add("Catalan", "加泰罗尼亚语")
        TmpDic.Add("Czech", "捷克语")
        TmpDic.Add("Welsh", "威尔士语")
        TmpDic.Add("Danish", "丹麦语")
        TmpDic.Add("German", "德语")
        TmpDic.Add("English", "英语")
        TmpDic.Add("Spanish", "西班牙语")
        TmpDic.Add("Estonian", "爱沙尼亚语")
        TmpDic.Add("Basque", "巴斯克语")
        TmpDic.Add("Persian", "波斯语")
        TmpDic.Add("Finnish", "芬兰语")
        TmpDic.Add("Filipino", "菲律宾语")
        TmpDic.Add("French", "法语")
        TmpDic.Add("Irish", "爱尔兰语")
        TmpDic.Add("Galician", "加利西亚语")
        TmpDic.Add("Gujarati", "古吉拉特语")
        TmpDic.Add("Hebrew", "希伯来语")
        TmpDic.Add("Hindi", "印地语")
        TmpDic.Add("Croatian", "克罗地亚语")
        TmpDic.Add("Hungarian", "匈牙利语")
        TmpDic.Add("Armenian", "亚美尼亚语")
        TmpDic.Add("Indonesian", "印度尼西亚语")
        TmpDic.Add("Icelandic", "冰岛语")
        TmpDic.Add("Italian", "意大利语")
        TmpDic.Add("Japanese", "日语")
        TmpDic.Add("Georgian", "格鲁吉亚语")
        TmpDic.Add("Kazakh", "哈萨克语")
        TmpDic.Add("Khmer", "高棉语")
        TmpDic.Add("Kannada", "卡纳达语")
        TmpDic.Add("Korean", "韩语")
        TmpDic.Add("Lao", "老挝语")
        TmpDic.Add("Lithuanian", "立陶宛语")
        TmpDic.Add("Latvian", "拉脱维亚语")
        TmpDic.Add("Maori", "毛利语")
        TmpDic.Add("Macedonian", "马其顿语")
        TmpDic.Add("Marathi", "马拉地语")
        TmpDic.Add("Malay", "马来语")
        TmpDic.Add("Maltese", "马耳他语")
        TmpDic.Add("Burmese", "缅甸语")
        TmpDic.Add("Nepali", "尼泊尔语")
        TmpDic.Add("Dutch", "荷兰语")
        TmpDic.Add("Norwegian", "挪威语")
        TmpDic.Add("Punjabi", "旁遮普语")
        TmpDic.Add("Polish", "波兰语")
        TmpDic.Add("Pashto", "普什图语")
        TmpDic.Add("Portuguese", "葡萄牙语")
        TmpDic.Add("Romanian", "罗马尼亚语")
        TmpDic.Add("Russian", "俄语")
        TmpDic.Add("Slovak", "斯洛伐克语")
        TmpDic.Add("Slovenian", "斯洛文尼亚语")
        TmpDic.Add("Somali", "索马里语")
        TmpDic.Add("Albanian", "阿尔巴尼亚语")
        TmpDic.Add("Swedish", "瑞典语")
        TmpDic.Add("Tamil", "泰米尔语")
        TmpDic.Add("Telugu", "泰卢固语")
        TmpDic.Add("Thai", "泰语")
        TmpDic.Add("Turkmen", "土库曼语")
        TmpDic.Add("Turkish", "土耳其语")
        TmpDic.Add("Tatar", "鞑靼语")
        TmpDic.Add("Urdu", "乌尔都语")
        TmpDic.Add("Vietnamese", "越南语")
        TmpDic.Add("Chinese", "中文")
        TmpDic.Add("Traditional Chinese", "中文繁体")
        TmpDic.Add("Zulu", "祖鲁语")
        ' 其他语言 因为语言不在语言选择对话框中显示 '
        TmpDic.Add("Akan", "阿肯语") 'Akan
        TmpDic.Add("Blin", "比林语") 'Blin
        TmpDic.Add("Western Frisian", "西弗里斯语") '弗里斯兰语
        TmpDic.Add("Manx", "马恩语") '曼恩语
        TmpDic.Add("Interlingua", "国际语") '国际语
        TmpDic.Add("Kabyle", "卡拜尔语") '卡拜尔语
        TmpDic.Add("Kurdish", "库尔德语") '库德语
        TmpDic.Add("Cornish", "康沃尔语") '康沃尔语
        TmpDic.Add("Kyrgyz", "吉尔吉斯语") '吉尔吉斯语
        TmpDic.Add("Ganda", "卢干达语") '卢干达语
        TmpDic.Add("Morisyen", "毛里求斯克里奥尔语") '毛里求斯法语（路易斯安那）
        TmpDic.Add("Malagasy", "马尔加什语") '马达加斯加语
        TmpDic.Add("Occitan", "奥克语") '奥西坦语
        TmpDic.Add("Papiamento", "帕皮阿门托语") '帕皮阿门托语
        TmpDic.Add("Kirundi", "克伦地语") '基隆迪语
        TmpDic.Add("Shona", "修纳语") '修纳语
        TmpDic.Add("Tongan", "汤加语") '汤加语
        TmpDic.Add("Tsonga", "聪加语") '聪加语
        TmpDic.Add("Tagalog", "塔加洛语") '他加禄语(菲律宾语）
        TmpDic.Add("Bhojpuri", "博杰普尔语") '博杰普尔语
        TmpDic.Add("Amharic", "阿姆哈拉语") '阿姆哈拉语(Amharic
        TmpDic.Add("Sundanese", "巽他语") '巽他语(Sundanese
        TmpDic.Add("Berber", "柏柏尔语") '柏柏尔语(Berber
        TmpDic.Add("Maithili", "迈蒂利语") '迈蒂利语(Maithili
        TmpDic.Add("Haitian Creole", "海地克里奥尔语") '海地克里奥尔(Haitian Creole
        TmpDic.Add("Iloko", "伊洛卡诺语") '伊洛克语(Iloko
        TmpDic.Add("Hiligaynon", "希利盖农语") '希利盖农(印度尼西亚)(Hiligaynon
        TmpDic.Add("Kongo", "刚果语") '刚果(Kongo
        TmpDic.Add("Waray", "瓦雷语") '瓦雷（菲律宾）(Waray
        TmpDic.Add("Achinese", "亚齐语") '亚齐（印度尼西亚）(Achinese
        TmpDic.Add("Umbundu", "姆本杜语") '宗德瓦语(Umbundu
        TmpDic.Add("Zaza", "扎扎其语") '扎扎其语(Zaza

        ' The indexer is used without a ContainsKey check. An unknown name, including the empty
        ' string GetEnglishName returns for an unknown code, raises KeyNotFoundException to the
        ' caller.
        Return TmpDic(EnglishName)
    End Function
    ''' <summary>
    ''' 对GetLangName数组 Lang 列表 转化教CultureInfo 列表 已过时,只能返回早期版本支持69中语言区域,因后增加语言有不在微软区域内所以无法返回完全,请使用 GetAllLangName GetEnglishName GetDisplayName 配合使用
    ''' </summary>
    ''' <returns></returns>
    <Obsolete("方法已过时,只能返回早期版本支持69中语言区域,因后增加语言有不在微软区域内所以无法返回完全,请使用 GetAllLangName GetEnglishName GetDisplayName 配合使用")> Public Shared Function GetLangName_CuList() As List(Of CultureInfo)
        ' If any code is not a culture the runtime knows, New CultureInfo throws, and the whole
        ' result becomes Nothing instead of a partial list.
        Try

            Dim ResultVal As New List(Of CultureInfo)
            ' Only the first group of codes is used, so the appended second group never turns into
            ' CultureInfo objects here.
            Dim arr2() As String = GetLangNameOld()

            For Each Lang As String In arr2
                ResultVal.Add(New CultureInfo(Lang))
            Next

            Return ResultVal
        Catch ex1 As Exception
            If IsOutLog Then WriteLog("Er351022303200", ex1)
        End Try
        Return Nothing
    End Function
    ''' <summary>
    ''' 旧版本支持语言
    ''' </summary>
    ''' <returns></returns>
    Private Shared Function GetLangNameOld() As String()
        ' The same sorted first group that GetLangName starts with, without the appended codes.
        Dim arr2() As String = {"af",
                               "ar",
                               "az",
                               "bg",
                               "bn",
                               "ca",
                               "cs",
                               "cy",
                               "da",
                               "de",
                               "en",
                               "es",
                               "et",
                               "eu",
                               "fa",
                               "fi",
                               "fil", '菲律宾 
                               "fr",
                               "ga",
                               "gl",
                               "gu",
                               "he",
                               "hi",
                               "hr",
                               "hu",
                               "hy", '亚美尼亚语
                               "id",
                               "is",
                               "it",
                               "ja",
                               "ka",
                               "kk",
                               "km",
                               "kn",
                               "ko",
                               "lo",
                               "lt",
                               "lv",
                               "mi",
                               "mk", '马其顿
                               "mr",
                               "ms",
                               "mt",
                               "my", '缅甸语
                               "ne",
                               "nl",
                               "no",
                               "pa",
                               "pl",
                               "ps",
                               "pt",
                               "ro",
                               "ru",
                               "sk",
                               "sl",
                               "so", '索马里语
                               "sq", '阿尔巴尼亚语
                               "sv",'瑞典语
                               "ta",'泰米尔语
                               "te", '泰卢固语
                               "th",'泰语
                               "tk",'土库曼语
                               "tr",'土耳其语
                               "tt",'鞑靼语
                               "ur",'乌尔都语
                               "vi",
                               "zh",
                               "zh-Hant",
                               "zu" '祖鲁语
                                }

        Array.Sort(arr2)
        Return arr2
    End Function

    ''' <summary>
    ''' 获取多语言文本
    ''' </summary>
    ''' <param name="VContent">文本</param>
    ''' <returns></returns>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)>
    Public Shared Function F(ByVal VContent As String) As String
        ' Translation is keyed by the text's hash, so the exact text passed in, including
        ' spaces and case, must match the text the resources were built from. The caller's
        ' assembly is taken here, where it is still the program's, not this library.
        Return CommonGetResource(VContent, "", Assembly.GetCallingAssembly)
    End Function
    ''' <summary>
    ''' 获取多语言文本
    ''' </summary>
    ''' <param name="VContent">文本</param>
    ''' <returns></returns>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)>
    Public Shared Function F(VContent As String, DataId As String) As String
        ' A non-blank DataId is used directly as the resource key instead of the hash, so the
        ' resource must hold an entry under that exact id. A blank or whitespace DataId behaves
        ' like the one-argument overload.
        Return CommonGetResource(VContent, DataId, Assembly.GetCallingAssembly)
    End Function
    ''' <summary>
    ''' 获取多语言文本内容
    ''' </summary>
    ''' <param name="VContent">文本内容</param>
    ''' <param name="DataId">数据唯一标识</param>
    ''' <returns></returns>
    Friend Shared Function CommonGetResource(VContent As String, DataId As String, VCallingAssembly As Assembly) As String
        ' Sources are tried in order: the cache; an already loaded satellite of the entry assembly
        ' for the UI culture; the file "<entry folder>\<culture>\<entry name>.resources.dll"; the
        ' same path built from the calling assembly; and finally every *.resources.dll under the
        ' culture folder. In the earlier assembly steps, only a resource whose name ends in
        ' "QMuCustomTran.<culture>.resources" is read. The first source holding the key wins. Any
        ' exception makes the caller's text come back untranslated.
        Try

            ' Nothing, empty or whitespace-only text returns an empty string rather than the
            ' input, so "  " becomes "".
            If IsNothing(VContent) OrElse VContent = "" OrElse VContent.Trim = "" Then
                Return ""
            End If
            Dim MLangMD5 As String = ""
            If IsNothing(DataId) OrElse DataId.Trim = "" Then
                ' GetMd5 produces lowercase hex and ToUpper turns it into uppercase.
                ' ResourceSet.GetString is case-sensitive, so resources must store the
                ' 32-character uppercase form. DataId keys are not changed in case.
                MLangMD5 = GetMd5(VContent).ToUpper()
            Else
                MLangMD5 = DataId
            End If
            ' The UI culture name, such as "de" or "zh-Hant", serves both as the cache language
            ' check and as the culture folder name.
            Dim cshow As String = Thread.CurrentThread.CurrentUICulture.Name
            '判断缓存是否是同一语言
            If CachLang <> "" And CachLang = cshow AndAlso EanbledCach AndAlso Not IsNothing(Module1.MLangInfo) AndAlso Module1.MLangInfo.Count > 0 Then '只要启用缓存

                For Each Info As KeyValuePair(Of String, String) In Module1.MLangInfo
                    If Info.Key = MLangMD5 Then
                        Return Info.Value
                    End If
                Next
            End If


            Dim pShow As String = Thread.CurrentThread.CurrentUICulture.Name
            ' GetEntryAssembly returns Nothing when no managed entry point exists, for example
            ' under ASP.NET hosting. The assembly that called F or Mu is used in that case.
            Dim ValiAsm As Assembly = Assembly.GetEntryAssembly '启动应用程序（入口文件 这个地方会导致vb框应用，运行时没有返回入口应用集，而是运行目录.net 运行时
            If IsNothing(ValiAsm) Then ValiAsm = VCallingAssembly '为空时，表示为asp.net iis部署 
            ' For an entry file "<dir>\Tool.exe" under culture "de", this step looks for
            ' "<dir>\de\Tool.resources.dll".
            Dim _Location As String = ValiAsm.Location

            Dim _directory As String = Path.GetDirectoryName(_Location)
            Dim _AssemblyName As String = ValiAsm.GetName.Name
            '第一种尝试：
            ' _directory，Assembly.GetEntryAssembly,GetCallingAssembly(asp.net 部署,位于bin下面的目录和dll),System.AppDomain.CurrentDomain.BaseDirectory
            Dim amsg As String = _directory & "\" & pShow & "\" & _AssemblyName & ".resources.dll"
            Dim _AssemNoExe As String = _AssemblyName & ".resources"
            Dim _XtrQt As String() = ValiAsm.GetManifestResourceNames
            Dim XQRzFile_old As String = "MultilangTest.Custom.en.resources"
            XQRzFile_old = "QMuCustomTran"
            ' A suffix, such as "QMuCustomTran.de.resources", that ContentIsExisteArrayIn matches
            ' against full manifest resource names.
            Dim XQRzFile As String = "QMuCustomTran." & pShow & ".resources"

            Dim _VAsm As Assembly = Nothing
            Dim _VAsmList As Assembly() = System.AppDomain.CurrentDomain.GetAssemblies
            ' Matches the entry assembly's satellite name and culture case-insensitively among
            ' assemblies already loaded. If several match, the last one in the list is kept.
            For Each _VA_ As Assembly In _VAsmList
                If _VA_.GetName.Name.ToLower = _AssemNoExe.ToLower AndAlso _VA_.GetName.CultureInfo.Name.ToLower = pShow.ToLower Then _VAsm = _VA_
            Next
            If Not IsNothing(_VAsm) Then
                _XtrQt = _VAsm.GetManifestResourceNames
                ' On a match, ContentIsExisteArrayIn rewrites XQRzFile to the full manifest name,
                ' which GetManifestResourceStream needs exactly.
                If Not IsNothing(_XtrQt) AndAlso ContentIsExisteArrayIn(_XtrQt, XQRzFile) Then
                    Using rStream As Stream = _VAsm.GetManifestResourceStream(XQRzFile)
                    Using rResourceReader As ResourceSet = New ResourceSet(rStream)
                    ' Called before the lookup, so with caching on, the whole set is copied even
                    ' when this key is found. Returning inside the Using blocks still disposes the
                    ' set and the stream.
                    UpdateLangInfo(rResourceReader)
                    Dim TVal8 As String = ""
                    TVal8 = rResourceReader.GetString(MLangMD5)
                    ' GetString returns Nothing when the key is absent, and the search moves on.
                    ' If the entry exists but is not a string, it throws, and the outer catch
                    ' returns the original text.
                    If Not IsNothing(TVal8) Then

                        Return TVal8

                    End If
                    End Using
                    End Using

                End If
            End If

            If File.Exists(_directory & "\" & pShow & "\" & _AssemblyName & ".resources.dll") Then
                ' Loads the satellite straight from its path, which covers the case where the
                ' runtime had not loaded it already.
                _VAsm = Assembly.LoadFrom(_directory & "\" & pShow & "\" & _AssemblyName & ".resources.dll")
                _XtrQt = _VAsm.GetManifestResourceNames
                ' Reset because the previous step may have replaced XQRzFile with another
                ' assembly's full resource name.
                XQRzFile = "QMuCustomTran." & pShow & ".resources"
                If Not IsNothing(_XtrQt) AndAlso ContentIsExisteArrayIn(_XtrQt, XQRzFile) Then
                    Using rStream As Stream = _VAsm.GetManifestResourceStream(XQRzFile)
                    Using rResourceReader As ResourceSet = New ResourceSet(rStream)
                    UpdateLangInfo(rResourceReader)
                    Dim TVal8 As String = ""
                    TVal8 = rResourceReader.GetString(MLangMD5)
                    If Not IsNothing(TVal8) Then

                        Return TVal8

                    End If
                    End Using
                    End Using

                End If
            End If
            ' This block always runs. From here the name, directory and paths come from the
            ' assembly that called F or Mu instead of the entry assembly.
            If True Then
                ValiAsm = VCallingAssembly '为空时，表示为asp.net iis部署 
                _Location = ValiAsm.Location
                _directory = Path.GetDirectoryName(_Location)
                _AssemblyName = ValiAsm.GetName.Name
                amsg = _directory & "\" & pShow & "\" & _AssemblyName & ".resources.dll"
                _AssemNoExe = _AssemblyName & ".resources"
            End If
            ' If the calling assembly's folder has no satellite, the folder switches to the entry
            ' assembly's, or to this library's when there is no entry assembly, while keeping the
            ' calling assembly's name. A library "Lib" loaded from elsewhere is then looked up as
            ' "<entry folder>\<culture>\Lib.resources.dll".
            If Not File.Exists(_directory & "\" & pShow & "\" & _AssemblyName & ".resources.dll") Then

                Dim ValiAsm1 As Assembly = Assembly.GetEntryAssembly '启动应用程序（入口文件）（）
                If IsNothing(ValiAsm1) Then ValiAsm1 = Assembly.GetExecutingAssembly '获取定义了正在执行的代码的程序集（本函数与上面方法相同，所以再不变化时，不可能会执行到这段代码）
                If Not IsNothing(ValiAsm1) Then
                    _Location = ValiAsm1.Location
                    _directory = Path.GetDirectoryName(_Location)
                    amsg = _directory & "\" & pShow & "\" & _AssemblyName & ".resources.dll"
                End If

            End If

            If File.Exists(_directory & "\" & pShow & "\" & _AssemblyName & ".resources.dll") Then
                _VAsm = Assembly.LoadFrom(_directory & "\" & pShow & "\" & _AssemblyName & ".resources.dll")
                _XtrQt = _VAsm.GetManifestResourceNames
                XQRzFile = "QMuCustomTran." & pShow & ".resources"
                If ContentIsExisteArrayIn(_XtrQt, XQRzFile) Then
                    Using rStream As Stream = _VAsm.GetManifestResourceStream(XQRzFile)
                    Using rResourceReader As ResourceSet = New ResourceSet(rStream)
                    UpdateLangInfo(rResourceReader)
                    Dim TVal8 As String = ""
                    TVal8 = rResourceReader.GetString(MLangMD5)
                    If Not IsNothing(TVal8) Then

                        Return TVal8

                    End If
                    End Using
                    End Using

                End If
            End If
            ' Chooses the folder for the final scan: the entry assembly's folder, or this
            ' library's when there is none. _AssemblyName is reused to hold that directory path.
            Dim VlaiAsm2 As Assembly = Assembly.GetEntryAssembly
            If IsNothing(VlaiAsm2) Then
                VlaiAsm2 = Assembly.GetExecutingAssembly
                If IsNothing(VlaiAsm2) Then VlaiAsm2 = Assembly.GetCallingAssembly
            End If
            _AssemblyName = IO.Path.GetDirectoryName(VlaiAsm2.Location)


            ' Scans the culture folder and, through AllDirectories, every subfolder below it.
            If Directory.Exists(_AssemblyName & "\" & pShow) Then

                ' This step takes satellites of any name and, inside each, every manifest
                ' resource, not only the QMuCustomTran ones. Which file wins when several hold the
                ' key depends on the order GetFiles returns.
                For Each strpath As String In Directory.GetFiles(_AssemblyName & "\" & pShow, "*.resources.dll", SearchOption.AllDirectories)

                    Try
                        ' Loads from the file's bytes the first time a path is seen. Under
                        ' concurrent calls the factory may run twice for one path, but the
                        ' dictionary keeps a single Assembly. A failure in one file is logged if
                        ' enabled, and the scan moves on to the next file.
                        Dim _VAsm1 = LoadedResAsm.GetOrAdd(strpath, Function(p) Assembly.Load(File.ReadAllBytes(p)))
                        Dim _XtrQt1 As String() = _VAsm1.GetManifestResourceNames
                        If IsNothing(_XtrQt1) Then Continue For
                        For Each Item1 As String In _XtrQt1
                            Using rStream As Stream = _VAsm1.GetManifestResourceStream(Item1)
                            ' A manifest resource that is not in .resources format makes this
                            ' constructor throw. The per-file catch then skips that file's
                            ' remaining resources.
                            Using rResourceReader As ResourceSet = New ResourceSet(rStream)
                            UpdateLangInfo(rResourceReader)
                            Dim TVal As String = ""
                            TVal = rResourceReader.GetString(MLangMD5)
                            If Not IsNothing(TVal) Then

                                Return TVal

                            End If
                            End Using
                            End Using
                        Next
                    Catch ex As Exception
                        If IsOutLog Then WriteLog("Er317020802294", ex)
                    End Try

                Next

            End If


            ' No source held the key, so the caller shows the untranslated text.
            Return VContent
        Catch ex As Exception
            If IsOutLog Then WriteLog("Er512210802282", ex)
            ' Any failure during the search also returns the caller's text, so the user still sees
            ' something readable.
            Return VContent
        End Try
    End Function
    ''' <summary>
    ''' 更新Cach缓存字典
    ''' </summary>
    ''' <param name="VSet_"></param>
    Private Shared Sub UpdateLangInfo(ByRef VSet_ As ResourceSet)
        ' With caching off, sets are never copied, so the cache stays empty.
        If Not EanbledCach Then Exit Sub '没有开启缓存
        Try
            Dim VResourceSet As ResourceSet = VSet_
            ' Copies each entry whose key is not yet in the collection, so the first value seen
            ' for a key is kept. Sets from any assembly or culture are merged, so correctness
            ' depends on SetShowLang clearing the collection on a language change.
            Dim VEnumerator As IDictionaryEnumerator = VResourceSet.GetEnumerator()

            VEnumerator.Reset()
            While VEnumerator.MoveNext()
                ' Entries with a Nothing key or value are skipped. Non-string values are stored as
                ' their ToString text.
                If IsNothing(VEnumerator.Key) OrElse IsNothing(VEnumerator.Value) Then Continue While
                Dim vexist As Boolean = False
                ' A linear scan for each resource entry, so copying n entries costs on the order
                ' of n squared comparisons.
                For Each vItem As KeyValuePair(Of String, String) In Module1.MLangInfo
                    If vItem.Key = VEnumerator.Key.ToString Then
                        vexist = True
                        Exit For
                    End If
                Next
                If Not vexist Then Module1.MLangInfo.Add(New KeyValuePair(Of String, String)(VEnumerator.Key.ToString, VEnumerator.Value.ToString))
            End While
        Catch ex As Exception
            If IsOutLog Then WriteLog("Er512210802212", ex)
        End Try
    End Sub
    ''' <summary>
    ''' 获取文本 Md5
    ''' </summary>
    ''' <param name="EncryptString"></param>
    ''' <returns></returns>
    Private Shared Function GetMd5(ByVal EncryptString As String) As String
        ' Nothing returns an empty string, and any hashing failure is also turned into an empty
        ' string instead of an exception.
        Try
            If IsNothing(EncryptString) Then Return ""
            Dim enByte As Byte() = New Text.UTF8Encoding().GetBytes(EncryptString)
            Dim result As Byte() = HashAlgorithm.Create("MD5").ComputeHash(enByte)
            Dim tstr As String = ""
            ' An MD5 digest is 16 bytes, and "x2" writes each as two lowercase hex digits, giving
            ' 32 characters.
            For I As Integer = 0 To 15
                tstr += result(I).ToString("x2")
            Next
            Return tstr
        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' 检测文本是否存在于数组中，存在则把VContent截取成数组文本
    ''' </summary>
    ''' <param name="vStr"></param>
    ''' <param name="VContent"></param>
    ''' <returns></returns>
    Private Shared Function ContentIsExisteArrayIn(ByRef vStr() As String, ByRef VContent As String) As Boolean
        ' A case-insensitive suffix match. For example, "QMuCustomTran.de.resources" matches
        ' "App.QMuCustomTran.de.resources", returns True, and rewrites the caller's variable to
        ' the full name. On no match the variable is left as it was. vStr must not be Nothing, or
        ' For Each throws.
        For Each Voneitem As String In vStr
            If Voneitem.ToLower.EndsWith(VContent.ToLower) Then
                VContent = Voneitem
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' 清除缓存
    ''' </summary>
    ''' <param name="VContent"></param>
    Public Shared Sub Cach_Clear(ByVal VContent As String)
        ' The parameter is ignored and the whole cache is emptied. CachLang is left as is, so with
        ' caching on the collection refills on the next assembly reads.
        Try
            Module1.MLangInfo.Clear()
        Catch ex As Exception
            If IsOutLog Then WriteLog("Er047091303240", ex)
        End Try

    End Sub
    ''' <summary>
    ''' 返回已缓存数据
    ''' </summary>
    ''' <param name="VContent"></param>
    ''' <returns></returns>
    Public Shared Function Cach_Get(ByVal VContent As String) As List(Of KeyValuePair(Of String, String))
        ' Returns the shared collection itself, not a copy, so anything the caller adds or removes
        ' changes later cached lookups. The parameter is ignored.
        Return Module1.MLangInfo

    End Function

End Class
