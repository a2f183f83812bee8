' Computes the lowercase hexadecimal MD5 digest of a string's UTF-8 bytes; Nothing or any failure
' returns an empty string.
Namespace Qt.Security
Public Class MD5_
    Public Shared Function GetMd5(ByVal EncryptString As String) As String
        Try
            If IsNothing(EncryptString) Then Return ""
            '转换成 二进制（字节） 字符串   
            Dim result As Byte() = New System.Text.UTF8Encoding().GetBytes(EncryptString)

            '获取对象，进行MD5加密，返回 字节数组   
            Dim output As Byte() = CType(System.Security.Cryptography.CryptoConfig.CreateFromName("MD5"), System.Security.Cryptography.HashAlgorithm).ComputeHash(result)

            Dim BackStr As String = ""

            ' MD5 always yields 16 bytes, so the result has 32 characters.
            For i As Integer = 0 To 15

                'x2的含义是：转换为 16进制
                BackStr += output(i).ToString("x2")

            Next i

            Return BackStr

        Catch
            Return ""
        End Try
    End Function
End Class
End Namespace
