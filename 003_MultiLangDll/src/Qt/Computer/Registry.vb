' Reads, writes, deletes and tests Windows registry keys and values addressed by a text path whose
' first segment names a hive, such as "HKEY_LOCAL_MACHINE\SOFTWARE\App". The string-path helpers
' open keys from the static Microsoft.Win32.Registry roots. The "Bit" wrappers pick one registry
' view from the process and OS bitness, and the "ALLBit" wrappers try the view matching the
' process first, then fall back to the other view. Both wrapper families call private 32-bit and
' 64-bit workers. Each worker calls RegistryHiveHandl to turn the leading hive name into a
' RegistryHive and strip it from the path, then opens the base key with RegistryKey.OpenBaseKey.
' The class has no fields. Any RegistryKey returned by OpenProject or a Get...Key method is open,
' and the caller must close it.
Imports Microsoft.Win32

Namespace Qt.Computer
Public Class Registry

    ''' <summary>
    ''' 设置注册表项
    ''' </summary>
    ''' <param name="ProjectName">注册表键的完整路径，格式为：HKEY_LOCAL_MACHINE\SOFTWARE\...</param>
    ''' <param name="ItemName">注册表项，若为空格，则操作键的默认项</param>
    ''' <param name="Value">注册表项的值</param>
    ''' <returns>设置成功返回True，否则返回False</returns>
    Public Shared Function SetRegistryValue(ByVal ProjectName As String, ByVal ItemName As String, ByVal Value As String) As Boolean

        ' Trimming comes before splitting so that outer spaces don't end up in the hive name or
        ' the last segment. " HKEY_CURRENT_USER\Software\App " splits into
        ' {"HKEY_CURRENT_USER","Software","App"}, and RemoveEmptyEntries drops blanks caused by
        ' doubled or trailing backslashes.
        ProjectName = ProjectName.Trim
        '拆分注册表项目
        Dim Adress() As String = ProjectName.Split(New String() {"\"}, StringSplitOptions.RemoveEmptyEntries)
        '拆分失败：项目错误
        If Not (Adress.Count > 0) Then Return False

        '定义子确定位置
        Dim CurKey As RegistryKey = Nothing

        '第一个为项目名，开始遍历
        Select Case Adress(0)

            ' Matching is exact and case-sensitive, so "hkey_current_user" selects no case, CurKey
            ' stays Nothing and the method returns False.
            Case "HKEY_CLASSES_ROOT"
                CurKey = Microsoft.Win32.Registry.ClassesRoot

            Case "HKEY_CURRENT_USER"
                CurKey = Microsoft.Win32.Registry.CurrentUser

            Case "HKEY_LOCAL_MACHINE"
                CurKey = Microsoft.Win32.Registry.LocalMachine

            Case "HKEY_USERS"
                CurKey = Microsoft.Win32.Registry.Users

            Case "HKEY_CURRENT_CONFIG"
                CurKey = Microsoft.Win32.Registry.CurrentConfig

        End Select

        '没有任何有效数据,遍历搜索失败
        If IsNothing(CurKey) Then Return False

        '根目录开始搜索
        CurKey = CurKey.CreateSubKey(ProjectName.Replace(Adress(0) + "\", ""))

        '写入值
        CurKey.SetValue(ItemName, Value, RegistryValueKind.String)
        ' At this point CurKey holds the key returned by CreateSubKey, which creates any missing
        ' keys along the path; for "HKEY_CURRENT_USER\Software\App" that is "Software\App". This
        ' closes that subkey, not the hive root.
        CurKey.Close()

        ' Nothing is caught here, so errors from CreateSubKey or SetValue, such as denied access,
        ' propagate as exceptions instead of returning False.
        Return True
    End Function

    ''' <summary>
    ''' Walks the path one segment at a time with read-only OpenSubKey. Returns "" for a blank path,
    ''' an unknown hive name, any missing segment or a missing value; otherwise returns the value's
    ''' ToString text.
    ''' </summary>
    Public Shared Function GetRegistryValue(ByVal ProjectName As String, ByVal ItemName As String) As String
        ProjectName = ProjectName.Trim

        '拆分注册表项目
        Dim Adress() As String = ProjectName.Split(New String() {"\"}, StringSplitOptions.RemoveEmptyEntries)
        '拆分失败：项目错误
        If Not (Adress.Count > 0) Then Return ""

        '定义Root键位置
        Dim CurKey As RegistryKey = Nothing

        '第一个为项目名，开始遍历
        Select Case Adress(0)

            Case "HKEY_CLASSES_ROOT"
                CurKey = Microsoft.Win32.Registry.ClassesRoot

            Case "HKEY_CURRENT_USER"
                CurKey = Microsoft.Win32.Registry.CurrentUser

            Case "HKEY_LOCAL_MACHINE"
                CurKey = Microsoft.Win32.Registry.LocalMachine

            Case "HKEY_USERS"
                CurKey = Microsoft.Win32.Registry.Users

            Case "HKEY_CURRENT_CONFIG"
                CurKey = Microsoft.Win32.Registry.CurrentConfig

        End Select

        '没有任何有效数据,遍历搜索失败
        If IsNothing(CurKey) Then Return ""

        '遍历子目录
        For i As Integer = 1 To Adress.Count - 1

            '搜索子目录
            Dim NextKey As RegistryKey = CurKey.OpenSubKey(Adress(i))
            ' The key is closed only from the second step onward, because on the first step CurKey
            ' is the shared static hive root and must stay open for later calls.
            If i > 1 Then CurKey.Close()
            CurKey = NextKey

            '搜索失败
            If IsNothing(CurKey) Then Return ""

        Next


        '返回读取的值
        Dim RValue As String = ""

        ' GetValue yields Nothing for a missing value name, which leaves RValue as "". A REG_DWORD
        ' holding 5 comes back as the text "5".
        If Not IsNothing(CurKey.GetValue(ItemName)) Then

            RValue = CurKey.GetValue(ItemName).ToString

        End If

        ' When the path names only a hive, CurKey is still the static root, so it is read from but
        ' not closed.
        If Adress.Count > 1 Then CurKey.Close()

        Return RValue
    End Function
    ''' <summary>
    ''' 判断VC 2010是否安装
    ''' </summary>
    Public Function IsVc2010IsInstall() As Boolean

        ' Returns True as soon as any of three fixed uninstall keys exists; the second GUID is
        ' checked under both SOFTWARE and SOFTWARE\WOW6432Node. Each IsExists call uses its
        ' default of searching both registry views. Unlike the rest of the class, this method is
        ' an instance member.
        If IsExists("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\{1D8E6291-B0D5-35EC-8441-6616F567A0F7}") Then Return True
        If IsExists("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\{F0C3E5D1-1ADE-321E-8167-68EF0DE699A5}") Then Return True
        If IsExists("HKEY_LOCAL_MACHINE\SOFTWARE\WOW6432Node\Microsoft\Windows\CurrentVersion\Uninstall\{F0C3E5D1-1ADE-321E-8167-68EF0DE699A5}") Then Return True

        Return False

    End Function

    ''' <summary>
    ''' 打开指定的注册表项
    ''' </summary>
    Public Shared Function OpenProject(ByVal ProjectName As String) As RegistryKey

        Dim BaseKey As RegistryKey = Nothing


        ' Takes the first run of letters and underscores and upper-cases it, so the hive name is
        ' case-insensitive here, unlike in Get/SetRegistryValue. For
        ' "hkey_local_machine\Software", Root is "HKEY_LOCAL_MACHINE".
        Dim Root As String = Text.RegularExpressions.Regex.Match(ProjectName, "[a-zA-Z_]+").Value.ToUpper

        Select Case Root

            Case "HKEY_CLASSES_ROOT"
                BaseKey = Microsoft.Win32.Registry.ClassesRoot

            Case "HKEY_CURRENT_USER"
                BaseKey = Microsoft.Win32.Registry.CurrentUser

            Case "HKEY_LOCAL_MACHINE"
                BaseKey = Microsoft.Win32.Registry.LocalMachine

            Case "HKEY_USERS"
                BaseKey = Microsoft.Win32.Registry.Users

            Case "HKEY_CURRENT_CONFIG"
                BaseKey = Microsoft.Win32.Registry.CurrentConfig

        End Select

        '出错
        If IsNothing(BaseKey) Then
            ' An unrecognised hive yields Nothing rather than an exception.
            Return Nothing
        End If


        ' Removes the hive name by its length. "HKEY_USERS\S-1\Software" becomes "\S-1\Software",
        ' and the step below drops the leading backslash.
        ProjectName = ProjectName.Substring(Root.Length, ProjectName.Length - Root.Length)
        ' A path that is only the hive name leaves an empty string here, which opens the root
        ' key.
        If ProjectName.StartsWith("\") Then
            ProjectName = ProjectName.Substring(1, ProjectName.Length - 1)
        End If
        ' OpenSubKey opens the key read-only and gives Nothing when it doesn't exist. The caller
        ' owns the returned key and must close it.
        Dim arrKey As RegistryKey = BaseKey.OpenSubKey(ProjectName)

        Return arrKey
    End Function


    ''' <summary>
    ''' Reports whether a key opens at the path, either across both views (the default) or only in
    ''' the single bitness-chosen view. Any key that opens is closed before returning.
    ''' </summary>
    Public Shared Function IsExists(ByVal RegisterFallPath As String, Optional IsX86_X64synVerfiction As Boolean = True) As Boolean

        ' This lookup always searches both views, and its key is closed at once; the lookup below
        ' decides the return value.
        Dim IsHas As Object = Registry.GetALLBitRegistryKey(RegisterFallPath)
        If Not IsNothing(IsHas) Then CType(IsHas, RegistryKey).Close()

        If IsX86_X64synVerfiction Then
            IsHas = Registry.GetALLBitRegistryKey(RegisterFallPath)
        Else
            ' Only one view is searched here. For example, a 32-bit process on 64-bit Windows sees
            ' only the 32-bit view.
            IsHas = Registry.GetBitRegistryKey(RegisterFallPath)
        End If

        If Not IsNothing(IsHas) Then
            CType(IsHas, RegistryKey).Close()
            Return True
        End If

        Return False

    End Function

    ''' <summary>
    ''' Case-insensitive membership test using ToLower. The delete workers call it first because
    ''' DeleteValue(name) throws when the name is absent.
    ''' </summary>
    Private Shared Function GroupInIsExist(ByVal Content() As String, ByVal VName As String) As Boolean

        For Each Item In Content

            If Item.ToLower = VName.ToLower Then Return True

        Next

        Return False

    End Function

#Region "应用程序位数判断机制"

    ''' <summary>
    ''' Picks one view: a 64-bit process uses the 64-bit view, a 32-bit process on 64-bit Windows
    ''' uses the 32-bit view, and a 32-bit OS has a single view, which the Registry64 request opens.
    ''' Returns Nothing when the key is missing.
    ''' </summary>
    Public Shared Function GetBitRegistryAllSubKeyName(ByVal RegisterPath As String) As String()

        If Environment.Is64BitProcess Then Return Get64BitRegistryAllSubKeyName(RegisterPath)

        If Environment.Is64BitOperatingSystem Then
            Return Get32BitRegistryAllSubKeyName(RegisterPath)
        End If
        Return Get64BitRegistryAllSubKeyName(RegisterPath)
    End Function

    ''' <summary>
    ''' Reads a value from the single view chosen by the same bitness rule. Returns Nothing when the
    ''' key or value is missing.
    ''' </summary>
    Public Shared Function GetBitRegistryValue(ByVal RegisterPath As String, ByVal ValueName As String) As Object

        If Environment.Is64BitProcess Then Return Get64BitRegistryValue(RegisterPath, ValueName)
        If Environment.Is64BitOperatingSystem Then
            Return Get32BitRegistryValue(RegisterPath, ValueName)
        End If
        Return Get64BitRegistryValue(RegisterPath, ValueName)
    End Function

    ''' <summary>
    ''' Writes to the single chosen view, creating the key path if needed. KeyValueType defaults to
    ''' String.
    ''' </summary>
    Public Shared Function SetBitRegistryValue(ByVal RegisterPath As String, ByVal ValueName As String, ByVal Value As Object, Optional ByVal KeyValueType As RegistryValueKind = RegistryValueKind.String) As Boolean

        If Environment.Is64BitProcess Then Return Set64BitRegistryValue(RegisterPath, ValueName, Value, KeyValueType)

        If Environment.Is64BitOperatingSystem Then
            Return Set32BitRegistryValue(RegisterPath, ValueName, Value, KeyValueType)
        End If
        Return Set64BitRegistryValue(RegisterPath, ValueName, Value, KeyValueType)
    End Function

    ''' <summary>
    ''' Deletes a value in the single chosen view. Returns True whenever the key opens, even if the
    ''' value was absent.
    ''' </summary>
    Public Shared Function DeleteBitRegistryValue(ByVal RegisterPath As String, ByVal ValueName As String) As Boolean
        If Environment.Is64BitProcess Then Return Delete64BitRegistryValue(RegisterPath, ValueName)
        If Environment.Is64BitOperatingSystem Then
            Return Delete32BitRegistryValue(RegisterPath, ValueName)
        End If
        Return Delete64BitRegistryValue(RegisterPath, ValueName)
    End Function


    ''' <summary>
    ''' Opens a key read-only in the single chosen view. The caller closes it.
    ''' </summary>
    Public Shared Function GetBitRegistryKey(ByVal RegisterPath As String) As RegistryKey
        If Environment.Is64BitProcess Then Return Get64BitRegistryKey(RegisterPath)
        If Environment.Is64BitOperatingSystem Then
            Return Get32BitRegistryKey(RegisterPath)
        End If
        Return Get64BitRegistryKey(RegisterPath)
    End Function

    ''' <summary>
    ''' Deletes a key in the single chosen view. Returns False only when the key or the base key
    ''' doesn't open.
    ''' </summary>
    Public Shared Function DeleteBitRegistryKey(ByVal RegisterPath As String) As Boolean

        If Environment.Is64BitProcess Then Return Delete64BitRegistryKey(RegisterPath)
        If Environment.Is64BitOperatingSystem Then
            Return Delete32BitRegistryKey(RegisterPath)
        End If
        Return Delete64BitRegistryKey(RegisterPath)
    End Function
#End Region

#Region "ALLBit更智能化的判断机制"
    ''' <summary>
    ''' Tries the view that matches the process, then the other view if the first gives Nothing. A
    ''' 32-bit process on a 32-bit OS gets no fallback. In a 64-bit process the OS check always
    ''' passes, so the fallback order is 64-bit view, then 32-bit view.
    ''' </summary>
    Public Shared Function GetALLBitRegistryAllSubKeyName(ByVal RegisterPath As String) As String()


        Dim Ret As Object = Nothing


        If Not Environment.Is64BitProcess Then '32位进程
            Ret = Get32BitRegistryAllSubKeyName(RegisterPath)
            If IsNothing(Ret) Then
                If Environment.Is64BitOperatingSystem Then Ret = Get64BitRegistryAllSubKeyName(RegisterPath)
            End If
        Else
            If Environment.Is64BitOperatingSystem Then
                Ret = Get64BitRegistryAllSubKeyName(RegisterPath)
                If IsNothing(Ret) Then
                    Ret = Get32BitRegistryAllSubKeyName(RegisterPath)
                End If
            End If
        End If

        Return Ret
    End Function


    ''' <summary>
    ''' Falls back when the read gives Nothing, so a value missing in one view is still read from
    ''' the other view even if the key exists in both.
    ''' </summary>
    Public Shared Function GetALLBitRegistryValue(ByVal RegisterPath As String, ByVal ValueName As String) As Object

        Dim Ret As Object = Nothing


        If Not Environment.Is64BitProcess Then '32位进程
            Ret = Get32BitRegistryValue(RegisterPath, ValueName)
            If IsNothing(Ret) Then
                If Environment.Is64BitOperatingSystem Then Ret = Get64BitRegistryValue(RegisterPath, ValueName)
            End If
        Else
            If Environment.Is64BitOperatingSystem Then
                Ret = Get64BitRegistryValue(RegisterPath, ValueName)
                If IsNothing(Ret) Then
                    Ret = Get32BitRegistryValue(RegisterPath, ValueName)
                End If
            End If
        End If

        Return Ret
    End Function


    ''' <summary>
    ''' Falls back only when the first write returns False. The workers do that only when
    ''' OpenBaseKey or CreateSubKey gives Nothing, and exceptions such as denied access propagate
    ''' without trying the other view.
    ''' </summary>
    Public Shared Function SetALLBitRegistryValue(ByVal RegisterPath As String, ByVal ValueName As String, ByVal Value As Object, Optional ByVal KeyValueType As RegistryValueKind = RegistryValueKind.String) As Boolean

        Dim Ret As Object = Nothing


        If Not Environment.Is64BitProcess Then '32位进程
            Ret = Set32BitRegistryValue(RegisterPath, ValueName, Value, KeyValueType)
            If Not Ret AndAlso Environment.Is64BitOperatingSystem Then Ret = Set64BitRegistryValue(RegisterPath, ValueName, Value, KeyValueType)
        Else
            If Environment.Is64BitOperatingSystem Then
                Ret = Set64BitRegistryValue(RegisterPath, ValueName, Value, KeyValueType)
                If Not Ret Then
                    Ret = Set32BitRegistryValue(RegisterPath, ValueName, Value, KeyValueType)
                End If
            End If
        End If

        Return Ret
    End Function


    ''' <summary>
    ''' The delete workers return True whenever the key opens, even if no value was removed, so the
    ''' second view is tried only when the key is missing in the first view.
    ''' </summary>
    Public Shared Function DeleteALLBitRegistryValue(ByVal RegisterPath As String, ByVal ValueName As String) As Boolean

        Dim Ret As Object = Nothing


        If Not Environment.Is64BitProcess Then '32位进程
            Ret = Delete32BitRegistryValue(RegisterPath, ValueName)
            If Not Ret AndAlso Environment.Is64BitOperatingSystem Then Ret = Delete64BitRegistryValue(RegisterPath, ValueName)
        Else
            If Environment.Is64BitOperatingSystem Then
                Ret = Delete64BitRegistryValue(RegisterPath, ValueName)
                If Not Ret Then
                    Ret = Delete32BitRegistryValue(RegisterPath, ValueName)
                End If
            End If
        End If

        Return Ret
    End Function

    ''' <summary>
    ''' Returns an open read-only key from the first view where the path exists, or Nothing if
    ''' neither view has it. The caller closes the key.
    ''' </summary>
    Public Shared Function GetALLBitRegistryKey(ByVal RegisterPath As String) As RegistryKey

        Dim Ret As Object = Nothing

        If Not Environment.Is64BitProcess Then '32位进程
            Ret = Get32BitRegistryKey(RegisterPath)
            If IsNothing(Ret) Then
                If Environment.Is64BitOperatingSystem Then Ret = Get64BitRegistryKey(RegisterPath)
            End If
        Else
            If Environment.Is64BitOperatingSystem Then
                Ret = Get64BitRegistryKey(RegisterPath)
                If IsNothing(Ret) Then
                    Ret = Get32BitRegistryKey(RegisterPath)
                End If
            End If
        End If

        Return Ret
    End Function


    ''' <summary>
    ''' Uses the same ordering as the other ALLBit methods. A worker returns False when the key
    ''' doesn't exist in its view, which triggers the fallback.
    ''' </summary>
    Public Shared Function DeleteALLBitRegistryKey(ByVal RegisterPath As String) As Boolean


        Dim Ret As Object = Nothing

        If Not Environment.Is64BitProcess Then '32位进程
            Ret = Delete32BitRegistryKey(RegisterPath)
            If Not Ret AndAlso Environment.Is64BitOperatingSystem Then Ret = Delete64BitRegistryKey(RegisterPath)
        Else
            If Environment.Is64BitOperatingSystem Then
                Ret = Delete64BitRegistryKey(RegisterPath)
                If Not Ret Then
                    Ret = Delete32BitRegistryKey(RegisterPath)
                End If
            End If
        End If

        Return Ret
    End Function

#End Region

#Region "应用程序位数相同"
    ''' <summary>
    ''' Strips the hive, opens the base key in the 32-bit view and returns the names of the key's
    ''' direct subkeys. Returns Nothing when the key is missing.
    ''' "HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft" resolves to hive LocalMachine and path
    ''' "SOFTWARE\Microsoft".
    ''' </summary>
    Private Shared Function Get32BitRegistryAllSubKeyName(ByVal RegisterPath As String) As String()


        ' LocalMachine remains only when the path's prefix matches no known hive name; the prefix
        ' is still stripped from the path either way.
        Dim Vhive As RegistryHive = RegistryHive.LocalMachine

        ' Both arguments are ByRef, so after this call Vhive holds the parsed hive and
        ' RegisterPath no longer starts with the hive name.
        RegistryHiveHandl(Vhive, RegisterPath)


        Dim Reg32Key As RegistryKey = RegistryKey.OpenBaseKey(Vhive, RegistryView.Registry32)
        If IsNothing(Reg32Key) Then Return Nothing

        Dim Item As RegistryKey = Reg32Key.OpenSubKey(RegisterPath)
        If IsNothing(Item) Then Return Nothing

        Return Item.GetSubKeyNames()

    End Function


    ''' <summary>
    ''' Reads one value from the 32-bit view and closes the subkey before returning. Nothing means
    ''' the key or the value is missing.
    ''' </summary>
    Private Shared Function Get32BitRegistryValue(ByVal RegisterPath As String, ByVal ValueName As String) As Object


        Dim Vhive As RegistryHive = RegistryHive.LocalMachine

        RegistryHiveHandl(Vhive, RegisterPath)

        Dim Reg32Key As RegistryKey = RegistryKey.OpenBaseKey(Vhive, RegistryView.Registry32)
        If IsNothing(Reg32Key) Then Return Nothing

        Dim Item As RegistryKey = Reg32Key.OpenSubKey(RegisterPath)
        If IsNothing(Item) Then Return Nothing

        Dim Hm As Object = Item.GetValue(ValueName)
        Item.Close()


        Return Hm

    End Function


    ''' <summary>
    ''' CreateSubKey opens the key writable and creates any missing keys along the path, so the
    ''' write also succeeds for a new path.
    ''' </summary>
    Private Shared Function Set32BitRegistryValue(ByVal RegisterPath As String, ByVal ValueName As String, ByVal Value As Object,
                                                  Optional ByVal KeyValueType As RegistryValueKind = RegistryValueKind.String) As Boolean

        Dim Vhive As RegistryHive = RegistryHive.LocalMachine
        RegistryHiveHandl(Vhive, RegisterPath)

        Dim Reg32Key As RegistryKey = RegistryKey.OpenBaseKey(Vhive, RegistryView.Registry32)
        If IsNothing(Reg32Key) Then Return False

        Dim Item As RegistryKey = Reg32Key.CreateSubKey(RegisterPath)
        If IsNothing(Item) Then Return False

        Item.SetValue(ValueName, Value, KeyValueType)
        Item.Close()
        Reg32Key.Close()

        Return True

    End Function


    ''' <summary>
    ''' Opens the key writable (second argument True) and deletes the value only if its name is
    ''' present, ignoring case. Returns True whether or not anything was removed.
    ''' </summary>
    Private Shared Function Delete32BitRegistryValue(ByVal RegisterPath As String, ByVal ValueName As String) As Boolean


        Dim Vhive As RegistryHive = RegistryHive.LocalMachine
        RegistryHiveHandl(Vhive, RegisterPath)

        Dim Reg32Key As RegistryKey = RegistryKey.OpenBaseKey(Vhive, RegistryView.Registry32)
        If IsNothing(Reg32Key) Then Return False

        Dim Item As RegistryKey = Reg32Key.OpenSubKey(RegisterPath, True)
        If IsNothing(Item) Then Return False

        If GroupInIsExist(Item.GetValueNames, ValueName) Then

            Item.DeleteValue(ValueName)

        End If

        Return True

    End Function

    ''' <summary>
    ''' Returns the key opened read-only in the 32-bit view, or Nothing. The caller owns the
    ''' returned key.
    ''' </summary>
    Private Shared Function Get32BitRegistryKey(ByVal RegisterPath As String) As RegistryKey


        Dim Vhive As RegistryHive = RegistryHive.LocalMachine
        RegistryHiveHandl(Vhive, RegisterPath)

        Dim Reg32Key As RegistryKey = RegistryKey.OpenBaseKey(Vhive, RegistryView.Registry32)
        If IsNothing(Reg32Key) Then Return Nothing

        Dim Item As RegistryKey = Reg32Key.OpenSubKey(RegisterPath)

        Return Item

    End Function


    ''' <summary>
    ''' First confirms the key exists by opening it read-only, then opens its parent writable and
    ''' deletes the last path segment from there.
    ''' </summary>
    Private Shared Function Delete32BitRegistryKey(ByVal RegisterPath As String) As Boolean


        Dim Vhive As RegistryHive = RegistryHive.LocalMachine
        RegistryHiveHandl(Vhive, RegisterPath)

        Dim Reg32Key As RegistryKey = RegistryKey.OpenBaseKey(Vhive, RegistryView.Registry32)
        If IsNothing(Reg32Key) Then Return False

        Dim Item As RegistryKey = Reg32Key.OpenSubKey(RegisterPath)
        If IsNothing(Item) Then Return False
        Item.Close()

        ' "SOFTWARE\A\B" gives the parent "SOFTWARE\A" and KeyName "B". A subpath with no
        ' backslash has the hive itself as its parent.
        If RegisterPath.Contains("\") Then
            Item = Reg32Key.OpenSubKey(RegisterPath.Substring(0, RegisterPath.LastIndexOf("\")), True)
        Else
            Item = Reg32Key
        End If

        ' LastIndexOf gives -1 when there is no backslash, so the start is 0 and the length is the
        ' whole string. "SOFTWARE\A\B" yields "B", and "App" yields "App".
        Dim KeyName As String = RegisterPath.Substring(RegisterPath.LastIndexOf("\") + 1, RegisterPath.Length - RegisterPath.LastIndexOf("\") - 1)

        ' The False argument makes an already-missing subkey silently succeed. A subkey that still
        ' has children makes DeleteSubKey throw InvalidOperationException.
        Item.DeleteSubKey(KeyName, False)
        Item.Close()


        Return True

    End Function

    ''' <summary>
    ''' Mirrors the 32-bit version but opens the base key with RegistryView.Registry64.
    ''' </summary>
    Private Shared Function Get64BitRegistryAllSubKeyName(ByVal RegisterPath As String) As String()


        Dim Vhive As RegistryHive = RegistryHive.LocalMachine

        RegistryHiveHandl(Vhive, RegisterPath)


        Dim Reg64Key As RegistryKey = RegistryKey.OpenBaseKey(Vhive, RegistryView.Registry64)
        If IsNothing(Reg64Key) Then Return Nothing

        Dim Item As RegistryKey = Reg64Key.OpenSubKey(RegisterPath)
        If IsNothing(Item) Then Return Nothing

        Return Item.GetSubKeyNames()

    End Function


    ''' <summary>
    ''' Reads one value from the 64-bit view and closes the subkey. Nothing means the key or the
    ''' value is missing.
    ''' </summary>
    Private Shared Function Get64BitRegistryValue(ByVal RegisterPath As String, ByVal ValueName As String) As Object


        Dim Vhive As RegistryHive = RegistryHive.LocalMachine

        RegistryHiveHandl(Vhive, RegisterPath)


        Dim Reg64Key As RegistryKey = RegistryKey.OpenBaseKey(Vhive, RegistryView.Registry64)
        If IsNothing(Reg64Key) Then Return Nothing

        Dim Item As RegistryKey = Reg64Key.OpenSubKey(RegisterPath)
        If IsNothing(Item) Then Return Nothing

        Dim Hm As Object = Item.GetValue(ValueName)
        Item.Close()
        Return Hm

    End Function


    ''' <summary>
    ''' Creates any missing keys in the 64-bit view, writes the value, then closes both the subkey
    ''' and the base key.
    ''' </summary>
    Private Shared Function Set64BitRegistryValue(ByVal RegisterPath As String, ByVal ValueName As String, ByVal Value As Object,
                                                  Optional ByVal KeyValueType As RegistryValueKind = RegistryValueKind.String) As Boolean


        Dim Vhive As RegistryHive = RegistryHive.LocalMachine
        RegistryHiveHandl(Vhive, RegisterPath)

        Dim Reg64Key As RegistryKey = RegistryKey.OpenBaseKey(Vhive, RegistryView.Registry64)
        If IsNothing(Reg64Key) Then Return False

        Dim Item As RegistryKey = Reg64Key.CreateSubKey(RegisterPath)
        If IsNothing(Item) Then Return False

        Item.SetValue(ValueName, Value, KeyValueType)
        Item.Close()
        Reg64Key.Close()

        Return True

    End Function


    ''' <summary>
    ''' Opens the key writable in the 64-bit view and deletes the value only when its name is
    ''' present. Returns True whenever the key opens.
    ''' </summary>
    Private Shared Function Delete64BitRegistryValue(ByVal RegisterPath As String, ByVal ValueName As String) As Boolean

        Dim Vhive As RegistryHive = RegistryHive.LocalMachine
        RegistryHiveHandl(Vhive, RegisterPath)

        Dim Reg64Key As RegistryKey = RegistryKey.OpenBaseKey(Vhive, RegistryView.Registry64)
        If IsNothing(Reg64Key) Then Return False

        Dim Item As RegistryKey = Reg64Key.OpenSubKey(RegisterPath, True)
        If IsNothing(Item) Then Return False


        If GroupInIsExist(Item.GetValueNames, ValueName) Then

            Item.DeleteValue(ValueName)

        End If

        Return True

    End Function

    ''' <summary>
    ''' Returns the key opened read-only in the 64-bit view, or Nothing. The caller must close it.
    ''' </summary>
    Private Shared Function Get64BitRegistryKey(ByVal RegisterPath As String) As RegistryKey


        Dim Vhive As RegistryHive = RegistryHive.LocalMachine
        RegistryHiveHandl(Vhive, RegisterPath)

        Dim Reg64Key As RegistryKey = RegistryKey.OpenBaseKey(Vhive, RegistryView.Registry64)
        If IsNothing(Reg64Key) Then Return Nothing

        Dim Item As RegistryKey = Reg64Key.OpenSubKey(RegisterPath)

        Return Item

    End Function


    ''' <summary>
    ''' Same parent-then-child deletion as the 32-bit version, done in the 64-bit view. Only a key
    ''' with no subkeys can be removed.
    ''' </summary>
    Private Shared Function Delete64BitRegistryKey(ByVal RegisterPath As String) As Boolean

        Dim Vhive As RegistryHive = RegistryHive.LocalMachine
        RegistryHiveHandl(Vhive, RegisterPath)

        Dim Reg64Key As RegistryKey = RegistryKey.OpenBaseKey(Vhive, RegistryView.Registry64)
        If IsNothing(Reg64Key) Then Return False

        Dim Item As RegistryKey = Reg64Key.OpenSubKey(RegisterPath)
        If IsNothing(Item) Then Return False
        Item.Close()

        If RegisterPath.Contains("\") Then
            Item = Reg64Key.OpenSubKey(RegisterPath.Substring(0, RegisterPath.LastIndexOf("\")), True)
        Else
            Item = Reg64Key
        End If

        Dim KeyName As String = RegisterPath.Substring(RegisterPath.LastIndexOf("\") + 1, RegisterPath.Length - RegisterPath.LastIndexOf("\") - 1)

        Item.DeleteSubKey(KeyName, False)
        Item.Close()


        Return True

    End Function


    ''' <summary>
    ''' The text before the first backslash is upper-cased and mapped to a RegistryHive; an unknown
    ''' name leaves Vhive unchanged. A path with no backslash makes Substring(0, -1) throw
    ''' ArgumentOutOfRangeException, so callers must pass the form hive\subpath.
    ''' </summary>
    Private Shared Sub RegistryHiveHandl(ByRef Vhive As RegistryHive, ByRef VPath As String)

        Select Case VPath.ToUpper.Substring(0, VPath.IndexOf("\"))


            Case "HKEY_CLASSES_ROOT"

                Vhive = RegistryHive.ClassesRoot

            Case "HKEY_CURRENT_USER"

                Vhive = RegistryHive.CurrentUser

            Case "HKEY_LOCAL_MACHINE"

                Vhive = RegistryHive.LocalMachine

            Case "HKEY_USERS"

                Vhive = RegistryHive.Users

            Case "HKEY_CURRENT_CONFIG"

                Vhive = RegistryHive.CurrentConfig

        End Select

        ' Keeps everything after the first backslash. "hkey_current_user\Software\App" sets
        ' CurrentUser and leaves "Software\App".
        VPath = VPath.Substring(VPath.IndexOf("\") + 1, VPath.Length - VPath.IndexOf("\") - 1)

    End Sub
#End Region
End Class
End Namespace
