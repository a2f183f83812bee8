' Shared helpers for the WPF and WinForms processing. They cover a semantic-model check of whether
' a class derives from System.Windows.Window, XML resource generation, and a case-insensitive
' regex test. GenResx builds the resource document from the existing file or a built-in template
' and collects the keys already present. It then makes sure an auto-load marker is there through
' IsReadResxIsEnabledLocatol and XmlLocalElement, appends new entries and saves over the target
' path. The XmlDocument is passed by reference so each helper can replace or extend the same
' document.
Imports System.Collections.Concurrent
Imports System.Collections.Generic
Imports System.Collections.Immutable
Imports System.IO
Imports System.Text
Imports Microsoft.CodeAnalysis
Imports Microsoft.CodeAnalysis.CSharp
Imports Microsoft.CodeAnalysis.CSharp.Syntax
Imports MultiLangDll
Imports NetConfig
Imports System.Xml
Imports System.Text.RegularExpressions

Namespace WinLocal
    ''' <summary>
    ''' Wpf和Winform通用处理模块
    ''' </summary>
    Public Class Common

        ''' <summary>
        ''' 验证父类是否继承窗体
        ''' </summary>
        ''' <param name="VClassNameSyntaxNode"></param>
        ''' <returns></returns>
        Public Shared Function VerifyParentIsWinwow(ByRef vSemanticModel As SemanticModel, ByRef VClassNameSyntaxNode As SyntaxNode) As Boolean
            ' Each base type's display string is compared against this; the direct base must match
            ' exactly, while deeper bases are compared case-insensitively.
            Const V_Window As String = "System.Windows.Window"
            ' The base-type walk stops when a symbol's runtime type name equals this text.
            Const V_FrameworkWindows As String = "Microsoft.CodeAnalysis.Operations.FixedSizeArrayCreationOperation"
            If IsNothing(VClassNameSyntaxNode) Then
                Return False
            End If

            ' GetDeclaredSymbol gives the symbol for the class declaration; a Nothing result logs
            ' and returns False.
            Dim VSymbol As INamedTypeSymbol = vSemanticModel.GetDeclaredSymbol(VClassNameSyntaxNode)
            If IsNothing(VSymbol) Then
                StringExtensions.WriteLog("扫描类.Windows对象失败.".Mu(), ShowLogType.Debug)
                Return False
            End If
            Dim VNamespace As String = VSymbol.ToDisplayString()
            StringExtensions.WriteLog("扫描类.Symbol完成" & VNamespace, ShowLogType.Debug)

            ' The class itself is never compared; checking starts at its base type.
            VSymbol = VSymbol.BaseType
            If Not IsNothing(VSymbol) AndAlso VSymbol.ToDisplayString() = V_Window Then
                StringExtensions.WriteLog("扫描类.Symbol完成，识别基类2为:" & VSymbol.ToDisplayString(), ShowLogType.Debug)
                Return True
            Else
                ' Worked case: MainWindow derives from ShellBase, which derives from
                ' System.Windows.Window. The first test sees ShellBase and fails, the loop checks
                ' ShellBase again, steps up to Window with the counter at 1, and the next pass
                ' returns True.
                Dim VCountError As Integer = 0
                While Not IsNothing(VSymbol) AndAlso VSymbol.GetType.ToString() <> V_FrameworkWindows
                    StringExtensions.WriteLog("扫描类.Symbol完成，识别基类3为:" & VSymbol.ToDisplayString(), ShowLogType.Debug)
                    If VSymbol.ToDisplayString().ToLower() = V_Window.ToLower Then
                        Return True
                    End If
                    VSymbol = VSymbol.BaseType
                    VCountError += 1
                    ' The counter caps the walk at 20 base types, so a chain deeper than that
                    ' returns False even if Window lies further up.
                    If VCountError >= 20 Then
                        Exit While
                    End If
                End While
            End If

            Return False
        End Function
