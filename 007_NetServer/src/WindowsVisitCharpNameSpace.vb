Imports System
Imports System.Linq
Imports Microsoft.CodeAnalysis
Imports Microsoft.CodeAnalysis.CSharp
Imports Microsoft.CodeAnalysis.CSharp.Syntax

''' <summary>
''' Used only to read a C# tree. It records the first class and the first namespace it meets, and
''' the base visits return nodes unchanged.
''' </summary>
Public Class WindowsVisitCharpNameSpace
    Inherits CSharpSyntaxRewriter


    Public VClassNameSyntaxNode As SyntaxNode = Nothing
    Public ClassName As String = String.Empty

    Public Overrides Function VisitClassDeclaration(node As ClassDeclarationSyntax) As SyntaxNode
        If String.IsNullOrWhiteSpace(ClassName) = True Then

            ' The first identifier token among the class's direct tokens is its name. Classes
            ' visited after ClassName is set are ignored.
            ClassName = node.ChildTokens().Where(Function(x) x.IsKind(SyntaxKind.IdentifierToken)).First.ValueText
            VClassNameSyntaxNode = node
        End If

        Return MyBase.VisitClassDeclaration(node)
    End Function
    Public VNameSpace As String = String.Empty
    ''' <summary>
    ''' Only the first namespace declaration is recorded. Because ToFullString includes trivia,
    ''' three message texts are stripped out and the result is trimmed.
    ''' </summary>
    Public Overrides Function VisitNamespaceDeclaration(node As NamespaceDeclarationSyntax) As SyntaxNode
        If String.IsNullOrWhiteSpace(VNameSpace) = False Then Return MyBase.VisitNamespaceDeclaration(node)


        VNameSpace = node.Name.ToFullString
        If Not String.IsNullOrWhiteSpace(VNameSpace) Then VNameSpace = VNameSpace.Replace(MessageTexts._32(), String.Empty).Replace(MessageTexts._105(), String.Empty).Replace(MessageTexts._106(), String.Empty).Trim
        Return MyBase.VisitNamespaceDeclaration(node)
    End Function

End Class
