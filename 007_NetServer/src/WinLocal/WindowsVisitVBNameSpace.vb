Imports Microsoft.CodeAnalysis
Imports Microsoft.CodeAnalysis.VisualBasic
Imports Microsoft.CodeAnalysis.VisualBasic.Syntax

Namespace WinLocal
''' <summary>
''' Visual Basic twin of WindowsVisitCharpNameSpace: keeps the first namespace and the first class
''' name of a file.
''' </summary>
Public Class WindowsVisitVBNameSpace
    Inherits VisualBasicSyntaxRewriter

    Public VClassNameSyntaxNode As SyntaxNode = Nothing
    Public ClassName As String = String.Empty
    Public VNameSpace As String = String.Empty

    Public Overrides Function VisitClassStatement(node As ClassStatementSyntax) As SyntaxNode
        If String.IsNullOrWhiteSpace(ClassName) Then
            ClassName = node.Identifier.ValueText
            VClassNameSyntaxNode = node
        End If
        Return MyBase.VisitClassStatement(node)
    End Function

    Public Overrides Function VisitNamespaceStatement(node As NamespaceStatementSyntax) As SyntaxNode
        If String.IsNullOrWhiteSpace(VNameSpace) Then VNameSpace = node.Name.ToString().Replace(" ", String.Empty).Trim
        Return MyBase.VisitNamespaceStatement(node)
    End Function
End Class
End Namespace
