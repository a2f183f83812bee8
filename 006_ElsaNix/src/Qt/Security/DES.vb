Imports System.Text
Imports System.IO
Imports System.Security.Cryptography
Imports ElsaNix.Qt.Config
Imports MultiLangDll

Namespace Qt.Security

#Region "DESEnCrypt"

''' <summary>
''' DESEnCrypt文件加密解密
''' </summary>
''' <remarks>文件加密使用的密钥格式必须是字符串，并且长度不能小于8，8以上的部分将被忽略。</remarks>
Public Class DES
    ''' <summary>
    ''' Shared IV text for Encode and Decode; its UTF-8 bytes become the DES IV, so it must encode
    ''' to exactly 8 bytes or creating the transform fails.
    ''' </summary>
    Public Shared _IV As String
    ''' <summary>
    ''' Default key for Encode and Decode when no key is passed; only its first 8 characters are
    ''' used, so it must hold at least 8 or Substring throws.
    ''' </summary>
    Public Shared _KEY As String
    ''' <summary>
    ''' Runs once, before the first use of any shared member, so both fields are set before Encode
    ''' or Decode reads them.
    ''' </summary>
    Shared Sub New()
        _KEY = "REPLACE_WITH_DES_KEY"
        _IV = "REPLACE_WITH_DES_IV"
    End Sub
    ''' <summary>
    ''' des解密
    ''' </summary>
    ''' <param name="DecryptString">待解密的字符串</param>
    ''' <param name="DecryptKey">解密密钥,要求为8位</param>
    ''' <returns>解密成功返回解密后的字符串</returns>
    Public Shared Function DESDecrypt(ByVal DecryptString As String, ByVal DecryptKey As String) As String
        ' The input checks throw before any cryptographic object is created; the message text is
        ' looked up from the resource key.
        If String.IsNullOrEmpty(DecryptString) Then Throw New Exception("MUL_ERR_DES_PARAM_DECSTR_NULL".Mu)
        If String.IsNullOrEmpty(DecryptKey) Then Throw New Exception("MUL_ERR_DES_PARAM_DECKEY_NULL".Mu)
        ' The check counts characters, not the bytes that Encoding.Default produces from them.
        If (DecryptKey.Length <> 8) Then Throw New Exception("MUL_ERR_DES_PARAM_DECKEY_LEN".Mu)
        ' This fixed IV is repeated in DESEncrypt; both must stay equal or no round trip works.
        Dim IV As Byte() = {&H12, &H34, &H56, &H78, &H90, &HAB, &HCD, &HEF}
        Dim rv As String = String.Empty
        Dim dCSP As New DESCryptoServiceProvider()
        Try
            ' Text that is not valid Base64 throws FormatException here, which the general Catch
            ' rethrows.
            Dim byEnc() As Byte = Convert.FromBase64String(DecryptString)
            Using msDec As New MemoryStream
            Using dec As ICryptoTransform = dCSP.CreateDecryptor(Encoding.Default.GetBytes(DecryptKey), IV)
            Using csDec As New CryptoStream(msDec, dec, CryptoStreamMode.Write)
            csDec.Write(byEnc, 0, byEnc.Length)
            ' The final flush removes the padding; a wrong key or damaged data usually throws
            ' CryptographicException here.
            csDec.FlushFinalBlock()
            ' Decoding with Encoding.Default matches DESEncrypt only; Encode and Decode use UTF-8
            ' and a different IV, so the two pairs cannot read each other's output.
            rv = Encoding.Default.GetString(msDec.ToArray)
            msDec.Close()
            msDec.Dispose()
            csDec.Close()
            csDec.Dispose()
            End Using
            End Using
            End Using
        Catch exIO As IOException
            ' Each Catch rethrows the caught exception, so no failure produces a return value.
            Throw exIO
        Catch exG As CryptographicException
            Throw exG
        Catch exA As ArgumentException
            Throw exA
        Catch exOth As Exception
            Throw exOth
        Finally
            ' Clear runs on success and on failure, releasing the provider's resources.
            dCSP.Clear()
        End Try
        Return rv
    End Function

    ''' <summary>
    ''' des加密
    ''' </summary>
    ''' <param name="EncryptString">待加密的字符串</param>
    ''' <param name="EncryptKey">加密密钥,要求为8位</param>
    ''' <returns>加密成功返回加密后的字符串</returns>
    Public Shared Function DESEncrypt(ByVal EncryptString As String, ByVal EncryptKey As String) As String
        '判断合法性
        If String.IsNullOrEmpty(EncryptString) Then Throw New Exception("MUL_ERR_DES_PARAM_DECSTR_NULL".Mu)
        If String.IsNullOrEmpty(EncryptKey) Then Throw New Exception("MUL_ERR_DES_PARAM_DECKEY_NULL".Mu)
        If EncryptKey.Length <> 8 Then Throw New Exception("MUL_ERR_DES_PARAM_DECKEY_LEN".Mu)
        Dim IV As Byte() = {&H12, &H34, &H56, &H78, &H90, &HAB, &HCD, &HEF}
        Dim rv As String = String.Empty
        Dim dCSP As New DESCryptoServiceProvider()
        Try
            ' Plain text becomes bytes through Encoding.Default, the same encoding DESDecrypt uses
            ' to turn them back.
            Dim byEnc() As Byte = Encoding.Default.GetBytes(EncryptString)
            Dim msEnc As New MemoryStream
            Dim csEnc As New CryptoStream(msEnc, dCSP.CreateEncryptor(Encoding.Default.GetBytes(EncryptKey), IV), CryptoStreamMode.Write)
            csEnc.Write(byEnc, 0, byEnc.Length)
            csEnc.FlushFinalBlock()
            ' Padding makes the ciphertext a whole number of 8-byte blocks. For example, 5 bytes
            ' of input give 8 bytes of ciphertext, which is 12 Base64 characters.
            rv = Convert.ToBase64String(msEnc.ToArray)
            msEnc.Close()
            msEnc.Dispose()
            csEnc.Close()
            csEnc.Dispose()
        Catch exIO As IOException
            Throw exIO
        Catch exG As CryptographicException
            Throw exG
        Catch exA As ArgumentException
            Throw exA
        Catch exOth As Exception
            Throw exOth
        Finally
            dCSP.Clear()
        End Try
        Return rv
    End Function

    ''' <summary>
    ''' des3解密
    ''' </summary>
    ''' <param name="DecryptString">待解密的字符串</param>
    ''' <param name="DecryptKey1">第一对解密密钥</param>
    ''' <param name="DecryptKey2">第二对解密密钥</param>
    ''' <param name="DecryptKey3">第三对解密密钥</param>
    ''' <returns>解密成功返回解密后的字符串,密钥要求为8位</returns>
    Public Shared Function DES3Decrypt(ByVal DecryptString As String, ByVal DecryptKey1 As String, _
                                       ByVal DecryptKey2 As String, ByVal DecryptKey3 As String) As String
        Dim result As String = String.Empty
        Try
            ' Keys are applied in order 1, 2, 3, the reverse of DES3Encrypt, which applies key 3
            ' first. So DES3Encrypt(s, a, b, c) is undone by DES3Decrypt with the same a, b, c.
            result = DESDecrypt(DecryptString, DecryptKey1)
            result = DESDecrypt(result, DecryptKey2)
            result = DESDecrypt(result, DecryptKey3)
        Catch ex As Exception
            Throw ex
        End Try
        Return result
    End Function

    ''' <summary>
    ''' des3加密
    ''' </summary>
    ''' <param name="EncryptString">待加密的字符串</param>
    ''' <param name="EncryptKey1">第一对加密密钥</param>
    ''' <param name="EncryptKey2">第二对加密密钥</param>
    ''' <param name="EncryptKey3">第三对加密密钥</param>
    ''' <returns>加密成功返回加密后的字符串,密钥要求为8位</returns>
    Public Shared Function DES3Encrypt(ByVal EncryptString As String, ByVal EncryptKey1 As String, _
                                       ByVal EncryptKey2 As String, ByVal EncryptKey3 As String) As String
        Dim result As String = String.Empty
        Try
            ' Each stage encrypts the previous stage's Base64 text, so the output grows at every
            ' step.
            result = DESEncrypt(EncryptString, EncryptKey3)
            result = DESEncrypt(result, EncryptKey2)
            result = DESEncrypt(result, EncryptKey1)
        Catch ex As Exception
            Throw ex
        End Try
        Return result
    End Function

    ''' <summary>
    ''' A non-blank key shorter than 8 characters makes Substring throw; any characters after the
    ''' eighth are ignored.
    ''' </summary>
    Public Shared Function Encode(data As String, Optional deskey As String = "") As String
        If String.IsNullOrWhiteSpace(deskey) Then
            deskey = _KEY.Substring(0, 8)
        Else
            deskey = deskey.Substring(0, 8)
        End If
        Dim btKey As Byte() = Encoding.UTF8.GetBytes(deskey)
        Dim btIV As Byte() = Encoding.UTF8.GetBytes(_IV)
        Using des As DESCryptoServiceProvider = New DESCryptoServiceProvider()
        Using ms As MemoryStream = New MemoryStream()
        Using enc As ICryptoTransform = des.CreateEncryptor(btKey, btIV)
        Using cs As CryptoStream = New CryptoStream(ms, enc, CryptoStreamMode.Write)
        ' The writer encodes the data as UTF-8, which Decode's StreamReader expects.
        Using sw As StreamWriter = New StreamWriter(cs)
        sw.Write(data)
        sw.Flush()
        ' The writer is flushed first so that all text reaches the CryptoStream before the final
        ' padded block is written into ms.
        cs.FlushFinalBlock()
        sw.Flush()
        ' GetBuffer can be longer than the data written, so only ms.Length bytes are encoded.
        Return Convert.ToBase64String(ms.GetBuffer(), 0, CInt(ms.Length))
        End Using
        End Using
        End Using
        End Using
        End Using
    End Function

    Public Shared Function Decode(data As String, Optional deskey As String = "") As String
        If String.IsNullOrWhiteSpace(deskey) Then
            deskey = _KEY.Substring(0, 8)
        Else
            deskey = deskey.Substring(0, 8)
        End If

        ' Blank input returns an empty string, while invalid Base64 returns Nothing, so callers
        ' can tell the two cases apart.
        If String.IsNullOrWhiteSpace(data) Then Return String.Empty
        Dim btKey As Byte() = Encoding.UTF8.GetBytes(deskey)
        Dim btIV As Byte() = Encoding.UTF8.GetBytes(_IV)
        Dim byEnc As Byte()
        Try
            ' Carriage returns are dropped and line feeds become '+', so "ab" CR LF "cd" is parsed
            ' as "ab+cd".
            data = data.Replace(Chr(13), "")
            data = data.Replace(Chr(10), Chr(43))
            byEnc = Convert.FromBase64String(data)
        Catch
            ' A parse failure returns Nothing instead of throwing.
            Return Nothing
        End Try

        Dim des As DESCryptoServiceProvider = New DESCryptoServiceProvider()
        Using des
        Using ms As MemoryStream = New MemoryStream(byEnc)
        Using dec As ICryptoTransform = des.CreateDecryptor(btKey, btIV)
        ' Decryption happens as the reader pulls bytes; a wrong key or IV surfaces from ReadToEnd
        ' and is not caught here.
        Using cs As CryptoStream = New CryptoStream(ms, dec, CryptoStreamMode.Read)
        Using sr As StreamReader = New StreamReader(cs)
        Return sr.ReadToEnd()
        End Using
        End Using
        End Using
        End Using
        End Using
    End Function
End Class

#End Region
End Namespace
