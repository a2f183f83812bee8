' Finds WPF window and user-control code files in the loaded project, makes each one handle a
' Loaded event and adds System.Windows and System.Windows.Controls imports to it.
' WpfWindowsAddNameSpaceAndMuLoad walks every document of Mproject. It skips partial files and
' files that already mention either namespace, and asks InheritsFromTarget whether a document
' qualifies. InheritsFromTarget checks the first class's base types by their text and otherwise
' falls back to a companion XML file read by GetXamlRootTypeCompatible. Each changed document is
' backed up, pushed back into the workspace and written to disk in its original encoding.
Imports System.IO
Imports System.Text
Imports System.Xml
Imports Microsoft.CodeAnalysis
Imports Microsoft.CodeAnalysis.CSharp
Imports Microsoft.CodeAnalysis.CSharp.Syntax
Imports Microsoft.CodeAnalysis.Editing
Imports Microsoft.CodeAnalysis.VisualBasic
Imports Microsoft.CodeAnalysis.VisualBasic.Syntax
Imports Microsoft.CodeAnalysis.Text
Imports NetConfig

Public Class AWpfNameSpaceAnd
    ''' <summary>
    ''' Both namespaces are passed together to AddUsingDirectives, and HasExistingImports skips a
    ''' file if either one already appears.
    ''' </summary>
    Private Shared ReadOnly NamespacesToAdd() As String = New String() {"System.Windows", "System.Windows.Controls"}

#Region "检测是否是目标类型"

    ''' <summary>
    ''' InheritsFromTarget1 matches these by exact equality with ToDisplayString output, so only
    ''' these three spellings count there.
    ''' </summary>
    Private Shared ReadOnly TargetBaseTypes() As String = New String() {
        "Window",
        "System.Windows.Window",
        "UserControl"
    }

    ''' <summary>
    ''' Case-insensitive substring test on a base type's source text. Because "Window" alone is
    ''' enough, both "MainWindowBase" and "System.Windows.Window" match. Null or empty text gives
    ''' False.
    ''' </summary>
    Private Shared Function IsTargetType(typeStr As String) As Boolean
        If String.IsNullOrEmpty(typeStr) Then Return False

        Return typeStr.Contains("System.Windows.Window", StringComparison.OrdinalIgnoreCase) OrElse
               typeStr.Contains("Window", StringComparison.OrdinalIgnoreCase) OrElse
               typeStr.Contains("UserControl", StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>
    ''' Searches the whole file text rather than the import list. A match inside a comment or a
    ''' longer name such as "Imports System.Windows.Forms" also counts, and either namespace being
    ''' present is enough.
    ''' </summary>
    Private Shared Function HasExistingImports(root As SyntaxNode, language As String) As Boolean
        Dim rootText = root.ToFullString()
        Return NamespacesToAdd.Any(Function(ns) rootText.Contains("Imports " & ns) OrElse rootText.Contains("using " & ns))
    End Function

#End Region

#Region "添加 System.Windows 和 System.Windows.Controls 到 Overrides 之前"

    Public Shared Sub WpfWindowsAddNameSpaceAndMuLoad()

        ' Keeps the document as first read from the project, because UpdateDocument below needs it
        ' after document has been replaced.
        Dim doc As Document = Nothing
        For Each dId As DocumentId In Mproject.DocumentIds
            Try
                Dim document = Mproject.GetDocument(dId)
                doc = document
                If document.SourceCodeKind <> SourceCodeKind.Regular Then Continue For
                If document.FilePath.Contains("DialogSocketList.vb") Then Console.WriteLine()

                Dim root = document.GetSyntaxRootAsync().Result
                Dim model = MCompilation.GetSemanticModel(document.GetSyntaxTreeAsync().Result)

                ' Any file whose text contains " Partial " is skipped, so partial classes are left
                ' untouched.
                If root.ToFullString().Contains(" Partial ") Then
                    Continue For
                End If
                If HasExistingImports(root, document.Project.Language) Then
                    Continue For
                End If

                Dim editor = DocumentEditor.CreateAsync(document).Result
                Dim generator = editor.Generator
                Dim classNodes = root.DescendantNodes().Where(Function(n) generator.GetDeclarationKind(n) = DeclarationKind.Class)
                Dim hasLoaded As Boolean = False
                ' InheritsFromTarget inspects the whole document, not node, so its answer is the
                ' same for every class. hasLoaded makes EnsureLoadedEventAsync run at most once
                ' per file.
                For Each node In classNodes
                    If Not InheritsFromTarget(document) Then
                        Continue For
                    End If
                    If hasLoaded Then Continue For

                    Dim Sym As SyntaxNode = Nothing
                    ' The returned document replaces the current one and the editor is rebuilt on
                    ' it, so GetChangedDocument below yields the document carrying that change.
                    document = WPFAddLoaded.EnsureLoadedEventAsync(document, Sym)
                    editor = DocumentEditor.CreateAsync(document).Result
                    generator = editor.Generator
                    hasLoaded = True
                Next
                If hasLoaded = False Then
                    Continue For
                End If

                ' The backup is taken before anything is written to disk.
                BaseCommon.FileBak(document.FilePath, String.Empty)
                Dim newRoot = editor.GetChangedDocument()
                newRoot = DocAddNamespaces.AddUsingDirectives(newRoot, NamespacesToAdd)
                Roslyn_Common.UpdateDocument(doc, newRoot)
                ' Uses the encoding of the tree read before editing, keeping the file's original
                ' encoding.
                IO.File.WriteAllText(newRoot.FilePath, newRoot.GetTextAsync().Result.ToString, root.SyntaxTree.Encoding)

                MInfo.SendCach(InfoType.Log, "添加 System.Windows... 到 " & document.Name, ShowLogType.None)
                StringExtensions.WriteLog("添加 System.Windows... 到 " & document.Name, ShowLogType.None)
            Catch ex As Exception
                ' Each failure is logged and the loop moves on to the next document.
                MLog.WriteLog("examples.", ex)
            End Try
        Next

    End Sub

    ''' <summary>
    ''' Decides from the first element only. Window, UserControl or ResourceDictionary (any case,
    ''' prefix ignored through LocalName) give True, and any other root gives False. Malformed
    ''' input, a missing file or a file without elements yields False.
    ''' </summary>
    Public Shared Function GetXamlRootTypeCompatible(filePath As String, ByRef ven As Encoding) As String
        Try
            Using sr As New StreamReader(filePath, ven)
                ' Comments and whitespace are skipped so the first Element node reached is the
                ' root, and a DTD is ignored rather than rejected.
                Dim settings As New XmlReaderSettings With {
                    .IgnoreComments = True,
                    .IgnoreProcessingInstructions = False,
                    .IgnoreWhitespace = True,
                    .DtdProcessing = DtdProcessing.Ignore
                }
                Using reader As XmlReader = XmlReader.Create(sr, settings)
                    Do While reader.Read()
                        If reader.NodeType = XmlNodeType.Element Then
                            Dim local = reader.LocalName
                            If String.Equals(local, "Window", StringComparison.OrdinalIgnoreCase) Then Return True
                            If String.Equals(local, "UserControl", StringComparison.OrdinalIgnoreCase) Then Return True
                            If String.Equals(local, "ResourceDictionary", StringComparison.OrdinalIgnoreCase) Then Return True

                            Return False
                        End If
                    Loop
                End Using
            End Using
        Catch ex As Exception
            StringExtensions.WriteLog("判断Wpf窗体或用户控件失败", ex, ShowLogType.None)
            Return False
        End Try
        Return False
    End Function


