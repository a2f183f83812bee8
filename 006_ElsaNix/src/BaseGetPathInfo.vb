' Resolves a configured path string to an absolute path. GetPath first expands placeholders:
' CryptStr.VStartUp becomes the startup folder, and each CryptStr.VEnv match becomes a special
' folder chosen by its number. If the result begins with a known drive root, it is returned as is.
' Otherwise a leading key is rewritten through the map parsed from VPathMap, and the rest is
' resolved against the executable's folder. Drive roots are read once and cached in
' VListDrivesToke. GetMapPaht sends each map target through the same expansion and resolution, so
' VPathMap must be set before GetPath for mapping to apply.
Imports System.Text.RegularExpressions

Public Class BaseGetPathInfo
    ''' <summary>
    ''' Entries are separated by CryptStr.SplitSpace. Each entry is split on CryptStr.VLine into key
    ''' and target; only the first two parts are used, and entries with fewer than two parts are
    ''' skipped.
    ''' </summary>
    Public VPathMap As String = ""
    ''' <summary>
    ''' Stays empty while GetDrivesBuffer fails, so the next check tries to read the drives again.
    ''' </summary>
    Private VListDrivesToke As New List(Of String)
    ''' <summary>
    ''' Prefix test on the trimmed, lower-cased path against each cached root. Null or whitespace
    ''' input gives False without reading the drives.
    ''' </summary>
    Public Function PathStartIsDriveRootPath(ByVal VPath As String) As Boolean
        If String.IsNullOrWhiteSpace(VPath) Then Return False
        Me.GetDrivesBuffer()
        For Each VDriveName In VListDrivesToke
            If VPath.ToLower().Trim().StartsWith(VDriveName.ToLower()) Then Return True
        Next
        Return False
    End Function
    ''' <summary>
    ''' Returns the text before the last CryptStr.VPathSplitString. With no separator, appends one
    ''' when the path ends in CryptStr.VHD; otherwise returns the path unchanged.
    ''' </summary>
    Public Shared Function GetParentPath(ByVal vPath As String) As String
        Dim VIdx As Integer = vPath.LastIndexOf(ElsaNix.Security.CryptStr.VPathSplitString)
        If VIdx > -1 Then
            Return vPath.Substring(0, VIdx)
        ElseIf vPath.EndsWith(ElsaNix.Security.CryptStr.VHD) Then
            Return vPath + ElsaNix.Security.CryptStr.VPathSplitString
        Else
            Return vPath
        End If
    End Function
    ''' <summary>
    ''' Errors are swallowed, leaving the list empty.
    ''' </summary>
    Private Sub GetDrivesBuffer()
        Try
            If VListDrivesToke.Count <= 0 Then
                Dim VListDrivers As New List(Of String)
                Dim VDrives As System.IO.DriveInfo() = System.IO.DriveInfo.GetDrives()
                For Each VDriver In VDrives
                    VListDrivers.Add(VDriver.RootDirectory.FullName)
                Next
                ' Assigned only after every drive has been read, so a failure midway never stores
                ' a partial list.
                Me.VListDrivesToke = VListDrivers
            End If
        Catch ex As Exception

        End Try
    End Sub
    Public Function GetPath(ByVal VSoucesPath As String) As String
        Try
            ' Expansion runs first, so a placeholder that expands to a drive-rooted path skips
            ' mapping and relative resolution.
            VSoucesPath = BaseVariableRepace(VSoucesPath)
            If Me.PathStartIsDriveRootPath(VSoucesPath) Then
                Return VSoucesPath
            End If
            VSoucesPath = RequestPathConvert(VSoucesPath)
            VSoucesPath = GetReFilePath(VSoucesPath)
            Return VSoucesPath
        Catch ex As Exception
            ' The catch logs the error and falls through, returning whatever value VSoucesPath had
            ' reached.
            Mlog.WriteLog(My.Resources.Lang.Lang_ReadConfigError, ex, ElsaNix.QT.Config.TextLog.ShowLogType.Normal)
        End Try
        Return VSoucesPath
    End Function
    ''' <summary>
    ''' Map entries are tried in order, and the first key that prefixes the path case-insensitively
    ''' wins. For example, key "abc" on path "abcdef" gives target + CryptStr.VPathSplitString +
    ''' "def".
    ''' </summary>
    Public Function RequestPathConvert(ByVal VPath As String) As String
        Dim VNewPath As String = VPath
        Dim VMap As List(Of KeyValuePair(Of String, String)) = Me.GetMapPaht()
        For Each VKV As KeyValuePair(Of String, String) In VMap
            If VNewPath.ToLower().StartsWith(VKV.Key.ToLower()) Then
                VNewPath = VKV.Value + ElsaNix.Security.CryptStr.VPathSplitString + VPath.Substring(VKV.Key.Length, VPath.Length - VKV.Key.Length)
                System.Diagnostics.Debug.WriteLine(VNewPath)
                Exit For
            End If
        Next
        ' Also strips the separator left behind when the path equals the key exactly and the
        ' remainder is empty.
        While VNewPath.EndsWith(ElsaNix.Security.CryptStr.VPathSplitString)
            VNewPath = VNewPath.Substring(0, VNewPath.Length - 1)
        End While
        VNewPath = VNewPath.Replace(ElsaNix.Security.CryptStr.VPathSplitString2, ElsaNix.Security.CryptStr.VPathSplitString)
        Return VNewPath
    End Function
    ''' <summary>
    ''' Drive-rooted input is returned unchanged. Empty input gives the executable's folder.
    ''' Anything else is taken as relative to that folder.
    ''' </summary>
    Private Function GetReFilePath(ByVal VStr As String) As String
        Dim VCurrentReflectPath As String = System.Windows.Forms.Application.ExecutablePath
        If Me.PathStartIsDriveRootPath(VStr) Then
            'VStr es ruta raiz
            'Is Root Path
            Return VStr
        ElseIf String.IsNullOrEmpty(VStr) Then
            'VStr Es nothing or null
            Return IO.Path.GetDirectoryName(VCurrentReflectPath)
        Else
            Dim VNewPath As String = IO.Path.GetDirectoryName(VCurrentReflectPath)
            Dim VX As String = VStr
            ' A value starting with CryptStr.VSpacePathString gets a separator in front before the
            ' checks below.
            If VX.StartsWith(ElsaNix.Security.CryptStr.VSpacePathString) Then
                VX = ElsaNix.Security.CryptStr.VPathSplitString + VX
            End If
            If VX.StartsWith(ElsaNix.Security.CryptStr.VBackPath) Then
                ' Each leading CryptStr.VBackPath removes one trailing segment from the folder and
                ' three characters from VX. The loop stops early once the folder is two characters
                ' long.
                While VX.StartsWith(ElsaNix.Security.CryptStr.VBackPath)
                    Dim VGetStart As Integer = VNewPath.LastIndexOf(ElsaNix.Security.CryptStr.VPathSplitString)
                    If VNewPath.Length = 2 Then
                        Exit While
                    End If
                    VNewPath = VNewPath.Substring(0, VGetStart)
                    VX = VX.Substring(3, VX.Length - 3)
                End While
                ' Joins with exactly one separator, adding one only when VX lacks it.
                Return VNewPath + IIf(VX.StartsWith(ElsaNix.Security.CryptStr.VPathSplitString), VX, ElsaNix.Security.CryptStr.VPathSplitString + VX)
            End If
            ' Plain relative case: appended to the executable's folder, with one trailing
            ' separator then removed.
            VNewPath = IO.Path.GetDirectoryName(VCurrentReflectPath) + IIf(VStr.StartsWith(ElsaNix.Security.CryptStr.VPathSplitString), VStr, ElsaNix.Security.CryptStr.VPathSplitString + VStr)
            If VNewPath.EndsWith(ElsaNix.Security.CryptStr.VPathSplitString) Then
                VNewPath = VNewPath.Substring(0, VNewPath.Length - 1)
            End If
            Return VNewPath
        End If
    End Function
    Sub New()
        Me.GetDrivesBuffer()
    End Sub
    ''' <summary>
    ''' A match whose number cannot be read or cast is skipped and stays in the text. Replace swaps
    ''' every occurrence of the matched text, not just the one found.
    ''' </summary>
    Private Function BaseVariableRepace(ByVal VSouceContent As String) As String
        If String.IsNullOrWhiteSpace(VSouceContent) Then Return VSouceContent
        Try
            VSouceContent = VSouceContent.Replace(ElsaNix.Security.CryptStr.VStartUp, System.Windows.Forms.Application.StartupPath)
            Dim VReg As MatchCollection = Regex.Matches(VSouceContent, ElsaNix.Security.CryptStr.VEnv, RegexOptions.IgnoreCase)
            For Each VStr As Match In VReg
                Try
                    Dim VValue As String = VStr.Value
                    Dim VNumber As String = Regex.Match(VValue, ElsaNix.Security.CryptStr.RegexNum).Value
                    Dim VSpacePath As String = Environment.GetFolderPath(CType(CInt(VNumber), Environment.SpecialFolder))
                    VSouceContent = VSouceContent.Replace(VValue, VSpacePath)
                Catch ex As Exception
                End Try
            Next
        Catch ex As Exception
            Mlog.WriteLog(My.Resources.Lang.Lang_VariableConvertError, ex, ElsaNix.QT.Config.TextLog.ShowLogType.Normal)
        End Try
        Return VSouceContent
    End Function
    Public Function GetMapPaht() As List(Of KeyValuePair(Of String, String))
        Try
            Dim SArray() As String = Me.VPathMap.Split(New String() {ElsaNix.Security.CryptStr.SplitSpace}, StringSplitOptions.RemoveEmptyEntries)
            Dim VSources As New List(Of KeyValuePair(Of String, String))
            Dim VKey As String = String.Empty
            Dim VName As String = String.Empty
            For Each VStr In SArray
                Dim VParh() As String = VStr.Split(New String() {ElsaNix.Security.CryptStr.VLine}, StringSplitOptions.RemoveEmptyEntries)
                If VParh.Count <= 1 Then Continue For
                VKey = VParh(0).Trim()
                VName = VParh(1).Trim()
                VName = Me.GetReFilePath(Me.BaseVariableRepace(VName))
                ' A trailing separator is trimmed unless the target ends with
                ' CryptStr.VSpacePathString.
                If VName.EndsWith(ElsaNix.Security.CryptStr.VPathSplitString) AndAlso Not VName.EndsWith(ElsaNix.Security.CryptStr.VSpacePathString) Then
                    VName = VName.Substring(0, VName.Length - 1)
                End If
                VSources.Add(New KeyValuePair(Of String, String)(VKey, VName))
            Next
            Return VSources
        Catch ex As Exception
            Mlog.WriteLog(My.Resources.Lang.Lang_MapErrorParemsMap, ex, ElsaNix.QT.Config.TextLog.ShowLogType.Normal)
            ' Any parse error gives an empty map, so RequestPathConvert then leaves paths
            ' unmapped.
            Return New List(Of KeyValuePair(Of String, String))
        End Try
    End Function
End Class
