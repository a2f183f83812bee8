' MD5 helpers that render digests as hex text. They cover whole-file and sampled-file hashes in
' uppercase, lowercase hashes of bytes or UTF-8 strings, and a two-stage string hash mixed with a
' fixed constant. The functions are independent and hold no state.
Imports ElsaNix.Qt.Security

Namespace Qt.Security
Public Class Md5Hasher
    ''' <summary>
    ''' Streams the whole file through MD5 and returns 32 uppercase hex digits. FileMode.Open throws
    ''' if the file is missing.
    ''' </summary>
    Public Shared Function GetFileHash(argFilePath As String) As String
        Using objMD5 = New System.Security.Cryptography.MD5CryptoServiceProvider()

            Using objStream As New System.IO.FileStream(argFilePath, System.IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.Read)
                Return System.BitConverter.ToString(objMD5.ComputeHash(objStream)).Replace("-", String.Empty)
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Hex gives uppercase digits without a leading zero, so each byte is padded to two digits and
    ''' lowercased. The 16 bytes give 32 characters.
    ''' </summary>
    Public Shared Function GetMd5(ByVal content() As Byte) As String
        Dim s() As Byte = CType(System.Security.Cryptography.CryptoConfig.CreateFromName("MD5"), System.Security.Cryptography.HashAlgorithm).ComputeHash(content)
        Dim strResult As String = String.Empty '结果
        For i As Integer = 0 To &H10 - 1
            strResult &= Hex(s(i)).PadLeft(2, "0").ToLower()
        Next
        Return strResult
    End Function


    ''' <summary>
    ''' Files up to 5 MB are hashed in full. Larger files are sampled by reading up to one buffer at
    ''' each of 100 offsets i × Length/100, so their result differs from GetFileHash. Example:
    ''' 10485760 bytes gives a step of 104858, with the last read at 10380942. A missing file
    ''' returns an empty string.
    ''' </summary>
    Public Shared Function GetFileHashBlack(FilePath As String) As String
        If Not IO.File.Exists(FilePath) Then Return String.Empty ''文件不存在
        Dim result As String = String.Empty
        Using objStreamObj As New IO.FileStream(FilePath, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read, 1)
            Dim cp As Long = 0
            Dim isBig As Boolean = False
            If objStreamObj.Length > 5 * 1024 * 1024 Then
                cp = CLng(objStreamObj.Length / 100)
                isBig = True
            End If
            Using objMD5 As New System.Security.Cryptography.MD5CryptoServiceProvider()
                Dim Bf, BF1 As Byte(), BuffSize As Integer = 16384
                ' ReDim takes the upper bound, so each buffer holds 16385 bytes.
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

                ' An empty final block closes the hash so that objMD5.Hash can be read.
                objMD5.TransformFinalBlock(BF1, 0, 0)
                result = BitConverter.ToString(objMD5.Hash)
                result = result.Replace("-", String.Empty)
            End Using
        End Using
        Return result
    End Function

    ''' <summary>
    ''' Concatenates the uppercase hex MD5 of the input and of the constant, then hashes those 64
    ''' characters again. Encoding.Default can follow the platform code page, so non-ASCII input may
    ''' hash differently across machines.
    ''' </summary>
    Public Shared Function GetMd52(argInput As String) As String
        Dim Str1 As String = "chofndno34u8yhnfjk2389u34"
        Using objMD5 = New System.Security.Cryptography.MD5CryptoServiceProvider()
            Dim Result1 = System.BitConverter.ToString(objMD5.ComputeHash(System.Text.Encoding.Default.GetBytes(argInput))).Replace("-", String.Empty) & System.BitConverter.ToString(objMD5.ComputeHash(System.Text.Encoding.Default.GetBytes(Str1))).Replace("-", String.Empty)
            Return System.BitConverter.ToString(objMD5.ComputeHash(System.Text.Encoding.Default.GetBytes(Result1))).Replace("-", String.Empty)
        End Using
    End Function

    Public Shared Function GetMd5(content As String, Optional ByVal cortysize As Integer = 32) As String
        '将字符串转换为UTF-8的MD5加密字节数组
        Dim rawBytes() As Byte = New System.Text.UTF8Encoding().GetBytes(content)
        Dim s() As Byte = CType(System.Security.Cryptography.CryptoConfig.CreateFromName("MD5"), System.Security.Cryptography.HashAlgorithm).ComputeHash(rawBytes)
        Dim strResult As String = String.Empty '结果
        ' Size 16 keeps bytes 4 through 11, which are the middle 16 characters of the 32-character
        ' form. Any other size gives the full digest.
        Select Case cortysize
            Case 16
                For i As Integer = 4 To &HC - 1
                    strResult &= Hex(s(i)).PadLeft(2, "0").ToLower()
                Next
            Case 32
                For i As Integer = 0 To &H10 - 1
                    strResult &= Hex(s(i)).PadLeft(2, "0").ToLower()
                Next

            Case Else
                For i As Integer = 0 To &H10 - 1
                    strResult &= Hex(s(i)).PadLeft(2, "0").ToLower()
                Next

        End Select


        Return strResult
    End Function

End Class
End Namespace