#Region "判断是否继承自目标类型 BaseTypes"

    ''' <summary>
    ''' Walks the semantic base-type chain upward until a type has no base. It returns True at the
    ''' first ancestor whose display string is in TargetBaseTypes, so a class deriving from a
    ''' subclass of Window matches on the second step.
    ''' </summary>
    Private Shared Function InheritsFromTarget1(symbol As INamedTypeSymbol) As Boolean
        Dim baseType = symbol.BaseType
        While baseType IsNot Nothing
            If TargetBaseTypes.Contains(baseType.ToDisplayString()) Then
                Return True
            End If
            baseType = baseType.BaseType
        End While
        Return False
    End Function


    ''' <summary>
    ''' Uses syntax only and examines just the first class declaration in the file. Its C# base list
    ''' or VB Inherits clauses are tested with IsTargetType, and if none match it falls back to a
    ''' companion file.
    ''' </summary>
    Public Shared Function InheritsFromTarget(document As Document) As Boolean
        Dim root As SyntaxNode = document.GetSyntaxRootAsync.GetAwaiter.GetResult
        Dim lang As String = document.Project.Language

        If lang = LANG_CSHARP Then
            Dim classNode = root.DescendantNodes().OfType(Of ClassDeclarationSyntax)().FirstOrDefault()
            If Not classNode Is Nothing AndAlso Not classNode.BaseList Is Nothing Then
                ' C# base lists mix the base class with interfaces, so each entry is tested.
                For Each baseType In classNode.BaseList.Types
                    Dim typeName As String = baseType.ToString()
                    If IsTargetType(typeName) Then Return True
                Next
            End If
        ElseIf lang = LANG_VISUALBASIC Then
            Dim classBlock = root.DescendantNodes().OfType(Of ClassBlockSyntax)().FirstOrDefault()
            If Not classBlock Is Nothing AndAlso classBlock.Inherits.Any() Then
                For Each inheritsStmt In classBlock.Inherits
                    For Each typeSyntax In inheritsStmt.Types
                        Dim typeName As String = typeSyntax.ToString()
                        If IsTargetType(typeName) Then Return True
                    Next
                Next
            End If
        End If

        ' Without a path there is no companion file to check.
        If IsNothing(document.FilePath) OrElse String.IsNullOrWhiteSpace(document.FilePath) Then Return False
        Dim filePath As String = document.FilePath
        If Not String.IsNullOrEmpty(filePath) Then
            Dim uiClassFile As String = String.Empty
            ' The companion path is the file path minus its last three characters. Paths ending in
            ' neither suffix leave uiClassFile empty and end in False.
            If filePath.EndsWith(EXT_VBXML, StringComparison.OrdinalIgnoreCase) Then
                uiClassFile = filePath.Substring(0, filePath.Length - 3)
            ElseIf filePath.EndsWith(EXT_CSXML, StringComparison.OrdinalIgnoreCase) Then
                uiClassFile = filePath.Substring(0, filePath.Length - 3)
            End If
            If Not String.IsNullOrEmpty(uiClassFile) Then
                ' The code file's encoding is reused to read the companion file.
                If System.IO.File.Exists(uiClassFile) Then Return GetXamlRootTypeCompatible(uiClassFile, root.SyntaxTree.Encoding)
            End If
        End If
        Return False
    End Function


#End Region


#End Region

End Class
