' Scans every file under a folder that matches MessageTexts._793 and parses each one as XML. From
' each file it collects attribute texts that match a pattern into key/value pairs. A key is either
' an explicit attribute's value or an MD5 hex digest of the text, so the same text always yields
' the same key. GetValueType and IsPureValue classify strings by the same leading marker, _794,
' that the scan uses to skip values.
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Xml.Linq
Imports NetConfig

Public Class ScanXamlGetContent

    Private Const NamespaceUrl As String = "http://localization.example"
    ''' <summary>
    ''' Matches any single character from U+4E00 to U+9FA5, so one such character anywhere in a text
    ''' is enough.
    ''' </summary>
    Public Const DefaultChineseRegex As String = "[\u4e00-\u9fa5]"

    ''' <summary>
    ''' Returns one result for blank input and another when the trimmed text lacks the _794 prefix.
    ''' Otherwise it returns one of three results, chosen by the prefixes _798 and _800 in that
    ''' order.
    ''' </summary>
    Public Function GetValueType(value As String) As String
        If String.IsNullOrWhiteSpace(value) Then
            Return MessageTexts._796
        End If
        value = value.Trim()
        If Not value.StartsWith(MessageTexts._794) Then
            Return MessageTexts._797
        End If
        If value.StartsWith(MessageTexts._798) Then
            Return MessageTexts._799
        End If
        If value.StartsWith(MessageTexts._800) Then
            Return MessageTexts._801
        End If
        Return MessageTexts._802
    End Function

    ''' <summary>
    ''' Produces a lowercase-or-uppercase hex string per the _348 byte format.
    ''' </summary>
    Private Function GetMd5Hash(input As String) As String
        Using hasher As MD5 = MD5.Create()
            Dim hashBytes As Byte() = hasher.ComputeHash(Encoding.UTF8.GetBytes(input))
            Dim sb As New StringBuilder()
            For i = 0 To hashBytes.Length - 1
                sb.Append(hashBytes(i).ToString(MessageTexts._348))
            Next
            Return sb.ToString()
        End Using
    End Function

    ''' <summary>
    ''' Returns False for a missing attribute and True when the trimmed value does not start with
    ''' _794.
    ''' </summary>
    Public Function IsPureValue(attr As XAttribute) As Boolean
        If attr Is Nothing Then Return False
        Dim val As String = attr.Value?.Trim()
        Return Not val.StartsWith(MessageTexts._794)
    End Function

    Public Function ExtractToResxList(projectPath As String, Optional regexPattern As String = DefaultChineseRegex) As List(Of KeyValuePair(Of String, String))
        Dim resultList As New List(Of KeyValuePair(Of String, String))()
        Dim regex As New Regex(regexPattern)

        ' The search is recursive, so nested folders are included.
        Dim filePaths As String() = Directory.GetFiles(projectPath, MessageTexts._793, SearchOption.AllDirectories)

        For Each filePath As String In filePaths
            MInfo.SendCach(InfoType.Output, MessageTexts._245 & Path.GetFileName(filePath), ShowLogType.None)

            Try
                Dim xamlXml As XDocument = XDocument.Load(filePath)
                Dim rootElement = xamlXml.Root
                If rootElement Is Nothing Then Continue For

                ' Descendants excludes the root itself, so it is added with Union.
                Dim elementsWithX = rootElement.Descendants().Union({rootElement}).Where(Function(el) el.Attributes().Any(Function(a) a.Name.LocalName = MessageTexts._791))

                For Each element In elementsWithX
                    Dim xClassAttr = element.Attributes().First(Function(a) a.Name.LocalName = MessageTexts._791)
                    Dim xClassName As String = xClassAttr.Value
                    ' The value of the first _791 attribute is used as the name of the attribute
                    ' to read. An invalid name throws, and the catch skips the rest of that file.
                    Dim xKeyAttr = element.Attribute(xClassName)
                    Dim xKey As String = If(xKeyAttr IsNot Nothing, xKeyAttr.Value, String.Empty)

                    If xKey.Trim().StartsWith(MessageTexts._794) Then
                        Continue For
                    End If

                    ' Empty texts and texts with no pattern match are not collected.
                    If Not String.IsNullOrEmpty(xKey) AndAlso regex.IsMatch(xKey) Then
                        Dim resxKey As String = String.Empty

                        ' A non-empty _792 attribute supplies the key. Otherwise the key is the
                        ' hash, so identical texts collapse to one entry.
                        Dim explicitKeyAttr = element.Attributes().FirstOrDefault(Function(a) a.Name.LocalName = MessageTexts._792)
                        If explicitKeyAttr IsNot Nothing AndAlso Not String.IsNullOrEmpty(explicitKeyAttr.Value) Then
                            resxKey = explicitKeyAttr.Value
                        Else
                            resxKey = GetMd5Hash(xKey)
                        End If

                        ' The first pair with a given key wins, and later duplicates are dropped.
                        ' Each check scans the whole list.
                        If Not resultList.Any(Function(rKvp) rKvp.Key = resxKey) Then
                            resultList.Add(New KeyValuePair(Of String, String)(resxKey, xKey))
                        End If
                    End If
                Next
            Catch ex As Exception
                ' A file that fails to load or process is logged, and scanning continues with the
                ' next file.
                MLog.WriteLog(MessageTexts._795, ex)
            End Try
        Next

        Return resultList
    End Function
End Class
