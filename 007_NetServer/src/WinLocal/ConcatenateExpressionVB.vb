' Recovers the literal text of a Visual Basic & concatenation from its Roslyn syntax tree,
' including characters written as Chr(n) calls. GetPropertyName handles one level and prepends
' that level's text to the ByRef string. It then recurses into the first nested concatenation
' child, so the result grows from right to left. GetConcatenateExpressionValue only forwards its
' arguments to GetPropertyName.
Imports Microsoft.CodeAnalysis
Imports Microsoft.CodeAnalysis.VisualBasic
Imports Microsoft.CodeAnalysis.VisualBasic.Syntax
Imports NetConfig
Imports System.Text
Imports System.Xml.Linq
Imports MultiLangDll.StringExtensions
Namespace WinLocal
Public Class ConcatenateExpressionVB
    ''' <summary>
    ''' Rebuilds the text of an &amp; chain by prepending each level's parts to Value_. For ("a"
    ''' &amp; Chr(66)) &amp; "c", this level adds "c" and the nested level adds "B" then "a", giving
    ''' "aBc". Each level uses only its first Chr call, but each of its literals.
    ''' </summary>
    Public Shared Function GetPropertyName(ByRef VConcate As BinaryExpressionSyntax, ByRef Value_ As String) As Boolean
        Try
            '二位数
            If VConcate.ChildNodes.Count > 2 Then
                Call "子节点>2".WriteLog(NetConfig.ShowLogType.LogShowTypeAll)
                Return False
            End If
            ' A level needs a string literal or an invocation child, so x & y with two identifiers
            ' returns False.
            If VConcate.ChildNodes.Where(Function(x) x.IsKind(VisualBasic.SyntaxKind.StringLiteralExpression)).Count <= 0 And VConcate.ChildNodes.Where(Function(x) x.IsKind(SyntaxKind.InvocationExpression)).Count <= 0 Then
                Call "没有具备目标特征的子节点-InvocationExpression".WriteLog(NetConfig.ShowLogType.LogShowTypeAll)
                Return False
            End If
            ' Only the & operator is accepted, so "a" + "b" returns False.
            If VConcate.ChildTokens.Where(Function(x) x.IsKind(VisualBasic.SyntaxKind.AmpersandToken) And x.ValueText = "&").Count <= 0 Then
                Call "没有具备目标特征的子节点-SyntaxIdentifier".WriteLog(NetConfig.ShowLogType.LogShowTypeAll)
                Return False
            End If
            '存在藏语文本的时候
            Dim Tibetan As SyntaxNode = Nothing
            Dim ChrText As String = ""
            If VConcate.ChildNodes.Where(Function(x) x.IsKind(SyntaxKind.InvocationExpression)).Count > 0 Then
                Tibetan = VConcate.ChildNodes.Where(Function(x) x.IsKind(SyntaxKind.InvocationExpression)).First
                ' The callee text is compared with ToFullString, so any trivia around "Chr" causes
                ' a mismatch. The first run of digits is converted with ChrW, so Chr(66) gives
                ' "B". A call with no digits makes CInt throw, and the Catch handles it.
                If (CType(Tibetan, InvocationExpressionSyntax).Expression.ToFullString) = "Chr" Then
                    Dim RepValue As String = System.Text.RegularExpressions.Regex.Match(Tibetan.ToFullString, "\d+").Value
                    ChrText = $"{ChrW(CInt(RepValue))}"
                    Value_ = ChrText & Value_
                Else
                    Call $"发现文本解析不是:  {Tibetan.ToFullString}".WriteLog(NetConfig.ShowLogType.LogShowTypeAll)
                End If
            End If
            ' The literals are reversed so that prepending keeps source order. For "a" & "b", "b"
            ' is added first and "a" goes before it.
            For Each Tibetan In VConcate.ChildNodes.Where(Function(x) x.IsKind(VisualBasic.SyntaxKind.StringLiteralExpression)).Reverse
                Dim TibetanStr = Tibetan.GetFirstToken.ValueText
                ' If Chr is the left operand, the right-hand literal must follow its character.
                ' For Chr(66) & "c" with Value_ empty, this yields "Bc".
                If ChrText <> "" AndAlso VConcate.Right Is Tibetan Then
                    Value_ = ChrText & TibetanStr & Value_.Substring(ChrText.Length)
                Else
                    Value_ = TibetanStr & Value_
                End If
            Next
            '只要还有二位运算就启用递归
            If VConcate.ChildNodes.Where(Function(x) x.IsKind(VisualBasic.SyntaxKind.ConcatenateExpression)).Count > 0 Then
                ' Value_ is passed on, so the nested left part is prepended to this level's text.
                Return GetPropertyName(CType(VConcate.ChildNodes.Where(Function(x) x.IsKind(VisualBasic.SyntaxKind.ConcatenateExpression)).First, BinaryExpressionSyntax), Value_)
            Else
                Return True
            End If
        Catch ex As Exception
            ' On failure, Value_ keeps the partial text built before the error.
            Call $"异常发生，返回{Value_}".WriteLog(ex, NetConfig.ShowLogType.LogShowTypeAll)
            Return False
        End Try
    End Function
    Public Shared Function GetConcatenateExpressionValue(ByRef VConcate As BinaryExpressionSyntax, ByRef Value_ As String) As Boolean
        Return GetPropertyName(VConcate, Value_)
    End Function
End Class
End Namespace
