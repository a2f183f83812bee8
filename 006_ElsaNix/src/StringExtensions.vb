' Path and string helpers as extension methods: forwarding text to MultiLangDll's Mu, stripping
' the language directory prefix, joining arrays, creating directories, and case-insensitive
' lookups in key/value lists. Blank or Nothing strings are mostly returned unchanged rather than
' raising.
Imports System.IO
Imports ElsaNix.Module1
Imports ElsaNix.Qt.Config

Module StringExtensions

    ''' <summary>
    ''' StringExtensions.Mu(...) calls in this project find this module first; it hands on to MultiLangDll's Mu.
    ''' </summary>
    Public Function Mu(ByVal aString As String) As String
        Return MultiLangDll.StringExtensions.Mu(aString)
    End Function

    ''' <summary>
    ''' 替换 多语言路径
    ''' </summary>
    ''' <param name="aString"></param>
    ''' <returns></returns>
    <System.Runtime.CompilerServices.Extension>
    Public Function ReplaceLangDirPath(ByVal aString As String) As String
        If String.IsNullOrWhiteSpace(aString) Then Return aString
        ' Removes every occurrence of the language directory path joined with the
        ' ResourceKeys._269() value, not only a leading one.
        Return aString.Replace(MConfig.GetLangDirPath & ResourceKeys._269(), String.Empty)
    End Function

    <System.Runtime.CompilerServices.Extension>
    Public Function GetFileName(ByVal aString As String) As String
        If String.IsNullOrWhiteSpace(aString) Then Return aString
        Return Path.GetFileName(aString)
    End Function

    ''' <summary>
    ''' 删除文件地址路径 并创建 目录 如果目录不存在
    ''' </summary>
    ''' <param name="aString"></param>
    <System.Runtime.CompilerServices.Extension>
    Public Sub DirRemoveFileNameCreateDir(ByVal aString As String)
        Try
            If String.IsNullOrWhiteSpace(aString) Then Return
            ' For "a\b.txt" this yields "a"; CreateDirectory also builds any missing parent
            ' folders.
            Dim Dir As String = Path.GetDirectoryName(aString)
            If Not Directory.Exists(Dir) Then
                Directory.CreateDirectory(Dir)
            End If
        Catch ex As Exception
            ' Exceptions are logged and swallowed, so callers continue even if the directory could
            ' not be made.
            Mlog.WriteLog(ResourceKeys._1822(), ex, TextLog.ShowLogType.Normal)
        End Try
    End Sub

    ''' <summary>
    ''' 数组到 字符串
    ''' </summary>
    ''' <param name="aString"></param>
    ''' <returns></returns>
    <System.Runtime.CompilerServices.Extension>
    Public Function ArrayToStr(ByVal aString As String(), Optional ByVal Spe As String = ",") As String
        ' Both Nothing and an empty array give String.Empty.
        If IsNothing(aString) Then Return String.Empty
        Dim Res As String = String.Empty
        For Each Item In aString
            Res &= Item & Spe
        Next
        ' Drops the one trailing separator appended by the loop: {"a","b"} builds "a,b," and
        ' returns "a,b".
        If Res.EndsWith(Spe) Then Res = Res.Substring(0, Res.Length - Spe.Length)
        Return Res
    End Function

    <System.Runtime.CompilerServices.Extension>
    Public Function GetKeyValue(ByVal vList As List(Of KeyValuePair(Of String, String)), ByVal VKey As String) As String
        For Each Item In vList
            ' Matching ignores case by lowercasing both sides, and on duplicate keys the first
            ' entry wins.
            If Item.Key.ToLower = VKey.ToLower Then
                Return Item.Value
            End If
        Next
        ' A missing key and an empty value both give String.Empty; KeyIsExiste tells them apart.
        Return String.Empty
    End Function

    <System.Runtime.CompilerServices.Extension>
    Public Function KeyIsExiste(ByVal vList As List(Of KeyValuePair(Of String, String)), ByVal VKey As String) As Boolean
        For Each Item In vList
            If Item.Key.ToLower = VKey.ToLower Then
                Return True
            End If
        Next
        Return False
    End Function

    <System.Runtime.CompilerServices.Extension>
    Public Sub DirNoExistsCreate(ByVal aString As String)
        ' CreateDirectory also creates any missing parent directories.
        If Not Directory.Exists(aString) Then
            Directory.CreateDirectory(aString)
        End If
    End Sub

End Module