#Region "生成Resx文件具体详细"

        ''' <summary>
        ''' Lists four element names; SpanTID, MuTID and MuTL are the tags that the methods below
        ''' read and write.
        ''' </summary>
        Public Shared ReadOnly AssPrStr() As Object = {"SpanTID", "SpanTL", "MuTID", "MuTL"}

        ''' <summary>
        ''' 是否已配置MuLoad
        ''' </summary>
        ''' <param name="VResxPath">资源文件路径</param>
        ''' <param name="VDoc">XmlDoc初始化后的Xml</param>
        ''' <returns>是否已有Mu配置</returns>
        Public Shared Function IsReadResxIsEnabledLocatol(VResxPath As String, ByRef VDoc As XmlDocument) As Boolean
            Const AutoLoad_Key As String = "RES_AutoLoad"
            ' A missing file returns False without touching VDoc, so a document the caller built
            ' from a template is kept as it is.
            If Not File.Exists(VResxPath) Then
                Return False
            End If

            ' When the file exists, VDoc is replaced by a fresh UTF-8 parse of it, and whatever
            ' document the caller passed in is discarded.
            VDoc = New XmlDocument
            VDoc.LoadXml(File.ReadAllText(VResxPath, Encoding.UTF8))

            ' GetElementsByTagName searches every depth and the Name comparison is case-sensitive;
            ' the first MuTID named RES_AutoLoad returns True.
            For Each node As XmlNode In VDoc.DocumentElement.GetElementsByTagName("MuTID")
                If IsNothing(node.Attributes("Name")) Then
                    Continue For
                End If
                If IsNothing(node.Attributes("Name").Value) Then
                    Continue For
                End If
                If node.Attributes("Name").Value <> AutoLoad_Key Then
                    Continue For
                End If
                Return True

            Next
            Return False
        End Function

        ''' <summary>
        ''' 新增加资源类型节点
        ''' </summary>
        ''' <param name="VDoc">Xml文档</param>
        ''' <returns>创建新增节点好的XmlElement</returns>
        Public Shared Function XmlLocalElement(ByRef VDoc As XmlDocument) As XmlElement
            Const AutoLoad_Key As String = "RES_AutoLoad"
            Const AutoLoad_Value As String = "AutoLoadEnabled"
            ' Builds <MuTID Name="RES_AutoLoad"
            ' InnerText="AutoLoadEnabled"><MuTL>True</MuTL></MuTID>; NameOf yields the literal
            ' attribute names Name and InnerText. The element is only created here, and the caller
            ' attaches it.
            Dim VElement As XmlElement = VDoc.CreateElement("MuTID")

            Dim VAttr As XmlAttribute = VDoc.CreateAttribute(NameOf(XmlNode.Name))
            VAttr.Value = AutoLoad_Key
            VElement.Attributes.Append(VAttr)

            VAttr = VDoc.CreateAttribute(NameOf(XmlNode.InnerText))
            VAttr.Value = AutoLoad_Value
            VElement.Attributes.Append(VAttr)

            Dim VElementChildren As XmlElement = VDoc.CreateElement("MuTL")
            VElementChildren.InnerText = True.ToString()
            VElement.AppendChild(VElementChildren)

            Return VElement
        End Function

        ''' <summary>
        ''' Returns True once the document is saved to VSavePath. It returns False if the existing
        ''' file cannot be parsed or if any step outside the per-entry handler throws; failures are
        ''' logged, not raised.
        ''' </summary>
        Public Shared Function GenResx(ByRef vinfo As Dictionary(Of String, String), ByVal VSavePath As String, ByRef VDoc As XmlDocument, VTypeElementList As Dictionary(Of String, String)) As Boolean
            Try
                Dim KeyStr As String = String.Empty
                Dim _Keys = New HashSet(Of String)
                ' This template is used only when no file exists yet at the save path.
                Dim VXmlStr As String = My.Resources.XmlStrResx
                If File.Exists(VSavePath) Then
                    Try
                        VDoc = New XmlDocument
                        VDoc.LoadXml(File.ReadAllText(VSavePath, Encoding.UTF8))

                        ' Only direct children of the root are scanned; SpanTID is matched
                        ' case-insensitively and its Name value is recorded, so later entries with
                        ' that key are not added again.
                        For Each node As XmlNode In VDoc.DocumentElement.ChildNodes
                            If node.NodeType <> XmlNodeType.Element Then
                                Continue For

                            End If
                            If Not IsNothing(node.Attributes("Name")) Then
                                If node.Name.ToLower() = "spantid" Then
                                    KeyStr = node.Attributes("Name").Value
                                    If Not _Keys.Add(KeyStr) Then
                                        Continue For
                                    Else
                                        _Keys.Add(KeyStr)
                                    End If
                                End If
                            End If

                        Next

                        StringExtensions.WriteLog("Begin---Read Normal Resx File:" & VSavePath, ShowLogType.Debug)
                    Catch ex As Exception
                        StringExtensions.WriteLog("Exit---Read Normal Resx File Error:", ex, ShowLogType.Info)
                        ' An unreadable existing file stops the method before anything is written,
                        ' leaving that file as it was.
                        Return False
                    End Try
                Else
                    VDoc = New XmlDocument
                    VDoc.LoadXml(VXmlStr)
                    StringExtensions.WriteLog("Begin---Read Exist Resx File", ShowLogType.Debug)

                End If

                ' The marker is appended only when the file at VSavePath does not already
                ' contain one.
                If Not IsReadResxIsEnabledLocatol(VSavePath, VDoc) Then
                    VDoc.DocumentElement.AppendChild(XmlLocalElement(VDoc))
                End If

                ' Type element entries are written before the ordinary ones and are neither
                ' checked against nor added to the key set; a failing entry is logged and the rest
                ' continue.
                For Each kvp2 In VTypeElementList
                    Try
                        Dim VElement As XmlElement = VDoc.CreateElement("SpanTID")
                        Dim VAttr As XmlAttribute = VDoc.CreateAttribute("Name")
                        ' Each key gets this fixed suffix, so a key Foo is stored as
                        ' Name="Foo--$Arh_MsgId_Mu".
                        VAttr.Value = kvp2.Key & "--$Arh_MsgId_Mu"
                        VElement.Attributes.Append(VAttr)

                        ' xml:space="preserve" keeps leading and trailing whitespace in the text
                        ' when the file is read back.
                        VAttr = VDoc.CreateAttribute("xml:space", "http://www.w3.org/XML/1998/namespace")
                        VAttr.Value = "preserve"
                        VElement.Attributes.Append(VAttr)

                        Dim VElement2 As XmlElement = VDoc.CreateElement("MuTL")
                        VElement2.InnerText = kvp2.Value
                        VElement.AppendChild(VElement2)

                        VDoc.DocumentElement.AppendChild(VElement)

                        StringExtensions.WriteLog("Add kvp2---:" & kvp2.Key & "---" & kvp2.Value, ShowLogType.Debug)
                    Catch ex As Exception
                        StringExtensions.WriteLog("Add kvp2---:Error" & kvp2.Key & "---" & kvp2.Value, ShowLogType.Err)
                        StringExtensions.WriteLog("Add kvp2---:Error", ex, ShowLogType.Err)
                    End Try
                Next

                For Each kvp In vinfo
                    ' Keys already present in the existing file are skipped, so their stored text
                    ' wins: with a file holding A and vinfo holding A and B, only B is appended.
                    If Not _Keys.Add(kvp.Key) Then
                        Continue For
                    End If
                    _Keys.Add(kvp.Key)

                    Dim VElement As XmlElement = VDoc.CreateElement("SpanTID")
                    Dim VAttr As XmlAttribute = VDoc.CreateAttribute("Name")
                    VAttr.Value = kvp.Key
                    VElement.Attributes.Append(VAttr)

                    VAttr = VDoc.CreateAttribute("xml:space", "http://www.w3.org/XML/1998/namespace")
                    VAttr.Value = "preserve"
                    VElement.Attributes.Append(VAttr)

                    Dim VElement2 As XmlElement = VDoc.CreateElement("MuTL")
                    VElement2.InnerText = kvp.Value
                    VElement.AppendChild(VElement2)

                    VDoc.DocumentElement.AppendChild(VElement)

                    StringExtensions.WriteLog("Add kvp---:" & kvp.Key & "---" & kvp.Value, ShowLogType.Debug)
                Next

                ' Save overwrites the whole file at VSavePath with the merged document.
                VDoc.Save(VSavePath)

                Return True
            Catch ex As Exception
                StringExtensions.WriteLog("执行Wpf生成Resx时生成Xml内存对象失败:" & ex.Message, ShowLogType.Err)
                Return False
            End Try
        End Function
#End Region

        ''' <summary>
        ''' 正则校验
        ''' </summary>
        ''' <param name="VValue"></param>
        ''' <param name="VRegexStr"></param>
        ''' <returns></returns>
        Public Shared Function RegexVerify(VValue As String, VRegexStr As String) As Boolean
            ' The pattern may match anywhere in the value, ignoring case; a Nothing value or an
            ' invalid pattern makes Regex throw rather than return False.
            Return Regex.IsMatch(VValue, VRegexStr, RegexOptions.IgnoreCase)
        End Function

    End Class
End Namespace
