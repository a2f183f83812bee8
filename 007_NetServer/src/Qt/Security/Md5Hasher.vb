Namespace Qt.Security
''' <summary>
''' The window (006 Qt/Security/Md5Hasher.vb) hashes files the same way, so cache entries written by
''' one side match the other.
''' </summary>
Public Class Md5Hasher
    ''' <summary>
    ''' Returns an empty string when the file does not exist.
    ''' </summary>
    Public Shared Function GetFileHashBlack(FilePath As String) As String
        If Not IO.File.Exists(FilePath) Then Return String.Empty ''文件不存在
        Dim result As String = String.Empty
        Using objStreamObj As New IO.FileStream(FilePath, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read, 1)
            Dim cp As Long = 0
            Dim Cbi As Integer = 0
            Dim isBig As Boolean = False
            ' Files over 5 MB (5,242,880 bytes) are sampled rather than read whole. For a 200 MB
            ' file, cp is 2,097,152 and one buffer is read at 0, 2 MiB, 4 MiB and so on.
            If objStreamObj.Length > 5 * 1024 * 1024 Then
                cp = CLng(objStreamObj.Length / 100)
                isBig = True
            End If
            Using objMD5 As System.Security.Cryptography.MD5 = System.Security.Cryptography.MD5.Create()
                Dim Bf, BF1 As Byte(), BuffSize As Integer = 16384
                ' VB array bounds are inclusive, so each buffer holds 16,385 bytes.
                ReDim Bf(BuffSize), BF1(BuffSize)
                Dim Length As Integer = 0
                If Not isBig Then

                    Length = objStreamObj.Read(Bf, 0, Bf.Length)
                    While Length <> 0
                        objMD5.TransformBlock(Bf, 0, Length, BF1, 0)
                        Length = objStreamObj.Read(Bf, 0, Bf.Length)
                    End While
                Else
                    objStreamObj.Seek(0, 0)
                    For i = 0 To 99
                        objStreamObj.Position = i * cp
                        Length = objStreamObj.Read(Bf, 0, Bf.Length)
                        objMD5.TransformBlock(Bf, 0, Length, BF1, 0)
                    Next
                End If

                objMD5.TransformFinalBlock(BF1, 0, 0)
                result = BitConverter.ToString(objMD5.Hash)
                result = result.Replace("-", String.Empty)
            End Using
        End Using
        Return result
    End Function
End Class
End Namespace
