' Converts IPv4 strings into IPv4-mapped IPv6 text in three styles, converts mapped addresses
' back, and validates IPv4 and IPv6 strings. Both full styles format the 16 mapped bytes through
' ToFullIp6Address. The zero-trimmed style then passes that text through Ip6RemvoeCompress. The
' conversions use IPAddress.Parse, so invalid input throws rather than returning a value.
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions
Namespace QT.Computer
Public Class IPConvertion

	''' <summary>
	''' 将IPv4格式的IP地址转换为IPv6格式的并移除压缩符("::")及前置0
	''' </summary>
	''' <param name="Ip4"></param>
	''' <returns></returns>
	Public Shared Function Ip4ToIp6_FullRmovezero(Ip4 As String) As String
		Dim Ip6 As String = Nothing
		Ip6 = ToFullIp6Address(System.Net.IPAddress.Parse(Ip4).MapToIPv6().GetAddressBytes())
		Ip6 = Ip6RemvoeCompress(Ip6)
		' Drops one leading colon when the result begins with one.
		If Ip6.StartsWith(":") Then
			Ip6 = Ip6.Substring(1, Ip6.Length - 1)
		End If
		Return Ip6
	End Function
	''' <summary>
	''' 将IPv4格式的IP地址转换为IPv6格式的(保留前置0，移除压缩符，如：::)
	''' </summary>
	''' <param name="Ip4"></param>
	''' <returns></returns>
	Public Shared Function Ip4ToIp6_Full(Ip4 As String) As String
		Dim Ip6 As String = Nothing
		Ip6 = ToFullIp6Address(System.Net.IPAddress.Parse(Ip4).MapToIPv6().GetAddressBytes())
		Return Ip6
	End Function

	Private Shared Function Ip6RemvoeCompress(ip As String) As String
		' "::" is masked as "@:" during the regex passes and restored at the end.
		Dim sRtn As String = ip.Replace("::", "@:")
		Dim aryGp() = ip.Split(":")
		' Removes runs of ":0" that follow a group, e.g. "ab:0:0" becomes "ab".
		Dim pattern As Regex = New Regex("\b(\w{1,4})(:0)*\b")
		sRtn = pattern.Replace(sRtn, "$1")
		' Shortens a run of zeros at the start of a group to one zero: "0000" becomes "0" and
		' "0001" becomes "01".
		Dim Zero As Regex = New Regex("(\b0+)")
		sRtn = Zero.Replace(sRtn, "0")
		Return sRtn.Replace("@", ":")
	End Function

	''' <summary>
	''' 以标准形式返回IPv6地址。
	''' </summary>
	''' <param name="Ip4"></param>
	''' <returns></returns>
	Public Shared Function Ip4ToIp6_Standard(Ip4 As String) As String
		Dim Ip6 As String = Nothing
		Ip6 = System.Net.IPAddress.Parse(Ip4).MapToIPv6().ToString()
		Return Ip6
	End Function

	''' <summary>
	''' 将IPv6格式的IP地址转换为IPv4格式的
	''' </summary>
	''' <param name="Ip6"></param>
	''' <returns></returns>
	Public Shared Function Ip6ToIp4(Ip6 As String) As String
		If String.IsNullOrWhiteSpace(Ip6) Then
			Return String.Empty
		End If
		Dim Ip4 As String = System.Net.IPAddress.Parse(Ip6).MapToIPv4().ToString()
		Return Ip4
	End Function

	''' <summary>
	''' 判断IPv6地址格式是否正确
	''' </summary>
	''' <param name="Ip6"></param>
	''' <returns></returns>
	Public Shared Function IsIP6Address(Ip6 As String) As Boolean
		If String.IsNullOrWhiteSpace(Ip6) Then
			Return False
		End If
		Dim addr As System.Net.IPAddress = Nothing
		If System.Net.IPAddress.TryParse(Ip6, addr) = False Then
			Return False
		End If
		Dim ipv4Pattern As String = "((\d{1,3})\.){3}(\d{1,3})"
		If Not System.Text.RegularExpressions.Regex.IsMatch(addr.ToString(), ipv4Pattern) Then
			'不为v4 地址
			Return True
		End If

		Return False
	End Function

	''' <summary>
	''' 将16位二进制数据格式化为16进制数据
	''' </summary>
	''' <param name="args"></param>
	''' <returns></returns>
	Private Shared Function ToFullIp6Address(args As Byte()) As String
		Dim byteAddress As Byte() = args
		' Checked only in debug builds.
		Debug.Assert(byteAddress.Length = 16, "Byte array is not 16 bytes long, unable to convert to ipv6 address.")

		Dim ipv6String As StringBuilder = New StringBuilder()

		' Eight groups, each made of two bytes as two lowercase hex digits; bytes 0xC0 and 0xA8
		' give "c0a8".
		For i As Integer = 0 To 15 Step 2
			ipv6String.AppendFormat("{0:x2}{1:x2}:", byteAddress(i), byteAddress(i + 1))
		Next

		ipv6String.Length -= 1 ''trim last colon from string

		Return ipv6String.ToString()
	End Function

	''' <summary>
	''' 判断IPv4地址格式是否正确
	''' </summary>
	''' <param name="Ip4"></param>
	''' <returns></returns>
	Public Shared Function IsIP4Address(Ip4 As String) As Boolean
		If String.IsNullOrWhiteSpace(Ip4) Then
			Return False
		End If
		Dim addr As System.Net.IPAddress = Nothing
		If System.Net.IPAddress.TryParse(Ip4, addr) = False Then
			Return False
		End If
		Dim ipv4Pattern As String = "^((\d{1,3})\.){3}(\d{1,3})$"
		' Both the input and its parsed form must consist of four dotted parts. TryParse accepts
		' shorthand such as "10.1", which this check rejects.
		If Not System.Text.RegularExpressions.Regex.IsMatch(Ip4, ipv4Pattern) Then
			Return False
		Else
			' The text that TryParse produces is tested against the same anchored pattern.
			If System.Text.RegularExpressions.Regex.IsMatch(addr.ToString(), ipv4Pattern) Then
				Return True
			Else
				Return False
			End If
		End If
	End Function

End Class
End Namespace
