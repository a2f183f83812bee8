' Works out which text encoding reproduces known snippets of a file. On the first call it fills
' the shared VEncodeList once with every system encoding name and puts three names first. For each
' candidate it decodes the whole file. The candidate is accepted when every recorded content
' item's substring, taken at its stored start and length, equals the stored text. The matching
' Encoding is returned, and Nothing is returned when no candidate matches or any exception occurs.
Imports System.IO
Imports System.Text

Public Class BaseEncodeAutoRead
    ''' <summary>
    ''' 当前支持的编码列表
    ''' </summary>
    Public Shared VEncodeList As New List(Of String)
    Public Shared Function GetDocEncode(ByVal FilePath As String, ByRef VItem As WinFormFileCodeScan.UpFileItem, ByRef EnocdeContent As String) As Encoding
        Try
            ' The list is shared and built only once, so its order decides which candidate wins
            ' when several decode the snippets correctly: unicodeFFFE first, then the "utf-8(no
            ' BOM)" pseudo name, then the system default, then the rest in sorted order.
            If Not VEncodeList.Count > 0 Then
                Dim vAll = Encoding.GetEncodings()
                Dim vNameArray As String() = vAll.Select(Function(x) x.Name).ToArray()
                Array.Sort(vNameArray)
                VEncodeList.AddRange(vNameArray)
                VEncodeList.Remove("unicodeFFFE")
                VEncodeList.Insert(0, "unicodeFFFE")
                VEncodeList.Insert(1, "utf-8(no BOM)")
                VEncodeList.Remove(Encoding.Default.WebName)
                VEncodeList.Insert(2, Encoding.Default.WebName)
            End If
            Dim TextStr As String = String.Empty
            Dim GetText As String = String.Empty
            Dim V_FOR_Is As Boolean = False
            For Each VEncode In VEncodeList
                Dim VEncode_ As Encoding = Nothing
                If VEncode = "utf-8(no BOM)" Then
                    VEncode_ = New UTF8Encoding(True)
                Else
                    VEncode_ = Encoding.GetEncoding(VEncode)
                End If
                TextStr = File.ReadAllText(FilePath, VEncode_)
                ' The out parameter always holds the text from the last candidate tried, even when
                ' the search ends without a match.
                EnocdeContent = TextStr
                V_FOR_Is = True
                ' An empty ContentList leaves the flag True, so the first candidate in the list is
                ' returned.
                For Each VContent In VItem.ContentList
                    Try
                        GetText = String.Empty
                        ' A start or length outside the text throws, which leaves GetText empty;
                        ' that counts as a mismatch unless the expected content is itself empty.
                        GetText = TextStr.Substring(VContent.CodeRowContentStrat, VContent.CodeRowContentLenght)
                    Catch ex As Exception

                    End Try

                    If Not GetText = VContent.CodeRowContent Then
                        V_FOR_Is = False
                        Exit For
                    End If
                Next
                If V_FOR_Is Then
                    ' After any match, the system default encoding name is moved to the front for
                    ' later calls, whichever encoding matched.
                    VEncodeList.Remove(Encoding.Default.WebName)
                    VEncodeList.Insert(0, Encoding.Default.WebName)
                    Debug.WriteLine(VEncode & " - " & FilePath)
                    Return VEncode_
                End If
            Next
        Catch ex As Exception
            Mlog.WriteLog("编码读取异常，默认采用UTF8无BOM", ex, Qt.Config.TextLog.ShowLogType.Normal)
        End Try
        Return Nothing
    End Function
End Class
