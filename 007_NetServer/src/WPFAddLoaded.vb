' Makes sure the first class in a Roslyn document has a "<ClassName>_Loaded" handler that calls
' InitializeComponent, and returns the edited and formatted document. If a member with that name
' already exists, the call is placed at the top of its body and the member is handed back through
' the ByRef argument. Otherwise a new private handler taking sender and RoutedEventArgs is built
' and placed in the class. In Visual Basic the new handler gets a "Handles Me.Loaded" clause, and
' an existing constructor may first get an extra statement. All async Roslyn calls are waited on
' through .Result, so the work runs synchronously on the caller's thread.
Imports System.Collections.Generic
Imports Microsoft.CodeAnalysis
Imports Microsoft.VisualBasic
Imports Microsoft.CodeAnalysis.Editing
Imports Microsoft.CodeAnalysis.Formatting
Imports Microsoft.CodeAnalysis.VisualBasic.Syntax
Imports Microsoft.CodeAnalysis.CSharp

Public Class WPFAddLoaded

    Shared Function EnsureLoadedEventAsyncA(document As Document) As Document

    End Function

    ''' <summary>
    ''' Mef is set to the existing handler when one is found and to Nothing when a new one is built;
    ''' it is left as passed in when the document has no class.
    ''' </summary>
    Shared Function EnsureLoadedEventAsync(document As Document, ByRef Mef As SyntaxNode) As Document

        Dim editor As DocumentEditor = DocumentEditor.CreateAsync(document).Result
        Dim generator As SyntaxGenerator = editor.Generator

        Dim root As SyntaxNode = document.GetSyntaxRootAsync().Result


        ' DescendantNodes walks in document order, so an outer class is found before any class
        ' nested in it.
        Dim classNode = root.DescendantNodes().FirstOrDefault(Function(n) generator.GetDeclarationKind(n) = DeclarationKind.Class)


        If classNode Is Nothing Then Return document

        Dim aa = generator.GetName(classNode)


        Dim programEnv2 As String = aa & "_Loaded"


        Dim members3 As List(Of SyntaxNode) = generator.GetMembers(classNode).ToList
        ' Matches the class's own handler name without regard to case. For example, class
        ' "MainWindow" gives "MainWindow_Loaded"; a child control's "Button1_Loaded" does not match.
        Dim method2 = members3.Any(Function(m) generator.GetName(m).Equals(programEnv2, StringComparison.OrdinalIgnoreCase))

        If method2 Then


            ' Uses the same test as the Any check above, so Mef is never Nothing on this path.
            Mef = members3.FirstOrDefault(Function(m) generator.GetName(m).Equals(programEnv2, StringComparison.OrdinalIgnoreCase))

            Dim invocation21 As SyntaxNode = generator.ExpressionStatement(
                generator.InvocationExpression(
            generator.MemberAccessExpression(generator.ThisExpression(), "InitializeComponent")))

            ' The line-break trivia is chosen by Mproject.Language, not by the document's own
            ' project.
            If Mproject.Language = "Visual Basic" Then
                invocation21 = invocation21.WithTrailingTrivia(VisualBasic.SyntaxFactory.ElasticCarriageReturnLineFeed)

            Else
                invocation21 = invocation21.WithTrailingTrivia(SyntaxFactory.ElasticCarriageReturnLineFeed)
            End If


            ' The annotation marks this call so the formatter pass at the end reformats only the
            ' nodes changed here.
            invocation21 = invocation21.WithAdditionalAnnotations(Formatter.Annotation)

            ' A Visual Basic method block takes the call through its own syntax below; a C# method
            ' takes it through the generator, ahead of its statements as well.
            Dim block3 As MethodBlockSyntax = TryCast(Mef, MethodBlockSyntax)
            If block3 Is Nothing Then
                editor.ReplaceNode(Mef, generator.WithStatements(Mef, {invocation21}.Concat(generator.GetStatements(Mef))))
            ElseIf block3.Statements.Any Then

                ' Putting the call before the first existing statement makes it run ahead of the
                ' handler's current code.
                Dim dfr As MethodBlockSyntax = block3.InsertNodesBefore(block3.Statements(0), {invocation21})
                editor.ReplaceNode(Mef, dfr)

            Else
                ' An empty body has no statement to anchor InsertNodesBefore on, so the call is
                ' added as the only statement.
                Dim d As MethodBlockSyntax = block3.AddStatements(DirectCast(invocation21, StatementSyntax))

                editor.ReplaceNode(Mef, d)

            End If


            Dim updatedDocument2 As Document = editor.GetChangedDocument()

            Dim dvxf As Document = Formatter.FormatAsync(updatedDocument2, Formatter.Annotation).Result

            Return dvxf

        Else
            Mef = Nothing
            ' Only a constructor among the class's direct members is considered.
            Dim xaml4 As SyntaxNode = members3.FirstOrDefault(Function(m) generator.GetDeclarationKind(m) = DeclarationKind.Constructor)

            If xaml4 IsNot Nothing AndAlso document.Project.Language = "Visual Basic" Then

                ' The enclosing condition already requires Visual Basic, so this always yields the
                ' Handles form, such as "Handles MainWindow_Loaded.Initialized".
                Dim methodNss As String = If(document.Project.Language = "Visual Basic", $"Handles {programEnv2}.Initialized", $"{programEnv2}.Initialized +=")

                Dim invocation4 As SyntaxNode = generator.IdentifierName(methodNss)

                invocation4 = invocation4.WithAdditionalAnnotations(Formatter.Annotation)

                Dim ctorStatements As List(Of SyntaxNode) = generator.GetStatements(xaml4).ToList()
                ' The new statement goes right after the first constructor statement whose text
                ' contains the MessageTexts._597() text; with no match it is appended at the end.
                Dim anchorStatement As SyntaxNode = ctorStatements.FirstOrDefault(Function(s) s.ToString().Contains(MessageTexts._597()))
                Dim updatedCtor As SyntaxNode
                If anchorStatement IsNot Nothing Then
                    Dim anchorIndex As Integer = ctorStatements.IndexOf(anchorStatement)
                    ' With the anchor at index 0, the new statement lands at index 1, right after
                    ' it.
                    ctorStatements.Insert(anchorIndex + 1, invocation4)
                Else
                    ctorStatements.Add(invocation4)
                End If
                updatedCtor = generator.WithStatements(xaml4, ctorStatements)
                editor.ReplaceNode(xaml4, updatedCtor)
                ' The editor is rebuilt on the changed document so that later lookups and edits
                ' work on nodes from the updated tree; nodes from the old tree would not be found
                ' in it.
                editor = DocumentEditor.CreateAsync(editor.GetChangedDocument()).Result
                generator = editor.Generator
                root = editor.GetChangedRoot()
            End If

            ' The parameters match a routed event handler signature; RoutedEventArgs is emitted as
            ' a bare name, so it binds only through the target file's own imports.
            Dim parameters As SyntaxNode() = {
generator.ParameterDeclaration("sender", generator.TypeExpression(SpecialType.System_Object)),
generator.ParameterDeclaration("e", generator.IdentifierName("RoutedEventArgs"))
}

            Dim ChildEventMethod As SyntaxNode = generator.MethodDeclaration(programEnv2, parameters, accessibility:=Microsoft.CodeAnalysis.Accessibility.Private)

            ' The new handler's whole body is this single InitializeComponent call.
            Dim invocation2 As SyntaxNode = generator.ExpressionStatement(
            generator.InvocationExpression(
            generator.MemberAccessExpression(generator.ThisExpression(), "InitializeComponent")))

            If document.Project.Language = "Visual Basic" Then

                Dim whitespaceTrivia As SyntaxTrivia = VisualBasic.SyntaxFactory.WhitespaceTrivia(" ")
                Dim keywordToken As SyntaxToken = VisualBasic.SyntaxFactory.Token(VisualBasic.SyntaxKind.MeKeyword)
                Dim eventContainer As KeywordEventContainerSyntax = VisualBasic.SyntaxFactory.KeywordEventContainer(keywordToken)

                ' Builds the clause "Handles Me.Loaded", so the handler is wired to the window's
                ' own Loaded event without code in the constructor.
                Dim handlesClauseItem As HandlesClauseItemSyntax = VisualBasic.SyntaxFactory.HandlesClauseItem(eventContainer, VisualBasic.SyntaxFactory.Token(VisualBasic.SyntaxKind.DotToken), VisualBasic.SyntaxFactory.IdentifierName("Loaded"))

                Dim handlesClauseItemList() As HandlesClauseItemSyntax = {handlesClauseItem}
                Dim handlesClauseItemSeparatedList As SeparatedSyntaxList(Of HandlesClauseItemSyntax) = VisualBasic.SyntaxFactory.SeparatedList(Of HandlesClauseItemSyntax)(handlesClauseItemList)
                Dim handlesClause As HandlesClauseSyntax = VisualBasic.SyntaxFactory.HandlesClause(handlesClauseItemSeparatedList)


                Dim triiv As SyntaxTrivia = VisualBasic.SyntaxFactory.ElasticCarriageReturnLineFeed

                ' The trailing line break keeps the handles clause and the body on separate lines
                ' before formatting runs.
                handlesClause = handlesClause.WithTrailingTrivia(triiv)

                invocation2 = invocation2.WithTrailingTrivia(triiv)


                ' The handles clause is attached only when the generator returned a Visual Basic
                ' method block.
                Dim block As MethodBlockSyntax = TryCast(ChildEventMethod, MethodBlockSyntax)

                If block IsNot Nothing Then


                    '此文件没有事件规则
                    Dim kd As MethodStatementSyntax = block.SubOrFunctionStatement
                    Dim kd33 As MethodStatementSyntax = kd.WithHandlesClause(handlesClause)
                    ChildEventMethod = block.WithSubOrFunctionStatement(kd33)


                End If

                ' The generated body starts out empty, so the list ends up holding only the
                ' InitializeComponent call.
                Dim ddfsStatements As List(Of SyntaxNode) = generator.GetStatements(block).ToList()
                ddfsStatements.Add(invocation2)
                ChildEventMethod = generator.WithStatements(ChildEventMethod, ddfsStatements)



                Console.WriteLine()

            Else
                'C#
                ' Update the current method declaration to include an invocation of "InitializeComponent"
                Dim methodDeclaration As CSharp.Syntax.MethodDeclarationSyntax = TryCast(ChildEventMethod, CSharp.Syntax.MethodDeclarationSyntax)
                Dim statementsd As List(Of SyntaxNode) = generator.GetStatements(methodDeclaration).ToList()
                statementsd.Add(invocation2)
                ChildEventMethod = generator.WithStatements(ChildEventMethod, statementsd)

            End If
            ' Annotating the whole new method lets the final format pass indent it to match the
            ' class.
            ChildEventMethod = ChildEventMethod.WithAdditionalAnnotations(Formatter.Annotation)

            ' The class is looked up again in the current root, which holds the constructor change
            ' when one was made, so the editor can find it.
            classNode = root.DescendantNodes.FirstOrDefault(Function(n) generator.GetDeclarationKind(n) = DeclarationKind.Class)


            members3 = generator.GetMembers(classNode).ToList

            ' In Visual Basic, a class that already has members gets the new handler above its
            ' first member; otherwise the generator's AddMember decides where it goes.
            If members3.Count > 0 AndAlso Mproject.Language = "Visual Basic" Then

                Dim first As SyntaxNode = members3.First
                Dim sText As String = ChildEventMethod.ToFullString

                editor.InsertBefore(members3.First, ChildEventMethod)

            Else

                Dim sText As String = ChildEventMethod.ToFullString

                '添加函数
                editor.AddMember(classNode, ChildEventMethod)

            End If

            ' Collects every queued edit into one document, then formats only the annotated nodes
            ' before returning it.
            Dim editedDocument As Document = editor.GetChangedDocument()

            Dim formattedDocument As Document = Formatter.FormatAsync(editedDocument, Formatter.Annotation).Result

            Return formattedDocument

        End If


    End Function


End Class
