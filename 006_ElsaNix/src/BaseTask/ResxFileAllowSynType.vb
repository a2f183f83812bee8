' Picks which top-level nodes of a resx XML document may be converted, by matching each against
' the enabled rules in MConfig.ResxSynTypeList. GetResxAllowSynTypeThList keeps only elements with
' the expected name. It then either marks a node fully allowed through an attribute, or asks
' IsExistsAllowSynTypeListIn, which reads the node's content attribute and hands it to
' IsExistsResxaAllowType for rule matching. Only results whose Mode is AllSyn are collected, and
' MOptionMode decides whether all of them are kept or only those whose flag attribute is false.
' Errors are logged and turn into Nothing or a skipped node instead of propagating.
Imports System.Xml
Imports NetConfig
Imports MultiLangDll
Imports ElsaNix.Qt.Config

Namespace BaseTask
    Public Class ResxFileAllowSynType

        Public Shared Function GetResxAllowSynTypeThList(ByRef VXmlDoc As XmlDocument) As List(Of XmlNode)
            MShowInfo.Show(InfoType.Information, "获取Resx文件中允许转换的节点...".Mu())
            Dim VResultList As New List(Of XmlNode)
            Dim VResxSynTypeData As ResxSynTypeData = Nothing

            For Each XNodeN In VXmlDoc.DocumentElement.ChildNodes
                Dim VXEle As XmlNode = CType(XNodeN, XmlNode)
                ' The Try sits inside the loop, so one malformed node is logged and skipped while
                ' the rest of the document is still scanned.
                Try
                    If Not (VXEle.Name.ToLower = StringDecoder._521()) Then Continue For
                    If Not IsNothing(VXEle.Attributes(StringDecoder._1842())) AndAlso VXEle.Attributes(StringDecoder._1842()).Value.ToLower = StringDecoder._1843() Then
                        VResxSynTypeData = New ResxSynTypeData
                        VResxSynTypeData.Mode = ResxSynTypeDataMode.AllSyn
                    Else
                        ' A rule matched here may have a Mode other than AllSyn; such a node is
                        ' then dropped by the check below.
                        VResxSynTypeData = ResxFileAllowSynType.IsExistsAllowSynTypeListIn(VXEle)
                    End If
                    If Not IsNothing(VResxSynTypeData) Then
                        If VResxSynTypeData.Mode = ResxSynTypeDataMode.AllSyn Then
                            ' If MOptionMode is neither All nor NewAdd, no node is added, so the
                            ' list comes back empty.
                            If MOptionMode = BaseFun.LangThMode.All Then
                                VResultList.Add(VXEle)
                            ElseIf MOptionMode = BaseFun.LangThMode.NewAdd Then
                                ' A missing flag attribute, or a value CBool cannot parse, throws
                                ' here; the Catch logs it and the node is left out.
                                If Not CBool(VXEle.Attributes(StringDecoder.DecodedText120()).Value) Then
                                    VResultList.Add(VXEle)
                                End If
                            End If
                        End If
                    End If
                Catch ex As Exception
                    MShowInfo.Show(InfoType.Error, "遍历XML节点出现异常:".Mu() & ex.Message)
                    Mlog.WriteLog(StringDecoder._1845(), ex, TextLog.ShowLogType.Normal)
                End Try
            Next
            MShowInfo.Show(InfoType.Information, "获取到可以转换的节点个数为:".Mu() & VResultList.Count.ToString())
            Return VResultList
        End Function

        Public Shared Function IsExistsAllowSynTypeListIn(ByRef VXPathElement As XmlNode) As ResxSynTypeData
            Try
                If VXPathElement.NodeType <> XmlNodeType.Element Then Return Nothing
                If VXPathElement.Name.ToLower <> StringDecoder._521().ToLower Then Return Nothing
                ' If the content attribute is absent, reading Value throws, and the Catch returns
                ' Nothing.
                Dim Content As String = VXPathElement.Attributes(StringDecoder._522()).Value
                ' Nodes that carry this extra attribute are never matched against the rules.
                If Not (IsNothing(VXPathElement.Attributes(StringDecoder._1838()))) Then Return Nothing
                Dim VResult As ResxSynTypeData = IsExistsResxaAllowType(Content)
                Return VResult
            Catch ex As Exception
                Mlog.WriteLog(StringDecoder.DecodedText190(), ex, TextLog.ShowLogType.Normal)
                Return Nothing
            End Try
        End Function

        Public Shared Function IsExistsResxaAllowType(ByVal Content As String) As ResxSynTypeData
            Try
                Dim VPropertyName As String = String.Empty
                ' The property name is everything after the first match of the separator, skipping
                ' one character past its index. For example, with a match at index 8 in a
                ' 14-character string, Substring(9, 5) returns the last five characters. With no
                ' match, it stays empty.
                If Content.IndexOf(StringDecoder._260()) > -1 Then
                    VPropertyName = Content.Substring(Content.IndexOf(StringDecoder._260()) + 1, Content.Length - Content.IndexOf(StringDecoder._260()) - 1)
                End If

                ' Rules are tried in list order, and the first enabled rule that matches is
                ' returned, so earlier rules take priority.
                For Each ScitData As ResxSynTypeData In MConfig.ResxSynTypeList
                    If Not ScitData.IsEnabled Then Continue For
                    If Not ScitData.IsRegex Then
                        Select Case ScitData.FilterMode
                            Case ResxSynTypeFilterMode.ContrlFullName
                                ' Both sides are lowercased, so this is a case-insensitive
                                ' whole-string comparison.
                                If ScitData.VValue.ToLower = Content.ToLower Then
                                    Return ScitData
                                End If
                            Case ResxSynTypeFilterMode.PropertyName
                                ' PropertyName rules cannot apply when the content has no
                                ' separator, so they are skipped and the next rule is tried.
                                If String.IsNullOrWhiteSpace(VPropertyName) Then Continue For
                                If ScitData.VValue.ToLower = VPropertyName.ToLower Then
                                    Return ScitData
                                End If
                        End Select
                    Else
                        Select Case ScitData.FilterMode
                            Case ResxSynTypeFilterMode.ContrlFullName
                                ' IsMatch succeeds on a match anywhere in the text unless the
                                ' pattern is anchored. An invalid pattern throws, and the Catch
                                ' then returns Nothing without trying the remaining rules.
                                If System.Text.RegularExpressions.Regex.IsMatch(Content, ScitData.VValue, System.Text.RegularExpressions.RegexOptions.IgnoreCase) Then
                                    Return ScitData
                                End If
                            Case ResxSynTypeFilterMode.PropertyName
                                If String.IsNullOrWhiteSpace(VPropertyName) Then Continue For
                                If System.Text.RegularExpressions.Regex.IsMatch(VPropertyName, ScitData.VValue, System.Text.RegularExpressions.RegexOptions.IgnoreCase) Then
                                    Return ScitData
                                End If
                        End Select
                    End If
                Next
                Return Nothing
            Catch ex As Exception
                Mlog.WriteLog(StringDecoder.DecodeString022(), ex, TextLog.ShowLogType.Normal)
                Return Nothing
            End Try
        End Function

    End Class
End Namespace
