' Reads, writes and deletes Windows registry keys and values that are addressed by full path
' strings. In each path, the first segment, up to the separator returned by StringDecoder._269(),
' names a hive. The 32-bit and 64-bit helpers pass the path through RegistryHiveHandl, which turns
' that leading segment into a RegistryHive and leaves the rest as the subkey path; they then open
' the base key in an explicit RegistryView. The public "Bit" members pick one view from the
' process and OS bitness, while the "ALLBit" members try the process's own view first and fall
' back to the other view when the first attempt returns Nothing or False. SetRegistryValue,
' GetRegistryValue and OpenProject resolve the hive themselves and use the static hive keys in the
' process's default view.
Imports System.Text.RegularExpressions
Imports Microsoft.Win32

Namespace Qt.Computer
''' <summary>
''' This class shares its name with Microsoft.Win32.Registry, so members that need the framework's
''' static hive keys write that name out in full.
''' </summary>
Public Class Registry

    ''' <summary>
    ''' Returns True as soon as any of three key paths exists in either view, checking them in order
    ''' and stopping at the first hit; only key presence is tested, not any value.
    ''' </summary>
    Public Function IsVc2010Installed() As Boolean
        If IsExists(StringDecoder._655(), True) Then Return True
        If IsExists(StringDecoder._656(), True) Then Return True
        If IsExists(StringDecoder._657(), True) Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Returns Nothing when the base key or subkey does not open or the value is absent, and the
    ''' ALLBit callers take that as the cue to try the other view. The base key is closed as soon as
    ''' the subkey is open, because the subkey is used on its own.
    ''' </summary>
    Private Shared Function Get64BitRegistryValue(ByVal RegisterPath As String,
                                                 ByVal ValueName As String) As Object
        '获取64位注册表里面子功能的值
        Dim vhive As RegistryHive = RegistryHive.LocalMachine
        ' vhive starts as LocalMachine, so a first segment that matches no known prefix still
        ' resolves to that hive; RegisterPath is ByRef and comes back without its first segment.
        RegistryHiveHandl(vhive, RegisterPath)
        '打开获取根路径
        Dim OBk64 As RegistryKey = RegistryKey.OpenBaseKey(vhive, RegistryView.Registry64)
        If IsNothing(OBk64) Then Return Nothing
        '找到子功能路径
        Dim Rkey As RegistryKey = OBk64.OpenSubKey(RegisterPath)
        OBk64.Close()
        If IsNothing(Rkey) Then Return Nothing
        Dim Result As Object = Rkey.GetValue(ValueName)
        Rkey.Close()
        Return Result
    End Function

    ''' <summary>
    ''' In a 32-bit process on a 64-bit OS, the 32-bit view is read first and the 64-bit view only
    ''' if that returns Nothing; a 64-bit process reads the 64-bit view first. An existing value
    ''' that is empty is not Nothing, so it stops the fallback.
    ''' </summary>
    Public Shared Function GetALLBitRegistryValue(ByVal RegisterPath As String,
                                                 ByVal ValueName As String) As Object
        '获取所有位注册表里面子功能的值
        Dim Result As Object = Nothing
        If Not Environment.Is64BitProcess Then
            '首先判断系统是32位还是64位
            Result = Get32BitRegistryValue(RegisterPath, ValueName)
            If IsNothing(Result) AndAlso Environment.Is64BitOperatingSystem() Then
                Result = Get64BitRegistryValue(RegisterPath, ValueName)
            End If
        Else
            ' A 64-bit process implies a 64-bit OS, so this test holds whenever it is reached.
            If Environment.Is64BitOperatingSystem Then
                Result = Get64BitRegistryValue(RegisterPath, ValueName)
                If IsNothing(Result) Then Result = Get32BitRegistryValue(RegisterPath, ValueName)

            End If
        End If
        Return Result
    End Function

    ''' <summary>
    ''' Writes a REG_SZ value under a full path. The first segment selects one of five static hive
    ''' keys and the remainder is created if missing. Returns False only for a path with no segments
    ''' or an unrecognised first segment; unlike RegistryHiveHandl, the first segment is compared
    ''' without upper-casing.
    ''' </summary>
    Public Shared Function SetRegistryValue(ByVal ProjectName As String, ByVal ItemName As String, ByVal Value As String) As Boolean
        ProjectName = ProjectName.Trim
        '"HKEY_CURRENT_USER\Event Viewer"
        Dim Projects As String() = ProjectName.Split(New String() {StringDecoder._269()}, StringSplitOptions.RemoveEmptyEntries)
        If Projects.Count <= 0 Then Return False
        Dim Vhive As RegistryKey = Nothing
        Select Case Projects(0)
            Case StringDecoder._650()
                Vhive = Microsoft.Win32.Registry.ClassesRoot
            Case StringDecoder._651()
                Vhive = Microsoft.Win32.Registry.CurrentUser
            Case StringDecoder._652()
                Vhive = Microsoft.Win32.Registry.LocalMachine
            Case StringDecoder._653()
                Vhive = Microsoft.Win32.Registry.Users
            Case StringDecoder._654()
                Vhive = Microsoft.Win32.Registry.CurrentConfig
        End Select
        If IsNothing(Vhive) Then Return False
        ' Removing the first segment with its trailing separator leaves the subkey path: prefix,
        ' separator, A, separator, B becomes A, separator, B. The writable key from CreateSubKey
        ' replaces the hive in Vhive, so the Close below closes the subkey, not the static hive
        ' key.
        Vhive = Vhive.CreateSubKey(ProjectName.Replace(Projects(0) & StringDecoder._269(), String.Empty))

        Vhive.SetValue(ItemName, Value, RegistryValueKind.String)
        Vhive.Close()
        Return True
    End Function

    ''' <summary>
    ''' Uses the same view order as GetALLBitRegistryValue. A key that exists but has no subkeys
    ''' yields an empty array, which is not Nothing and so stops the fallback; Nothing means the key
    ''' opened in neither view tried.
    ''' </summary>
    Public Shared Function GetALLBitRegistryAllSubKeyName(ByVal RegisterPath As String) As String()
        '获取所有位注册表里面子功能的值
        Dim Result As Object = Nothing
        If Not Environment.Is64BitProcess Then
            '首先判断系统是32位还是64位
            Result = Get32BitRegistryAllSubKeyName(RegisterPath)
            If IsNothing(Result) AndAlso Environment.Is64BitOperatingSystem() Then
                Result = Get64BitRegistryAllSubKeyName(RegisterPath)
            End If
        Else
            If Environment.Is64BitOperatingSystem Then
                Result = Get64BitRegistryAllSubKeyName(RegisterPath)
                If IsNothing(Result) Then Result = Get32BitRegistryAllSubKeyName(RegisterPath)

            End If
        End If
        Return Result
    End Function

    ''' <summary>
    ''' Deletes in one view only. A 64-bit process uses the 64-bit view and a 32-bit process on a
    ''' 64-bit OS uses the 32-bit view. A 32-bit process on a 32-bit OS asks for the 64-bit view,
    ''' which the framework answers with that OS's only view.
    ''' </summary>
    Public Shared Function DeleteBitRegistryValue(ByVal RegisterPath As String,
                                                 ByVal ValueName As String) As Boolean
        '删除注册表里面子的值
        If Environment.Is64BitProcess Then
            Return Delete64BitRegistryValue(RegisterPath, ValueName)
        Else
            If Environment.Is64BitOperatingSystem Then Return Delete32BitRegistryValue(RegisterPath, ValueName) _
                            Else Return Delete64BitRegistryValue(RegisterPath, ValueName)
        End If
    End Function

    ''' <summary>
    ''' This is the 32-bit counterpart of Get64BitRegistryValue, with the same Nothing cases and the
    ''' same early close of the base key.
    ''' </summary>
    Private Shared Function Get32BitRegistryValue(ByVal RegisterPath As String,
                                                 ByVal ValueName As String) As Object
        '获取32位注册表里面子功能的值
        Dim vhive As RegistryHive = RegistryHive.LocalMachine
        RegistryHiveHandl(vhive, RegisterPath)
        '打开获取根路径
        Dim OBK32 As RegistryKey = RegistryKey.OpenBaseKey(vhive, RegistryView.Registry32)
        If IsNothing(OBK32) Then Return Nothing
        '找到子功能路径
        Dim Rkey As RegistryKey = OBK32.OpenSubKey(RegisterPath)
        OBK32.Close()
        If IsNothing(Rkey) Then Return Nothing
        Dim arc As Object = Rkey.GetValue(ValueName)
        Rkey.Close()
        Return arc
    End Function

    ''' <summary>
    ''' Chooses the view as DeleteBitRegistryValue does. It returns an open read-only key that the
    ''' caller owns and must Close, or Nothing when the path does not open.
    ''' </summary>
    Public Shared Function GetBitRegistryKey(ByVal RegisterPath As String) As RegistryKey
        '获取注册表的key对象，需要开始salert
        If Environment.Is64BitProcess Then
            Return Get64BitRegistryKey(RegisterPath)
        Else
            If Environment.Is64BitOperatingSystem Then
                Return Get32BitRegistryKey(RegisterPath)
            Else
                Return Get64BitRegistryKey(RegisterPath)
            End If
        End If
    End Function

    ''' <summary>
    ''' Chooses the view as DeleteBitRegistryValue does. KeyValueType defaults to String, and Value
    ''' has to suit that kind for SetValue to accept it.
    ''' </summary>
    Public Shared Function SetBitRegistryValue(ByVal RegisterPath As String,
                                              ByVal ValueName As String,
                                              ByVal Value As Object,
                                              Optional ByVal KeyValueType As RegistryValueKind = RegistryValueKind.String) As Boolean
        '设置注册表里面子功能的值
        If Environment.Is64BitProcess Then
            Return Set64BitRegistryValue(RegisterPath, ValueName, Value, KeyValueType)
        Else
            If Environment.Is64BitOperatingSystem Then
                Return Set32BitRegistryValue(RegisterPath, ValueName, Value, KeyValueType)
            Else
                Return Set64BitRegistryValue(RegisterPath, ValueName, Value, KeyValueType)
            End If
        End If
    End Function

    ''' <summary>
    ''' Tries the process's own view first and the other view only if the key does not open. The key
    ''' returned is open and left for the caller to close, as IsExists does.
    ''' </summary>
    Public Shared Function GetALLBitRegistryKey(ByVal RegisterPath As String) As RegistryKey
        '获取注册表的key对象，需要开始salert
        Dim Result As Object = Nothing
        If Not Environment.Is64BitProcess Then
            '首先判断系统是32位还是64位
            Result = Get32BitRegistryKey(RegisterPath)
            If IsNothing(Result) AndAlso Environment.Is64BitOperatingSystem() Then
                Result = Get64BitRegistryKey(RegisterPath)
            End If
        Else
            If Environment.Is64BitOperatingSystem Then
                Result = Get64BitRegistryKey(RegisterPath)
                If IsNothing(Result) Then Result = Get32BitRegistryKey(RegisterPath)

            End If
        End If
        Return Result
    End Function

    ''' <summary>
    ''' Unlike Get64BitRegistryValue, this returns the subkey still open so the caller can read from
    ''' it further.
    ''' </summary>
    Private Shared Function Get64BitRegistryKey(ByVal RegisterPath As String) As RegistryKey
        '获取64位注册表里面子功能的值
        Dim vhive As RegistryHive = RegistryHive.LocalMachine
        RegistryHiveHandl(vhive, RegisterPath)
        '打开获取根路径
        Dim OBk64 As RegistryKey = RegistryKey.OpenBaseKey(vhive, RegistryView.Registry64)
        If IsNothing(OBk64) Then Return Nothing
        '找到子功能路径
        Dim Rkey As RegistryKey = OBk64.OpenSubKey(RegisterPath)
        Return Rkey
    End Function

    ''' <summary>
    ''' Opens the key writable, as DeleteValue needs. Returns False only when the key cannot be
    ''' opened; a missing value still returns True, so DeleteALLBitRegistryValue moves to the other
    ''' view only when the key itself is absent.
    ''' </summary>
    Private Shared Function Delete64BitRegistryValue(ByVal RegisterPath As String,
                                                    ByVal ValueName As String) As Boolean
        Dim vhive As RegistryHive = RegistryHive.LocalMachine
        RegistryHiveHandl(vhive, RegisterPath)
        '打开获取根路径
        Dim OBk64 As RegistryKey = RegistryKey.OpenBaseKey(vhive, RegistryView.Registry64)
        If IsNothing(OBk64) Then Return False
        '找到子功能路径
        Dim Rkey As RegistryKey = OBk64.OpenSubKey(RegisterPath, True)
        If IsNothing(Rkey) Then Return False
        ' DeleteValue with one argument throws when the name is absent, so the name is first
        ' looked up among the key's value names.
        If GroupInIsExist(Rkey.GetValueNames, ValueName) Then Rkey.DeleteValue(ValueName)
        Return True
    End Function

    ''' <summary>
    ''' Matches by linear search, lowering both sides with ToLower so the comparison ignores case;
    ''' an empty array returns False.
    ''' </summary>
    Private Shared Function GroupInIsExist(ByVal Content() As String,
                                          ByVal VName As String) As Boolean
        For Each Name As String In Content
            If Name.ToLower() = VName.ToLower Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Both arguments are ByRef and are overwritten. If the leading segment matches none of the
    ''' five prefixes, Vhive keeps the value it came in with, which every caller here sets to
    ''' LocalMachine. VPath must contain the separator: without one, IndexOf gives -1 and
    ''' Substring(0, -1) throws.
    ''' </summary>
    Private Shared Sub RegistryHiveHandl(ByRef Vhive As RegistryHive,
                                        ByRef VPath As String)
        'RegistryHive
        Dim V1 As String = VPath.ToUpper.Substring(0, VPath.IndexOf(StringDecoder._269()))
        Select Case V1
            Case StringDecoder._650()
                Vhive = RegistryHive.ClassesRoot
            Case StringDecoder._651()
                Vhive = RegistryHive.CurrentUser
            Case StringDecoder._652()
                Vhive = RegistryHive.LocalMachine
            Case StringDecoder._653()
                Vhive = RegistryHive.Users
            Case StringDecoder._654()
                Vhive = RegistryHive.CurrentConfig
        End Select
        ' Keeps everything after the first separator. With the separator at index 4 in a
        ' 10-character path, this is Substring(5, 10 - 4 - 1), or Substring(5, 5), the last five
        ' characters.
        VPath = VPath.Substring(VPath.IndexOf(StringDecoder._269()) + 1, VPath.Length - VPath.IndexOf(StringDecoder._269()) - 1)
    End Sub

    ''' <summary>
    ''' Returns a read-only key from the My.Computer.Registry hive keys in the process's default
    ''' view, or Nothing when the hive is not recognised or the subkey is absent. The caller owns
    ''' the key returned.
    ''' </summary>
    Public Shared Function OpenProject(ByVal ProjectName As String) As RegistryKey

        Dim Vhive As RegistryKey = Nothing
        ' The hive prefix is the text of a regex match, upper-cased before the Select; when
        ' nothing matches, Value is an empty string.
        Dim InProject As String = Regex.Match(ProjectName, StringDecoder.DecodedText052()).Value.ToUpper()

        Select Case InProject
            Case StringDecoder._650()
                Vhive = My.Computer.Registry.ClassesRoot
            Case StringDecoder._651()
                Vhive = My.Computer.Registry.CurrentUser
            Case StringDecoder._652()
                Vhive = My.Computer.Registry.LocalMachine
            Case StringDecoder._653()
                Vhive = My.Computer.Registry.Users
            Case StringDecoder._654()
                Vhive = My.Computer.Registry.CurrentConfig
        End Select
        If IsNothing(Vhive) Then Return Nothing
        ' Cuts the first InProject.Length characters, treating the matched text as the leading
        ' part of ProjectName.
        ProjectName = ProjectName.Substring(InProject.Length, ProjectName.Length - InProject.Length)
        ' One leading separator is dropped. A path that is only the hive prefix leaves an empty
        ' string, which opens the hive itself.
        If ProjectName.StartsWith(StringDecoder._269()) Then ProjectName = ProjectName.Substring(1, ProjectName.Length - 1)
        Dim Projectkey As RegistryKey = Vhive.OpenSubKey(ProjectName)
        Return Projectkey
    End Function

    ''' <summary>
    ''' Tests only whether the key path opens, not any value under it. With the default True, both
    ''' views are tried through GetALLBitRegistryKey; with False, only the view GetBitRegistryKey
    ''' picks is used. A key that is found is closed before returning.
    ''' </summary>
    Public Shared Function IsExists(ByVal RegisterFallPath As String,
                                   Optional ByVal IsX86_X64synVerfiction As Boolean = True) As Boolean
        '判断注册表保存其位数  如果是true的情况下，32位,64位路径都判读 
        Dim RObjejt As Object = Nothing
        If IsX86_X64synVerfiction = True Then
            RObjejt = GetALLBitRegistryKey(RegisterFallPath)
        Else
            RObjejt = GetBitRegistryKey(RegisterFallPath)
        End If
        If Not IsNothing(RObjejt) Then
            CType(RObjejt, RegistryKey).Close()
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Writes to the process's own view first and to the other view only when that write returns
    ''' False. That happens only when the base key or CreateSubKey gives Nothing. Exceptions from
    ''' the registry calls are not caught, so they end the call without trying the second view.
    ''' </summary>
    Public Shared Function SetALLBitRegistryValue(ByVal RegisterPath As String,
                                                 ByVal ValueName As String,
                                                 ByVal Value As Object,
                                                 Optional ByVal KeyValueType As RegistryValueKind = RegistryValueKind.String) As Boolean
        '设置所有位注册表里面子的值
        Dim Result As Object = Nothing
        If Not Environment.Is64BitProcess Then
            '首先判断系统是32位还是64位
            Result = Set32BitRegistryValue(RegisterPath, ValueName, Value, KeyValueType)
            If Not Result AndAlso Environment.Is64BitOperatingSystem() Then
                Result = Set64BitRegistryValue(RegisterPath, ValueName, Value, KeyValueType)
            End If
        Else
            If Environment.Is64BitOperatingSystem Then
                Result = Set64BitRegistryValue(RegisterPath, ValueName, Value, KeyValueType)
                If Not Result Then Result = Set32BitRegistryValue(RegisterPath, ValueName, Value, KeyValueType)
            End If
        End If
        Return Result
    End Function

    ''' <summary>
    ''' Lists only the immediate subkey names, not deeper levels; this is the 32-bit counterpart of
    ''' Get64BitRegistryAllSubKeyName.
    ''' </summary>
    Private Shared Function Get32BitRegistryAllSubKeyName(ByVal RegisterPath As String) As String()
        '获取32位注册表里面子功能的值
        Dim vhive As RegistryHive = RegistryHive.LocalMachine
        RegistryHiveHandl(vhive, RegisterPath)
        '打开获取根路径
        Dim OBK32 As RegistryKey = RegistryKey.OpenBaseKey(vhive, RegistryView.Registry32)
        If IsNothing(OBK32) Then Return Nothing
        '找到子功能路径
        Dim Rkey As RegistryKey = OBK32.OpenSubKey(RegisterPath)
        If IsNothing(Rkey) Then Return Nothing
        Return Rkey.GetSubKeyNames
    End Function

    ''' <summary>
    ''' Confirms that the key opens in the 64-bit view and returns False otherwise, which is what
    ''' lets DeleteALLBitRegistryKey fall back to the 32-bit view. It then reopens the parent
    ''' writable and deletes the last segment from it.
    ''' </summary>
    Private Shared Function Delete64BitRegistryKey(ByVal RegisterPath As String) As Boolean
        '删除注册表里面子功能
        Dim vhive As RegistryHive = RegistryHive.LocalMachine
        RegistryHiveHandl(vhive, RegisterPath)
        '打开获取根路径
        Dim OBk64 As RegistryKey = RegistryKey.OpenBaseKey(vhive, RegistryView.Registry64)
        If IsNothing(OBk64) Then Return False
        '找到子功能路径
        Dim Rkey As RegistryKey = OBk64.OpenSubKey(RegisterPath)
        If IsNothing(Rkey) Then Return False
        Rkey.Close()
        ' The parent is everything before the last separator and the deleted name everything after
        ' it: remaining segments A, B, C give parent A and B joined, and name C. A single segment
        ' has the hive itself as its parent.
        Rkey = If(RegisterPath.Contains(StringDecoder._269()), OBk64.OpenSubKey(RegisterPath.Substring(0, RegisterPath.LastIndexOf(StringDecoder._269())), True), OBk64)
        Dim ValueName As String = RegisterPath.Substring(RegisterPath.LastIndexOf(StringDecoder._269()) + 1, RegisterPath.Length - RegisterPath.LastIndexOf(StringDecoder._269()) - 1)
        ' Passing False means a subkey that has vanished since the check does not throw.
        ' DeleteSubKey still throws for a key that has subkeys of its own, so only keys without
        ' children are removed here.
        Rkey.DeleteSubKey(ValueName, False)
        Rkey.Close()
        Return True
    End Function

    ''' <summary>
    ''' This is the 32-bit counterpart of Delete64BitRegistryValue: False only when the key cannot
    ''' be opened, True even if the value was absent.
    ''' </summary>
    Private Shared Function Delete32BitRegistryValue(ByVal RegisterPath As String,
                                                    ByVal ValueName As String) As Boolean
        Dim vhive As RegistryHive = RegistryHive.LocalMachine
        RegistryHiveHandl(vhive, RegisterPath)
        '打开获取根路径
        Dim OBK32 As RegistryKey = RegistryKey.OpenBaseKey(vhive, RegistryView.Registry32)
        If IsNothing(OBK32) Then Return False
        '找到子功能路径
        Dim Rkey As RegistryKey = OBK32.OpenSubKey(RegisterPath, True)
        If IsNothing(Rkey) Then Return False
        If GroupInIsExist(Rkey.GetValueNames, ValueName) Then Rkey.DeleteValue(ValueName)
        Return True
    End Function

    ''' <summary>
    ''' Returns True once SetValue has run; False comes only from a Nothing base key or a Nothing
    ''' result from CreateSubKey.
    ''' </summary>
    Private Shared Function Set64BitRegistryValue(ByVal RegisterPath As String,
                                                 ByVal ValueName As String,
                                                 ByVal Value As Object,
                                                 Optional ByVal KeyValueType As RegistryValueKind = RegistryValueKind.String) As Boolean
        '设置64位注册表里面子功能的值 不存在会创建  注意。目前没有对上级目录不存在的情况循环创建。
        Dim vhive As RegistryHive = RegistryHive.LocalMachine
        RegistryHiveHandl(vhive, RegisterPath)
        '打开获取根路径
        Dim OBk64 As RegistryKey = RegistryKey.OpenBaseKey(vhive, RegistryView.Registry64)
        If IsNothing(OBk64) Then Return False
        '如果路径不存在创建路径  一定要其中createSubKey  openSubkey 打开的时trun错改错
        Dim Rkey As RegistryKey = OBk64.CreateSubKey(RegisterPath)
        OBk64.Close()
        If IsNothing(Rkey) Then Return False
        Rkey.SetValue(ValueName, Value, KeyValueType)
        Rkey.Close()
        Return True
    End Function

    ''' <summary>
    ''' This is the 32-bit counterpart of Get64BitRegistryKey; the subkey is returned open for the
    ''' caller to close.
    ''' </summary>
    Private Shared Function Get32BitRegistryKey(ByVal RegisterPath As String) As RegistryKey
        '获取32位注册表里面子功能的值
        Dim vhive As RegistryHive = RegistryHive.LocalMachine
        RegistryHiveHandl(vhive, RegisterPath)
        '打开获取根路径
        Dim OBK32 As RegistryKey = RegistryKey.OpenBaseKey(vhive, RegistryView.Registry32)
        If IsNothing(OBK32) Then Return Nothing
        '找到子功能路径
        Dim Rkey As RegistryKey = OBK32.OpenSubKey(RegisterPath)
        Return Rkey
    End Function

    ''' <summary>
    ''' Deletes in the process's own view first and tries the other view only when the first returns
    ''' False, that is, when the key did not open there. A key deleted in the first view is
    ''' therefore not also looked for in the second.
    ''' </summary>
    Public Shared Function DeleteALLBitRegistryKey(ByVal RegisterPath As String) As Boolean
        '删除所有位注册表里面子功能
        Dim Result As Object = Nothing
        If Not Environment.Is64BitProcess Then
            '首先判断系统是32位还是64位
            Result = Delete32BitRegistryKey(RegisterPath)
            If Not Result AndAlso Environment.Is64BitOperatingSystem() Then
                Result = Delete64BitRegistryKey(RegisterPath)
            End If
        Else
            If Environment.Is64BitOperatingSystem Then
                Result = Delete64BitRegistryKey(RegisterPath)
                If Not Result Then Result = Delete32BitRegistryKey(RegisterPath)

            End If
        End If
        Return Result
    End Function

    ''' <summary>
    ''' Chooses the view as DeleteBitRegistryValue does and reads from it alone, with no fallback;
    ''' Nothing means the key or value was not found there.
    ''' </summary>
    Public Shared Function GetBitRegistryValue(ByVal RegisterPath As String,
                                              ByVal ValueName As String) As Object
        '获取64位注册表里面子功能的值
        If Environment.Is64BitProcess Then
            Return Get64BitRegistryValue(RegisterPath, ValueName)
        Else
            If Environment.Is64BitOperatingSystem Then
                Return Get32BitRegistryValue(RegisterPath, ValueName)
            Else
                Return Get64BitRegistryValue(RegisterPath, ValueName)
            End If
        End If
    End Function

    ''' <summary>
    ''' Chooses the view as DeleteBitRegistryValue does; the False case and the rule about keys with
    ''' children come from the helper it calls.
    ''' </summary>
    Public Shared Function DeleteBitRegistryKey(ByVal RegisterPath As String) As Boolean
        '删除注册表里面子功能
        If Environment.Is64BitProcess Then
            Return Delete64BitRegistryKey(RegisterPath)
        Else
            If Environment.Is64BitOperatingSystem Then
                Return Delete32BitRegistryKey(RegisterPath)
            Else
                Return Delete64BitRegistryKey(RegisterPath)
            End If
        End If
    End Function

    ''' <summary>
    ''' Returns the immediate subkey names of the key in the 64-bit view, or Nothing when the base
    ''' key or the key does not open.
    ''' </summary>
    Private Shared Function Get64BitRegistryAllSubKeyName(ByVal RegisterPath As String) As String()
        '获取64位注册表里面子功能的值   原理是先判断位数
        Dim vhive As RegistryHive = RegistryHive.LocalMachine
        RegistryHiveHandl(vhive, RegisterPath)
        '打开获取根路径
        Dim OBk64 As RegistryKey = RegistryKey.OpenBaseKey(vhive, RegistryView.Registry64)
        If IsNothing(OBk64) Then Return Nothing
        '找到子功能路径
        Dim Rkey As RegistryKey = OBk64.OpenSubKey(RegisterPath)
        If IsNothing(Rkey) Then Return Nothing
        Return Rkey.GetSubKeyNames
    End Function

    ''' <summary>
    ''' This is the 32-bit counterpart of Delete64BitRegistryKey: it confirms the key exists, then
    ''' deletes the last segment from its writable parent, or from the hive when the path has a
    ''' single segment.
    ''' </summary>
    Private Shared Function Delete32BitRegistryKey(ByVal RegisterPath As String) As Boolean
        '删除32位注册表里面子功能的值
        Dim vhive As RegistryHive = RegistryHive.LocalMachine
        RegistryHiveHandl(vhive, RegisterPath)
        '打开获取根路径
        Dim OBK32 As RegistryKey = RegistryKey.OpenBaseKey(vhive, RegistryView.Registry32)
        If IsNothing(OBK32) Then Return False
        '找到子功能路径
        Dim Rkey As RegistryKey = OBK32.OpenSubKey(RegisterPath)
        If IsNothing(Rkey) Then Return False
        Rkey.Close()
        ' The parent is the text before the last separator; a path with no separator uses the base
        ' key as the parent.
        Rkey = If(RegisterPath.Contains(StringDecoder._269()), OBK32.OpenSubKey(RegisterPath.Substring(0, RegisterPath.LastIndexOf(StringDecoder._269())), True), OBK32)
        Dim ValueName As String = RegisterPath.Substring(RegisterPath.LastIndexOf(StringDecoder._269()) + 1, RegisterPath.Length - RegisterPath.LastIndexOf(StringDecoder._269()) - 1)
        Rkey.DeleteSubKey(ValueName, False)
        Rkey.Close()
        Return True
    End Function

    ''' <summary>
    ''' Reads a value as text by walking each segment with OpenSubKey, starting from the static hive
    ''' key named by the first segment. Returns String.Empty for an empty path, an unknown hive, a
    ''' missing segment or a missing value, so an absent value and an empty one look the same.
    ''' </summary>
    Public Shared Function GetRegistryValue(ByVal ProjectName As String, ByVal ItemName As String) As String

        ProjectName = ProjectName.Trim
        '"HKEY_CURRENT_USER\Event Viewer"
        Dim Projects As String() = ProjectName.Split(New String() {StringDecoder._269()}, StringSplitOptions.RemoveEmptyEntries)
        If Projects.Count <= 0 Then Return String.Empty
        Dim Vhive As RegistryKey = Nothing
        Select Case Projects(0)
            Case StringDecoder._650()
                Vhive = Microsoft.Win32.Registry.ClassesRoot
            Case StringDecoder._651()
                Vhive = Microsoft.Win32.Registry.CurrentUser
            Case StringDecoder._652()
                Vhive = Microsoft.Win32.Registry.LocalMachine
            Case StringDecoder._653()
                Vhive = Microsoft.Win32.Registry.Users
            Case StringDecoder._654()
                Vhive = Microsoft.Win32.Registry.CurrentConfig
        End Select
        If IsNothing(Vhive) Then Return String.Empty
        Dim AppName As String
        ' Each step opens the next segment read-only and closes the key from the step before,
        ' except at step 1, where the previous key is the static hive, which is never closed. For
        ' segments hive, A, B: step 1 opens A from the hive; step 2 opens B from A and closes A.
        For irk As Integer = 1 To Projects.Count - 1
            Dim SubKey As RegistryKey = Vhive.OpenSubKey(Projects(irk))
            If irk > 1 Then Vhive.Close()
            Vhive = SubKey
            ' When a segment is missing, the method returns at once; by then the previous key has
            ' already been closed, unless it was the hive.
            If IsNothing(Vhive) Then Return String.Empty

        Next
        AppName = String.Empty
        ' A value of any registry kind is turned into text with ToString.
        If Not IsNothing(Vhive.GetValue(ItemName)) Then AppName = Vhive.GetValue(ItemName).ToString()
        ' When the path had only the hive segment, Vhive is still the static hive key and is left
        ' open.
        If Projects.Count > 1 Then Vhive.Close()
        Return AppName
    End Function

    ''' <summary>
    ''' This is the 32-bit counterpart of Set64BitRegistryValue, with the same False cases: a
    ''' Nothing base key or a Nothing result from CreateSubKey.
    ''' </summary>
    Private Shared Function Set32BitRegistryValue(ByVal RegisterPath As String,
                                                 ByVal ValueName As String,
                                                 ByVal Value As Object,
                                                 Optional ByVal KeyValueType As RegistryValueKind = RegistryValueKind.String) As Boolean
        '设置32位注册表里面子功能的值  不存在会创建 注意。目前没有对上级目录不存在的情况循环创建。
        Dim vhive As RegistryHive = RegistryHive.LocalMachine
        RegistryHiveHandl(vhive, RegisterPath)
        '打开获取根路径
        Dim OBK32 As RegistryKey = RegistryKey.OpenBaseKey(vhive, RegistryView.Registry32)
        If IsNothing(OBK32) Then Return False
        '如果路径不存在创建路径  一定要其中createSubKey  openSubkey 打开的时trun错改错
        Dim Rkey As RegistryKey = OBK32.CreateSubKey(RegisterPath)
        OBK32.Close()
        If IsNothing(Rkey) Then Return False
        Rkey.SetValue(ValueName, Value, KeyValueType)
        Rkey.Close()
        Return True
    End Function

    ''' <summary>
    ''' Chooses the view as DeleteBitRegistryValue does, with no fallback; Nothing means the key did
    ''' not open in that view.
    ''' </summary>
    Public Shared Function GetBitRegistryAllSubKeyName(ByVal RegisterPath As String) As String()
        '获取子值，原理是先判断位数
        If Environment.Is64BitProcess Then
            Return Get64BitRegistryAllSubKeyName(RegisterPath)
        Else
            If Environment.Is64BitOperatingSystem Then
                Return Get32BitRegistryAllSubKeyName(RegisterPath)
            Else
                Return Get64BitRegistryAllSubKeyName(RegisterPath)
            End If
        End If
    End Function

    ''' <summary>
    ''' Falls back to the other view only when the first returns False, which for value deletion
    ''' means the key did not open. A value missing from an existing key counts as success and ends
    ''' the call there.
    ''' </summary>
    Public Shared Function DeleteALLBitRegistryValue(ByVal RegisterPath As String,
                                                    ByVal ValueName As String) As Boolean
        '删除注册表里面子的值
        Dim Result As Object = Nothing
        If Not Environment.Is64BitProcess Then
            '首先判断系统是32位还是64位
            Result = Delete32BitRegistryValue(RegisterPath, ValueName)
            If Not Result AndAlso Environment.Is64BitOperatingSystem() Then
                Result = Delete64BitRegistryValue(RegisterPath, ValueName)
            End If
        Else
            If Environment.Is64BitOperatingSystem Then
                Result = Delete64BitRegistryValue(RegisterPath, ValueName)
                If Not Result Then Result = Delete32BitRegistryValue(RegisterPath, ValueName)

            End If
        End If
        Return Result
    End Function


End Class
End Namespace
