' Rebuilds the text of a Visual Basic `&` concatenation from its syntax tree by joining its string
' literals and `ChrW` calls. It adds each piece to the front of `Value_`, taking operands right to
' left, then follows any nested concatenation on the left side. It returns False and logs when the
' shape is not handled.
Imports System.Text.RegularExpressions
Imports Microsoft.CodeAnalysis
Imports Microsoft.CodeAnalysis.VisualBasic
Imports BNBaseSharedLib
Imports Microsoft.CodeAnalysis.VisualBasic.Syntax

Imports ControlExts.CodeExtentions
Namespace WinLocal
Public Class ConcatenateExpressionVB
    ''' <summary>
    ''' `Value_` should start empty, because pieces are added in front of what it already holds.
    ''' </summary>
    Shared Function GetConcatenateExpressionValue(ByRef VConcate As BinaryExpressionSyntax, ByRef Value_ As String) As Boolean
        Return GetPropertyName(VConcate, Value_)
    End Function
    Shared Function GetPropertyName(ByRef VConcate As BinaryExpressionSyntax, ByRef Value_ As String) As Boolean
        Try
            ' A binary node normally has two operand children, so a third child means an
            ' unexpected shape.
            If VConcate.ChildNodes.Count > 2 Then
                WriteLog("ConcatenateExpression:Count:Fale", ShowLogType.Error)
                Return False
            End If
            If VConcate.ChildNodes.Where(Function(x) x.IsKind(SyntaxKind.StringLiteralExpression)).Count <= 0 And
                VConcate.ChildNodes.Where(Function(x) x.IsKind(SyntaxKind.InvocationExpression)).Count <= 0 Then
                WriteLog("ConcatenateExpression:StringLiteral:Fale", ShowLogType.Error)
                Return False
            End If
            If VConcate.ChildTokens.Where(Function(x) x.IsKind(SyntaxKind.AmpersandToken) And x.ValueText = "&").Count <= 0 Then
                WriteLog("ConcatenateExpression:AmpersandToken:Fale", ShowLogType.Error)
                Return False
            End If
            Dim vValueStatement As SyntaxNode = Nothing
            ' Children are read in reverse so that prepending keeps the order: for `"b" & "c"`,
            ' "c" is added first, then "b", which gives "bc".
            For Each vValueStatement In VConcate.ChildNodes.Reverse
            If vValueStatement.IsKind(SyntaxKind.InvocationExpression) Then
                If DirectCast(vValueStatement, InvocationExpressionSyntax).Expression.ToFullString = "Global.Microsoft.VisualBasic.ChrW" Then
                    ' The first run of digits is taken as the char code, so `ChrW(65)` gives "65"
                    ' and then "A".
                    Dim vChar As String = Regex.Match(vValueStatement.ToFullString, "\d+").Value
                    Value_ = ChrW(CInt(vChar)) & Value_
                Else
                    WriteLog("ConcatenateExpression:Regex:" & vValueStatement.ToFullString, ShowLogType.Error)
                End If
            End If
            If vValueStatement.IsKind(SyntaxKind.StringLiteralExpression) Then
                Dim vValue As String = vValueStatement.GetFirstToken.ValueText
                Value_ = vValue & Value_
            End If
            Next
            ' For `"a" & "b" & "c"`, the top node holds `("a" & "b")` and "c". Recursing on the
            ' left node prepends "ab" to "c".
            If VConcate.ChildNodes.Where(Function(x) x.IsKind(SyntaxKind.ConcatenateExpression)).Count > 0 Then
                Return GetPropertyName(VConcate.ChildNodes.Where(Function(x) x.IsKind(SyntaxKind.ConcatenateExpression)).First, Value_)
            End If
            Return True
        Catch ex As Exception
            ' On an exception, `Value_` may still hold a partly built string when False is
            ' returned.
            WriteLog("Er944002303231:" & Value_, ex, ShowLogType.Error)
            Return False
        End Try
    End Function
End Class
End Namespace
