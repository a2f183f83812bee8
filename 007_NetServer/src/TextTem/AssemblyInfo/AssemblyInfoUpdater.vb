' Sets a project's version in one of two ways. For SDK-style project files it edits the <Version>
' element in the project XML. For other projects it uses Roslyn to edit or create an AssemblyInfo
' source file with an assembly-level SatelliteContractVersion attribute. ProcessProjectAutoAsync
' picks the route with IsSdkStyleProject, while ProcessProjectAsync opens the project in an
' MSBuildWorkspace and goes through UpdateOrAddAttributes or CreateNewAssemblyInfo. New attribute
' nodes come from CreateAttributeNode and existing ones are found by FindAttributeNode. Edited
' text is written straight to disk with File.WriteAllText rather than applied back to a workspace.
Imports Microsoft.CodeAnalysis.MSBuild
Imports Microsoft.CodeAnalysis
Imports Microsoft.CodeAnalysis.Editing
Imports Microsoft.CodeAnalysis.Text
Imports System.IO

Namespace TextTem.AssemblyInfo
Public Class AssemblyInfoUpdater
    Private Const ShortAttrName As String = "SatelliteContractVersion"
    Private Const AttrName As String = "System.Resources.SatelliteContractVersionAttribute"

    ''' <summary>
    ''' Returns True when the root element has an Sdk attribute, for example &lt;Project
    ''' Sdk="Microsoft.NET.Sdk"&gt;. Otherwise it returns True only if some direct child named
    ''' Version also carries an Sdk attribute, so &lt;Project ToolsVersion="15.0"&gt; alone gives
    ''' False. XDocument.Load throws on a missing file or malformed XML.
    ''' </summary>
    Private Function IsSdkStyleProject(path As String) As Boolean
        Dim xdoc = XDocument.Load(path)
        ' L'SDK-style si peut avoir omis xmlns, a souvent <Project Sdk="...">
        If xdoc.Root.Attribute("Sdk") Is Nothing Then
            ' Matching on LocalName ignores any xmlns, so both old namespaced and namespace-free
            ' project files are checked the same way.
            Return xdoc.Root.Elements().Any(
            Function(e) e.Name.LocalName = "Version" AndAlso e.Attribute("Sdk") IsNot Nothing)
        End If
        Return True
    End Function
    ''' <summary>
    ''' The names array sets the search order. It must hold at least one entry, because names(0) is
    ''' read when nothing matches. The node replaced is the whole attribute list returned by
    ''' FindAttributeNode, so any other attributes inside the same brackets are dropped along with
    ''' the match.
    ''' </summary>
    Public Sub UpdateOrAddAttributes(editor As DocumentEditor, names() As String, value As String)
        Dim root = editor.OriginalRoot
        Dim isVB = editor.SemanticModel.Language = "Visual Basic"

        ' Every lookup runs against OriginalRoot. The first name found is updated; when none is
        ' found, the attribute is added once under the first name.
        For Each name In names
            Dim attrNode = FindAttributeNode(root, name, isVB)
            If attrNode IsNot Nothing Then
                ' Met à jour la valeur de l'attribut
                Dim newAttr = CreateAttributeNode(name, value)
                editor.ReplaceNode(attrNode, newAttr)
                Return
            End If
        Next
        ' Ajoute l'attribut si absent
        editor.AddAttribute(editor.OriginalRoot, CreateAttributeNode(names(0), value))
    End Sub

    ''' <summary>
    ''' Uses the root's namespace so that found and added elements match the file's xmlns. Only the
    ''' first PropertyGroup and its first Version child are looked at. The file is overwritten in
    ''' place.
    ''' </summary>
    Private Sub UpdateSdkProjectFile(path As String, value As String)
        Dim xdoc = XDocument.Load(path)
        Dim ns = xdoc.Root.Name.Namespace

        ' Cherche (ou crée) le <PropertyGroup>
        Dim props = xdoc.Root.Element(ns + "PropertyGroup")
        If props Is Nothing Then
            props = New XElement(ns + "PropertyGroup")
            ' AddFirst puts the new group ahead of all others, so a later Element lookup returns
            ' this same group.
            xdoc.Root.AddFirst(props)
        End If

        ' MAJ ou ajout de la balise <Version>
        Dim versionElt = props.Element(ns + "Version")
        If versionElt IsNot Nothing Then
            versionElt.Value = value
        Else
            props.Add(New XElement(ns + "Version", value))
        End If

        xdoc.Save(path)
    End Sub

    ''' <summary>
    ''' Applies the same find-or-create pattern as UpdateSdkProjectFile, but with fixed values:
    ''' Version becomes 1.0.0 and FileVersion becomes 1.0.1. Each key is updated where it exists and
    ''' appended to the first PropertyGroup otherwise.
    ''' </summary>
    Sub UpdateProjectProperty(projectPath As String)
        Dim xdoc As XDocument = XDocument.Load(projectPath)
        Dim root As XElement = xdoc.Root

        ' Cherche ou crée un PropertyGroup pour insérer les propriétés
        Dim ns = root.Name.Namespace
        Dim propertyGroup As XElement = root.Element(ns + "PropertyGroup")
        If propertyGroup Is Nothing Then
            propertyGroup = New XElement(ns + "PropertyGroup")
            root.AddFirst(propertyGroup)
        End If

        ' Définir les propriétés à insérer (nom, valeur)
        Dim properties = New Dictionary(Of String, String) From {
        {"Version", "1.0.0"},
        {"FileVersion", "1.0.1"}
    }

        ' Pour chaque propriété, update ou ajout s'il n'existe pas
        For Each kvp In properties
            Dim versionElement = propertyGroup.Element(ns + kvp.Key)
            If versionElement IsNot Nothing Then
                versionElement.Value = kvp.Value
            Else
                propertyGroup.Add(New XElement(ns + kvp.Key, kvp.Value))
            End If
        Next

        ' Sauvegarder les modifications dans le fichier projet
        xdoc.Save(projectPath)
        Console.WriteLine("Propriétés Version et FileVersion ajoutées/modifiées dans ")
    End Sub
    ''' <summary>
    ''' Builds a throwaway compilation unit that holds the attribute, then reads the first attribute
    ''' back out of it. The result therefore has the assembly-level form the generator gives
    ''' compilation-unit attributes. The value is emitted as a string literal, so value "1.0.0"
    ''' yields SatelliteContractVersion("1.0.0"). The language follows Module1.Mproject, not the
    ''' project being edited.
    ''' </summary>
    Public Function CreateAttributeNode(attrName As String, value As String) As SyntaxNode
        Dim gen = SyntaxGenerator.GetGenerator(Module1.Mproject)
        Dim literalExpr = gen.LiteralExpression(value)
        Dim attrArg = gen.AttributeArgument(literalExpr)
        Dim attrNode = gen.Attribute(attrName, {attrArg})
        Return gen.GetAttributes(gen.AddAttributes(gen.CompilationUnit(), attrNode)).First()
    End Function
    ''' <summary>
    ''' Places the file next to the project file and overwrites any file already there. Take(1)
    ''' means only the first name is written, so {"SatelliteContractVersion", ...} produces a single
    ''' attribute line. The file holds only that text and is not added to the Roslyn project.
    ''' </summary>
    Sub CreateNewAssemblyInfo(project As Project, attrNames() As String, value As String)
        Dim assemblyInfoFileName = If(project.Language = "Visual Basic", "AssemblyInfo.vb", "AssemblyInfo.cs")
        Dim assemblyInfoFilePath = IO.Path.Combine(IO.Path.GetDirectoryName(project.FilePath), assemblyInfoFileName)

        Dim attributes As New List(Of String)
        For Each name In attrNames.Take(1)
            Dim attrNode = CreateAttributeNode(name, value)
            attributes.Add(attrNode.NormalizeWhitespace().ToFullString())
        Next
        ' Écrit manuellement le code dans le fichier
        System.IO.File.WriteAllText(assemblyInfoFilePath,
            String.Join(Environment.NewLine, attributes))

    End Sub
    ''' <summary>
    ''' Walks all descendants in document order and returns the first attribute list with an
    ''' assembly-targeted attribute whose name contains attrName as a substring. Because of the
    ''' substring match, "SatelliteContractVersion" also matches
    ''' "System.Resources.SatelliteContractVersionAttribute". In Visual Basic the target is read per
    ''' attribute, in C# per list. The list node is returned, not the attribute, and Nothing when no
    ''' list matches.
    ''' </summary>
    Public Function FindAttributeNode(root As SyntaxNode, attrName As String, isVB As Boolean) As SyntaxNode
        For Each node In root.DescendantNodes()
            If isVB AndAlso TypeOf node Is Microsoft.CodeAnalysis.VisualBasic.Syntax.AttributeListSyntax Then
                Dim attrList = DirectCast(node, Microsoft.CodeAnalysis.VisualBasic.Syntax.AttributeListSyntax)
                For Each attr In attrList.Attributes
                    If attr.Target IsNot Nothing AndAlso
                   attr.Target.AttributeModifier.IsKind(Microsoft.CodeAnalysis.VisualBasic.SyntaxKind.AssemblyKeyword) AndAlso
                   attr.Name.ToString().Contains(attrName) Then
                        Return attrList
                    End If
                Next
            ElseIf Not isVB AndAlso TypeOf node Is Microsoft.CodeAnalysis.CSharp.Syntax.AttributeListSyntax Then
                Dim attrList = DirectCast(node, Microsoft.CodeAnalysis.CSharp.Syntax.AttributeListSyntax)
                If attrList.Target IsNot Nothing AndAlso
               attrList.Target.Identifier.IsKind(Microsoft.CodeAnalysis.CSharp.SyntaxKind.AssemblyKeyword) Then
                    For Each attr In attrList.Attributes
                        If attr.Name.ToString().Contains(attrName) Then
                            Return attrList
                        End If
                    Next
                End If
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Picks the first document whose name contains "AssemblyInfo". When none exists, it adds one
    ''' under a Properties folder holding SatelliteContractVersion("1.0.0"). Roslyn projects are
    ''' immutable snapshots, so the returned project must be applied by the caller to take effect.
    ''' </summary>
    Public Async Function EnsureAssemblyInfoAttribute(project As Project) As Task(Of Project)
        Dim gen = SyntaxGenerator.GetGenerator(project)

        ' Chercher un fichier déjà ouvert avec 'AssemblyInfo'
        Dim doc = project.Documents.FirstOrDefault(Function(d) d.Name.Contains("AssemblyInfo"))
        Dim attrNode = gen.Attribute("SatelliteContractVersion", gen.AttributeArgument(gen.LiteralExpression("1.0.0")))
        Dim fullAttrList = gen.AddAttributes(gen.CompilationUnit(), attrNode)

        If doc Is Nothing Then
            ' Pas de fichier AssemblyInfo : on en crée un
            Dim fileName = If(project.Language = "Visual Basic", "AssemblyInfo.vb", "AssemblyInfo.cs")

            Dim code = fullAttrList.NormalizeWhitespace().ToFullString()
            Dim newDoc = project.AddDocument(fileName, code, folders:={"Properties"})
            Return newDoc.Project
        Else
            Dim editor = Await DocumentEditor.CreateAsync(doc)
            Dim newSolution = editor.GetChangedDocument().Project
            Return newSolution
        End If
    End Function
    ''' <summary>
    ''' FindAttributeNode already returns a list, and AncestorsAndSelf starts with that node, so
    ''' parentAttrList is normally attrNode itself. The changed document is returned without being
    ''' written to disk.
    ''' </summary>
    Public Async Function UpdateProjectAttributeAsync(doc As Document, attrName As String, newValue As String) As Task(Of Document)
        Dim editor As DocumentEditor = Await DocumentEditor.CreateAsync(doc)
        Dim generator = editor.Generator
        Dim root = Await doc.GetSyntaxRootAsync()
        ' Looks up the assembly attribute list that carries the name.
        Dim attrNode = FindAttributeNode(root, attrName, doc.Project.Language = LanguageNames.VisualBasic)
        Dim newAttr = CreateAttributeNode(attrName, newValue)

        If attrNode IsNot Nothing Then
            ' Si l'attribut existe, on le remplace par la nouvelle valeur
            Dim parentAttrList = attrNode.AncestorsAndSelf().OfType(Of SyntaxNode).
                               FirstOrDefault(Function(n) n.GetType().Name.Contains("AttributeList"))
            If parentAttrList IsNot Nothing Then
                editor.ReplaceNode(parentAttrList, newAttr)
            Else
                editor.ReplaceNode(attrNode, newAttr)
            End If
        Else
            ' Sinon, on ajoute l'attribut au projet
            editor.AddAttribute(root, newAttr)
        End If
        Return editor.GetChangedDocument()
    End Function

    ''' <summary>
    ''' Only the shape of the project file decides the route: SDK-style files get a &lt;Version&gt;
    ''' edit, all others get an AssemblyInfo edit.
    ''' </summary>
    Public Async Function ProcessProjectAutoAsync(projectPath As String, newValue As String) As Task

            If IsSdkStyleProject(projectPath) Then
                Console.WriteLine("Projet SDK-style détecté : mise à jour de <Version>.")
                UpdateSdkProjectFile(projectPath, newValue)
            Else
            Console.WriteLine("Projet legacy détecté : mise à jour de AssemblyInfo.")
            Await UpdateLegacyAssemblyInfoAsync(projectPath, newValue)
        End If

    End Function
    ''' <summary>
    ''' The AssemblyInfo document is looked up in Module1.Mproject by exact name, ignoring case.
    ''' projectPath is used only to choose the folder when a new file has to be created.
    ''' </summary>
    Private Async Function UpdateLegacyAssemblyInfoAsync(projectPath As String, value As String) As Task
        Dim assemblyDoc = Mproject.Documents.FirstOrDefault(Function(d) d.Name.Equals("AssemblyInfo.vb", StringComparison.OrdinalIgnoreCase) OrElse
                                                                     d.Name.Equals("AssemblyInfo.cs", StringComparison.OrdinalIgnoreCase))

        Dim gen = SyntaxGenerator.GetGenerator(Module1.Mproject)
        Dim attrNode = gen.Attribute(ShortAttrName, gen.AttributeArgument(gen.LiteralExpression(value)))

        If assemblyDoc IsNot Nothing Then
            Dim editorAsm = Await DocumentEditor.CreateAsync(assemblyDoc)
            Dim asmRoot = Await assemblyDoc.GetSyntaxRootAsync()
            ' Takes the assembly attribute list that carries SatelliteContractVersion.
            Dim attrNodeLegacy = FindAttributeNode(asmRoot, ShortAttrName, Module1.Mproject.Language = LanguageNames.VisualBasic)
            If attrNodeLegacy IsNot Nothing Then
                ' Replaces the whole matched list with a freshly generated attribute that carries
                ' the new value.
                editorAsm.ReplaceNode(attrNodeLegacy, CreateAttributeNode(ShortAttrName, value))
            Else
                editorAsm.AddAttribute(asmRoot, attrNode)
            End If
            Dim changedDoc = editorAsm.GetChangedDocument()
            Dim filePath = assemblyDoc.FilePath
            ' Applique la modification dans la solution réelle
            System.IO.File.WriteAllText(filePath, (Await changedDoc.GetTextAsync()).ToString())
        Else
            Dim dir = System.IO.Path.GetDirectoryName(projectPath)
            Dim fileName = If(Mproject.Language = "Visual Basic", "AssemblyInfo.vb", "AssemblyInfo.cs")
            Dim fullPath = System.IO.Path.Combine(dir, fileName)
            ' The new file's content is only the generated assembly attribute, formatted by
            ' NormalizeWhitespace.
            Dim code = gen.AddAttributes(gen.CompilationUnit(), attrNode).NormalizeWhitespace.ToFullString()
            System.IO.File.WriteAllText(fullPath, code)
            Console.WriteLine($"Fichier {fileName} créé avec attribut SatelliteContractVersion.")
        End If
    End Function

    ''' <summary>
    ''' Opens the project through MSBuild and always uses the value "1.0.0". The Using block
    ''' disposes the workspace once the file has been written.
    ''' </summary>
    Public Async Function ProcessProjectAsync(projectPath As String) As Task
        Using workspace As MSBuildWorkspace = MSBuildWorkspace.Create()
            Dim project As Project = Await workspace.OpenProjectAsync(projectPath)

            Dim compilation = Await project.GetCompilationAsync()
            Dim attrNames = {"SatelliteContractVersion", "System.Resources.SatelliteContractVersionAttribute"}

            Dim attributeValue As String = "1.0.0"
            ' 2. Trouver ou créer le fichier contenant AssemblyInfo
            Dim assemblyDoc = project.Documents.FirstOrDefault(Function(d) d.Name.Contains("AssemblyInfo"))
            If assemblyDoc IsNot Nothing Then
                Dim editor As DocumentEditor = Await DocumentEditor.CreateAsync(assemblyDoc)
                UpdateOrAddAttributes(editor, attrNames, attributeValue)
                Dim changedDoc = editor.GetChangedDocument()
                System.IO.File.WriteAllText(assemblyDoc.FilePath, (Await changedDoc.GetTextAsync()).ToString())
            Else

                CreateNewAssemblyInfo(project, attrNames, attributeValue)
            End If

        End Using
    End Function
End Class
End Namespace
