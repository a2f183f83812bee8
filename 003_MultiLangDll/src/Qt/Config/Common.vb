' Provides a text-file logger and switching of the program's display language for the current
' thread. TextLog builds each entry with a timestamp and appends it to a file whose name rolls
' over per minute, hour or day, creating the folder when needed and ignoring failures to create it
' or write to it. QtCommon turns an enum member or a culture name into a CultureInfo and applies
' it to the thread's CurrentCulture and CurrentUICulture. It stores that name under a registry
' value kept for each executable, which ReadLangShow reads back to restore the choice. QtCommon
' passes any error to MLog.WriteLog together with a code string, and Common holds a
' case-insensitive suffix lookup over a string array.
Imports System.Globalization
Imports System.IO
Imports System.Reflection
Imports System.Runtime.CompilerServices
Imports MultiLangDll.Qt.Computer
Imports Microsoft.Win32

Namespace Qt.Config
''' <summary>
''' 将日志写入文本文件
''' </summary>
''' <remarks></remarks>
Public Class TextLog
    ''' <summary>
    ''' Field initializers run before either constructor body, so this default (the calling
    ''' assembly's folder plus "log\") is computed even when the second constructor replaces it; it
    ''' is public, and GetSaveFilePath reads it again on every write.
    ''' </summary>
    Public VSaveLogDir As String = IO.Path.GetDirectoryName(Assembly.GetCallingAssembly.Location) & "\log\" '保存路径
    ''' <summary>
    ''' Sets how precise the timestamp in the file name is, and so how often a new file starts; it
    ''' stays Day unless the constructor is given another value.
    ''' </summary>
    Dim VLogFileSaveType As SaveTpye = SaveTpye.Day '文件存储类型
    ''' <summary>
    ''' Put verbatim in front of the timestamp, e.g. "svc_" gives "svc_" plus 8 digits plus ".txt"
    ''' under Day.
    ''' </summary>
    Dim VSaveFilePrefix As String = "" '保存文件前缀

    ''' <summary>
    ''' 默认存储到调用程序所在目录下的log目录
    ''' </summary>
    Sub New()
    End Sub

    ''' <summary>
    ''' 日志文件实例化
    ''' </summary>
    ''' <param name="LogFolder">存储日志文件的目录</param>
    ''' <param name="SaveFilePrefix">存储日志文件前缀</param>
    ''' <param name="SaveIntervalType">存储日志文件目录规则</param>
    Sub New(ByVal LogFolder As String, Optional SaveFilePrefix As String = "", Optional SaveIntervalType As SaveTpye = SaveTpye.Day)
        ' A blank or whitespace-only folder falls back to the same default as the field
        ' initializer; any other string is kept as given, with or without a trailing separator,
        ' because GetSaveFilePath adds one when needed.
        VSaveLogDir = LogFolder
        VLogFileSaveType = SaveIntervalType
        VSaveFilePrefix = SaveFilePrefix
        Try
            If String.IsNullOrWhiteSpace(VSaveLogDir) Then
                VSaveLogDir = IO.Path.GetDirectoryName(Assembly.GetCallingAssembly.Location) & "\log\" '保存路径
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' 用于决定文件存储类型
    ''' </summary>
    ''' <remarks></remarks>
    Enum SaveTpye
        ''' <summary>
        ''' 文件到分钟
        ''' </summary>
        ''' <remarks></remarks>
        Minute = 0
        ''' <summary>
        ''' 文件到小时
        ''' </summary>
        ''' <remarks></remarks>
        Hour = 1
        ''' <summary>
        ''' 文件到天
        ''' </summary>
        ''' <remarks></remarks>
        Day = 2
    End Enum

    ''' <summary>
    ''' 获取文件最终保存路径
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetSaveFilePath() As String
        ' The name is recomputed on every write, so once the clock crosses a period boundary the
        ' next line goes to a new file; the stamp has 12 digits for Minute, 10 for Hour and 8 for
        ' Day. Now.ToString formats with the thread's current culture, whose calendar SetShowLang
        ' can change.
        Dim TT As String = ""
        Select Case VLogFileSaveType
            Case SaveTpye.Minute
                TT = VSaveFilePrefix + Now.ToString("yyyyMMddHHmm") + ".txt"
            Case SaveTpye.Hour
                TT = VSaveFilePrefix + Now.ToString("yyyyMMddHH") + ".txt"
            Case SaveTpye.Day
                TT = VSaveFilePrefix + Now.ToString("yyyyMMdd") + ".txt"
        End Select
        Try
            ' Failures to create the folder are ignored here; the append that follows then fails
            ' and WriteLog swallows that error too, so the line is lost.
            If Not Directory.Exists(VSaveLogDir) Then
                Directory.CreateDirectory(VSaveLogDir)
            End If
        Catch ex As Exception
        End Try

        Dim SaveDir As String = VSaveLogDir
        ' Adds a backslash only when the folder ends with neither separator, e.g. "D:\logs"
        ' becomes "D:\logs\" while "D:\logs/" is left as it is.
        If Not String.IsNullOrEmpty(SaveDir) AndAlso Not SaveDir.EndsWith("\") AndAlso Not SaveDir.EndsWith("/") Then
            SaveDir = SaveDir & "\"
        End If
        Return SaveDir + TT
    End Function

    ''' <summary>
    ''' 写入日志
    ''' </summary>
    ''' <param name="Content"></param>
    ''' <remarks></remarks>
    Public Sub WriteLog(ByVal Content As String)
        ' The 19-character timestamp is padded to 20, so the content starts at column 21. Each
        ' call opens the file, appends and closes it again, and a failed write is dropped without
        ' notice.
        Dim TT As String = Now.ToString("yyyy-MM-dd HH:mm:ss").PadRight(20) + Content + vbCrLf
        Try
            IO.File.AppendAllText(GetSaveFilePath(), TT, System.Text.Encoding.UTF8)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' 打印错误日志
    ''' </summary>
    ''' <param name="PointTitle">打印的标题</param>
    ''' <param name="ex">打印的错误信息</param>
    ''' <remarks></remarks>
    Public Sub WriteLog(ByVal PointTitle As String, ByRef ex As Exception)
        ' The text is built outside the Try, so passing Nothing for ex raises to the caller
        ' instead of being swallowed; the entry holds the title and message on one line, followed
        ' by the stack trace lines.
        Dim TT As String = Now.ToString("yyyy-MM-dd HH:mm:ss").PadRight(20) + PointTitle + ":" + ex.Message + vbCrLf + ex.StackTrace + vbCrLf
        Try
            IO.File.AppendAllText(GetSaveFilePath(), TT, System.Text.Encoding.UTF8)
        Catch ex0 As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same layout as the exception overload but takes a caller-supplied message and no
    ''' stack trace, so each call writes one line unless the text contains its own line breaks.
    ''' </summary>
    Public Sub WriteLog(ByVal PointTitle As String, ByRef ex As String)
        Dim TT As String = Now.ToString("yyyy-MM-dd HH:mm:ss").PadRight(20) + PointTitle + ":" + ex + vbCrLf
        Try
            IO.File.AppendAllText(GetSaveFilePath(), TT, System.Text.Encoding.UTF8)
        Catch ex0 As Exception
        End Try
    End Sub

    ''' <summary>
    ''' 打印一个自定义文字+错误日志
    ''' </summary>
    ''' <param name="PointTitle">打印的标题</param>
    ''' <param name="AppText">自定义文字</param>
    ''' <param name="ex">打印的错误信息</param>
    ''' <remarks></remarks>
    Public Sub WriteLog(ByVal PointTitle As String, ByVal AppText As String, ByRef ex As Exception)
        ' Puts the custom text on the title line, then writes the exception message and stack
        ' trace on the lines that follow.
        Dim TT As String = Now.ToString("yyyy-MM-dd HH:mm:ss").PadRight(20) + PointTitle + ":" + AppText + vbCrLf + ex.Message + vbCrLf + ex.StackTrace + vbCrLf
        Try
            IO.File.AppendAllText(GetSaveFilePath(), TT, System.Text.Encoding.UTF8)
        Catch ex0 As Exception
        End Try
    End Sub

End Class
End Namespace
''' <summary>
''' 设置和读取程序界面显示的语言
''' </summary>
''' <remarks></remarks>
Public Class QtCommon
    ''' <summary>
    ''' SetShowLang(LangNameEnum) uses only the member names: it drops the leading underscore and
    ''' turns underscores into hyphens to form a culture name.
    ''' </summary>
    Public Enum LangNameEnum
        ''' <summary>
        ''' The values start at 2 and each later member takes the previous value plus one, so
        ''' inserting a member shifts every value after it.
        ''' </summary>
        _aa = 2
        _af
        _agq
        _ak
        _am
        _ar
        _arn
        _as
        _asa
        _ast
        _az
        _az_Cyrl
        _az_Latn
        _ba
        _bas
        _be
        _bem
        _bez
        _bg
        _bin
        _bm
        _bm_Latn
        _bn
        _bo
        _br
        _brx
        _bs
        _bs_Cyrl
        _bs_Latn
        _byn
        _ca
        _ccp
        _ccp_Cakm
        _ce
        _ceb
        _ceb_Latn
        _cgg
        _chr
        _chr_Cher
        _co
        _cs
        _cu
        _cy
        _da
        _dav
        _de
        _dje
        _dsb
        _dua
        _dv
        _dyo
        _dz
        _ebu
        _ee
        _el
        _en
        _eo
        _es
        _et
        _eu
        _ewo
        _fa
        _ff
        _ff_Latn
        _fi
        _fil
        _fo
        _fr
        _fur
        _fy
        _ga
        _gd
        _gl
        _gn
        _gsw
        _gu
        _guz
        _gv
        _ha
        _ha_Latn
        _haw
        _he
        _hi
        _hr
        _hsb
        _hu
        _hy
        _ia
        _ibb
        _id
        _ig
        _ii
        _is
        _it
        _iu
        _iu_Cans
        _iu_Latn
        _ja
        _jgo
        _jmc
        _jv
        _jv_Java
        _jv_Latn
        _ka
        _kab
        _kam
        _kde
        _kea
        _khq
        _ki
        _kk
        _kkj
        _kl
        _kln
        _km
        _kn
        _ko
        _kok
        _kr
        _kr_Latn
        _ks
        _ks_Arab
        _ks_Deva
        _ksb
        _ksf
        _ksh
        _ku
        _ku_Arab
        _kw
        _ky
        _la
        _lag
        _lb
        _lg
        _lkt
        _ln
        _lo
        _lrc
        _lt
        _lu
        _luo
        _luy
        _lv
        _mas
        _mer
        _mfe
        _mg
        _mgh
        _mgo
        _mi
        _mk
        _ml
        _mn
        _mn_Cyrl
        _mn_Mong
        _mni
        _moh
        _mr
        _ms
        _mt
        _mua
        _my
        _mzn
        _naq
        _nb
        _nd
        _nds
        _ne
        _nl
        _nmg
        _nn
        _nnh
        _no
        _nqo
        _nr
        _nso
        _nus
        _nyn
        _oc
        _om
        _or
        _os
        _pa
        _pa_Arab
        _pa_Guru
        _pap
        _pl
        _prg
        _prs
        _ps
        _pt
        _quc
        _quc_Latn
        _quz
        _rm
        _rn
        _ro
        _rof
        _ru
        _rw
        _rwk
        _sa
        _sah
        _saq
        _sbp
        _sd
        _sd_Arab
        _sd_Deva
        _se
        _seh
        _ses
        _sg
        _shi
        _shi_Latn
        _shi_Tfng
        _si
        _sk
        _sl
        _sma
        _smj
        _smn
        _sms
        _sn
        _sn_Latn
        _so
        _sq
        _sr
        _sr_Cyrl
        _sr_Latn
        _ss
        _ssy
        _st
        _sv
        _sw
        _syr
        _ta
        _te
        _teo
        _tg
        _tg_Cyrl
        _th
        _ti
        _tig
        _tk
        _tn
        _to
        _tr
        _ts
        _tt
        _twq
        _tzm
        _tzm_Arab
        _tzm_Latn
        _tzm_Tfng
        _ug
        _uk
        _ur
        _uz
        _uz_Arab
        _uz_Cyrl
        _uz_Latn
        _vai
        _vai_Latn
        _vai_Vaii
        _ve
        _vi
        _vo
        _vun
        _wae
        _wal
        _wo
        _xh
        _xog
        _yav
        _yi
        _yo
        _zgh
        _zgh_Tfng
        _zh
        _zh_Hans
        _zh_Hant
        _zu
        ''' <summary>
        ''' These two come after zh_Hant instead of in alphabetical order; they produce "zh-CHS" and
        ''' "zh-CHT".
        ''' </summary>
        _zh_CHS
        _zh_CHT
    End Enum

    ''' <summary>
    ''' 设置显示当前语言的代码,设置后会立刻显示修改后的效果。只会影响自己设置的语言，不会影响系统全局的语言；
    ''' </summary>
    ''' <param name="ShowLang">例如(中文简体 语言代码LangName="zh-Hans") (Language code by 英语 美国 LangName="en-Us")</param>
    ''' <remarks>修改后会立刻看到效果</remarks>
    Public Shared Sub SetShowLang(ByVal ShowLang As LangNameEnum)
        Try
            ' A value the enum does not define gives Nothing here, so the Substring call throws,
            ' and the error is caught and logged.
            Dim V As String = [Enum].GetName(GetType(LangNameEnum), ShowLang)
            ' Example: _az_Cyrl becomes "az_Cyrl" here and "az-Cyrl" on the next line.
            V = V.Substring(1, V.Length - 1)
            V = V.Replace("_", "-")
            SetShowLang(V)
        Catch ex As Exception
            MLog.WriteLog("Er512210802231", ex)
        End Try
    End Sub
    ''' <summary>
    ''' 设置显示当前语言的代码,设置后会立刻显示修改后的效果。只会影响自己设置的语言，不会影响系统全局的语言；
    ''' </summary>
    ''' <param name="ShowLang">例如(中文简体 语言代码LangName="zh-Hans") (Language code by 英语 美国 LangName="en-US")</param>
    ''' <remarks>修改后会立刻看到效果</remarks>
    Public Shared Sub SetShowLang(ByVal ShowLang As String)
        Try
            ' An unknown name makes the constructor throw before either property or the registry
            ' changes, and the error is only logged. Only the calling thread is affected.
            System.Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo(ShowLang)
            System.Threading.Thread.CurrentThread.CurrentUICulture = New CultureInfo(ShowLang)
            ' Because saving comes last, this path only stores names that CultureInfo accepted.
            SysSaveLang(ShowLang)
        Catch ex As Exception
            MLog.WriteLog("Er412210802252", ex)
        End Try
    End Sub
    ''' <summary>
    ''' 读取当前显示的语言
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Sub ReadLangShow()
        Try
            ' The two-letter code of the UI culture, e.g. "en" for en-US, becomes the fallback
            ' when no language has been saved.
            Dim TTT As System.Globalization.CultureInfo = System.Globalization.CultureInfo.CurrentUICulture '获取当前UI的语言区域信息  
            Dim ks As String = SysReadLang(TTT.TwoLetterISOLanguageName)
            ' The name is written back before it is applied, so a first run records the fallback.
            ' If the stored name is not a valid culture, it is saved again, the CultureInfo
            ' constructor throws and logs the error, and the thread keeps its culture.
            SysSaveLang(ks)
            Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo(ks)
            Threading.Thread.CurrentThread.CurrentUICulture = New CultureInfo(ks)
        Catch ex As Exception
            MLog.WriteLog("Er312210802284", ex)
        End Try
    End Sub
    ''' <summary>
    ''' 获取.NET定义的所有语言的名字
    ''' </summary>
    ''' <returns>定义的所有语言的名字</returns>
    ''' <remarks></remarks>
    Public Shared Function GetAllLangName() As String()
        Try
            Dim T As New List(Of String)
            ' Neutral cultures name a language, optionally with a script such as "zh-Hans", but
            ' never a region; the names keep the order that GetCultures returns.
            For Each Kl As Globalization.CultureInfo In System.Globalization.CultureInfo.GetCultures(System.Globalization.CultureTypes.NeutralCultures)
                T.Add(Kl.Name)
            Next
            Return T.ToArray
        Catch ex As Exception
            MLog.WriteLog("Er412210802244", ex)
            ' On failure this returns an empty array instead of Nothing, so callers can loop over
            ' the result without a null check.
            Return New String() {}
        End Try
    End Function

    ''' <summary>
    ''' The key is built from the entry executable's file name without its extension, so each
    ''' program has its own setting, e.g. Foo.exe reads ...\QtMulang\Foo\Set, value SetLang. With no
    ''' entry assembly, Location throws, the error is logged and the default is returned.
    ''' </summary>
    Private Shared Function SysReadLang(Optional ByVal DefaultLangName As String = "zh") As String
        Try
            Dim K As Assembly = Assembly.GetEntryAssembly() 'windows窗体应用
            Dim C As String = Assembly.GetEntryAssembly.Location
            Dim SubMainKey As String = "HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\QtMulang" & "\" & Path.GetFileNameWithoutExtension(C) & "\" & "Set"
            Dim Val As Object = Qt.Computer.Registry.GetALLBitRegistryValue(SubMainKey, "SetLang")
            If Val IsNot Nothing Then
                ' CStr converts whatever value is stored; this method does not check that it is a
                ' valid culture name.
                Return CStr(Val)
            Else
                Return DefaultLangName
            End If
        Catch ex As Exception
            MLog.WriteLog("Er412210802275", ex)
        End Try
        Return DefaultLangName
    End Function
    ''' <summary>
    ''' Uses the same key as SysReadLang, so the next ReadLangShow finds the saved name; if the
    ''' write fails, the error is only logged.
    ''' </summary>
    Private Shared Sub SysSaveLang(ByVal LangName As String)
        Try
            Dim K As Assembly = Assembly.GetEntryAssembly() 'windows窗体应用
            Dim C As String = Assembly.GetEntryAssembly.Location
            Dim SubMainKey As String = "HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\QtMulang" & "\" & Path.GetFileNameWithoutExtension(C) & "\" & "Set"
            Qt.Computer.Registry.SetALLBitRegistryValue(SubMainKey, "SetLang", LangName, RegistryValueKind.String) '保存到注册表
        Catch ex As Exception
            MLog.WriteLog("Er312210802245", ex)
        End Try
    End Sub

End Class

Friend Class Common
    ''' <summary>
    ''' Compares the end of each element without regard to case and stops at the first match,
    ''' replacing VContent through ByRef with the whole element. For example, {"C:\a\Foo.DLL"} with
    ''' "foo.dll" returns True and sets VContent to "C:\a\Foo.DLL". With no match, VContent is
    ''' unchanged and False is returned. ToLower follows the current culture that SetShowLang sets,
    ''' and a Nothing element throws because nothing here is caught.
    ''' </summary>
    Public Shared Function ContentIsExisteArrayIn(ByRef vStr As String(), ByRef VContent As String) As Boolean
        For Each Kl As String In vStr
            If Kl.ToLower.EndsWith(VContent.ToLower) Then
                VContent = Kl
                Return True
            End If
        Next
        Return False
    End Function

End Class
