' Scans a project folder for XAML files and tags translatable controls. In each writable file, the
' root element is given a "lang" namespace declaration for the NamespaceUrl constant. Elements
' whose local name appears in PropertyMap and that set the mapped property then get a lang:Key
' attribute. ProcessProject drives the per-file loop and logging. ProcessXamlFile does the XML
' work and saves only when something changed.
Imports System.IO
Imports System.Xml.Linq
Imports Microsoft.CodeAnalysis.VisualBasic
Imports NetConfig

Public Class XamlScanHandler
    ''' <summary>
    ''' Any root attribute whose value equals this string counts as the declaration already being
    ''' present, whatever its prefix.
    ''' </summary>
    Private Const NamespaceUrl As String = "http://multilang.com"
    Private Const LangPrefix As String = "lang"

    ' 定义需要处理的控件属性映射（控件名-属性名）
    Private Shared PropertyMap As New Dictionary(Of String, String) From {
        {"Window", "Title"},
        {"FrameworkElement", "Title"},
        {"TextBox", "Text"},
        {"TextBlock", "Text"},
        {"Button", "Content"},
        {"CheckBox", "Content"},
        {"RadioButton", "Content"},
        {"Label", "Content"},
        {"ToggleButton", "Content"},
        {"ComboBoxItem", "Content"},
        {"ListBoxItem", "Content"},
        {"MenuItem", "Header"},
        {"TabItem", "Header"},
        {"Expander", "Header"},
        {"GroupBox", "Header"},
        {"DataGridColumn", "Header"},
        {"PasswordBox", "Tag"}
    }

    ''' <summary>
    ''' XDocument.Load errors are not caught here and reach the per-file handler in ProcessProject.
    ''' </summary>
    Private Sub ProcessXamlFile(filePath As String)
        Dim doc = XDocument.Load(filePath)
        Dim root = doc.Root
        If root Is Nothing Then
            Return
        End If
        Dim defaultNamespace As XNamespace = CType(NamespaceUrl, XNamespace)
        Dim namespaceAdded As Boolean = False

        Dim namespaceAttribute = root.Attributes().FirstOrDefault(Function(a) a.Value = NamespaceUrl)
        If namespaceAttribute Is Nothing Then
            ' 1. 删除既有的 "lang" 命名空间声明
            Dim currentAttributes = root.Attributes().ToList()
            ' An old xmlns:lang pointing at another URI is dropped, so the prefix can be rebound
            ' to NamespaceUrl.
            currentAttributes.RemoveAll(Function(a) a.Name.LocalName = LangPrefix AndAlso a.IsNamespaceDeclaration)

            ' 2. 找到最后一个命名空间声明的位置
            Dim insertIndex As Integer = -1
            For i As Integer = 0 To currentAttributes.Count - 1
                If currentAttributes(i).IsNamespaceDeclaration Then
                    insertIndex = i
                End If
            Next

            ' 3. 在正确位置插入新的命名空间声明
            Dim newNamespaceAttr = New XAttribute(XNamespace.Xmlns + LangPrefix, NamespaceUrl)
            If insertIndex <> -1 Then
                ' The new declaration goes right after the last existing xmlns attribute, which
                ' keeps declarations grouped ahead of the other attributes.
                currentAttributes.Insert(insertIndex + 1, newNamespaceAttr)
            Else
                currentAttributes.Insert(0, newNamespaceAttr) ' 没有命名空间声明，插在最前面
            End If
            ' GroupBy keeps the first attribute for each name, so duplicates are removed before
            ' the root's attributes are rewritten.
            root.ReplaceAttributes(currentAttributes.GroupBy(Function(a) a.Name).Select(Function(g) g.First))
            ' Setting this flag means the file is saved even if no element gets a key.
            namespaceAdded = True
        End If

        ' 2. 递归遍历所有元素（包括子元素）
        For Each element In root.Descendants().Union({root})
            Dim elementName = element.Name.LocalName
            ' Matching uses the element's local name only and must be exact, so only an element
            ' literally named FrameworkElement matches that entry, not its subclasses.
            If PropertyMap.ContainsKey(elementName) Then
                Dim targetProperty = PropertyMap.Item(elementName)
                Dim langKeyName = defaultNamespace + "Key"

                Dim keyAttr = element.Attribute(langKeyName)
                Dim classAttr = element.Attribute(targetProperty)

                ' Only attribute syntax is detected, so a property set as a child element gets no
                ' key. The key's value is the property name itself, for example TextBox with Text
                ' gets lang:Key="Text".
                If keyAttr Is Nothing AndAlso classAttr IsNot Nothing Then
                    ' 使用默认命名空间创建新属性
                    element.Add(New XAttribute(langKeyName, targetProperty))
                    namespaceAdded = True
                End If
            End If
        Next

        ' 4. 保存修改
        If namespaceAdded Then
            Try
                ' FileBak runs before Save, so if it throws, the file is not overwritten and the
                ' error is reported below.
                BaseCommon.FileBak(filePath, String.Empty)
                doc.Save(filePath)
            Catch ex As Exception
                ' Save errors are reported here and are not rethrown, so ProcessProject still
                ' reports success for this file.
                MInfo.Send(InfoType.Warn, "保存XAML文件时发生错误: " & ex.Message & ":" & filePath, ShowLogType.Popup)
                MLog.WriteLog("保存XAML文件时发生错误", ex)
            End Try
        End If

    End Sub


    Public Sub ProcessProject(projectPath As String)
        ' The search is recursive through all subfolders of projectPath.
        Dim xamlFiles = Directory.GetFiles(projectPath, "*.xaml", SearchOption.AllDirectories)
        StringExtensions.WriteLog("找到 " & xamlFiles.Length.ToString & " 个XAML文件:", ShowLogType.Normal)
        MInfo.Send(InfoType.Success, "找到 " & xamlFiles.Length.ToString & " 个XAML文件:", ShowLogType.Normal)

        For Each file In xamlFiles
            ' The per-file Try means one malformed or unreadable file is logged and the loop moves
            ' on to the next.
            Try
                Dim xamlFileInfo As New FileInfo(file)
                ' Read-only files are skipped before parsing, because saving over them would fail.
                If xamlFileInfo.IsReadOnly Then
                    StringExtensions.WriteLog("只读文件，跳过: " & xamlFileInfo.Name, ShowLogType.Normal)
                    MInfo.SendCach(InfoType.Success, "只读文件，跳过: " & xamlFileInfo.Name, ShowLogType.Normal)
                    Continue For
                End If
                MInfo.Send(InfoType.Success, "检查: " & xamlFileInfo.Name, ShowLogType.Normal)
                ProcessXamlFile(file)
            Catch ex As Exception
                StringExtensions.WriteLog("处理文件错误: ", ShowLogType.Normal)
                MInfo.Send(InfoType.Success, "处理文件错误:" & file, ShowLogType.Normal)
                MLog.WriteLog("处理文件错误", ex)
            End Try
        Next

        StringExtensions.WriteLog("自动添加完成！", ShowLogType.Normal)
        MInfo.Send(InfoType.Success, "自动添加完成！", ShowLogType.Normal)
    End Sub

End Class
