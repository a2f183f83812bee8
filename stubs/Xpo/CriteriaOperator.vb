' Stand-in for XPO's CriteriaOperator: "Property op value" terms joined by And/Or, tested against objects in memory.
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports DevExpress.Xpo

Namespace DevExpress.Data.Filtering

    Public Class CriteriaOperator
        Private Shared ReadOnly Joiner As New Regex("\s+(and|or)\s+(?=(?:[^']*'[^']*')*[^']*$)", RegexOptions.IgnoreCase)
        Private Shared ReadOnly TermPattern As New Regex("^\s*\[?(\w+)\]?\s*(>=|<=|<>|!=|==|=|>|<)\s*(.+?)\s*$")
        Private ReadOnly mConstant As Boolean?
        Private ReadOnly mGroups As New List(Of List(Of Term))

        Private Class Term
            Public Name As String
            Public Op As String
            Public Value As Object

            Public Function Test(obj As Object) As Boolean
                Dim p = obj.GetType().GetProperty(Name)
                Dim a = If(p IsNot Nothing, p.GetValue(obj, Nothing), obj.GetType().GetField(Name).GetValue(obj))
                Dim b = If(Value Is Nothing OrElse a Is Nothing, Value, ClassInfo.Convert(Value, a.GetType()))
                Dim r = If(a Is Nothing OrElse b Is Nothing, If(a Is b, 0, If(a Is Nothing, -1, 1)), Comparer.Default.Compare(a, b))
                Select Case Op
                    Case "=", "==" : Return r = 0
                    Case "<>", "!=" : Return r <> 0
                    Case ">" : Return r > 0
                    Case "<" : Return r < 0
                    Case ">=" : Return r >= 0
                    Case Else : Return r <= 0
                End Select
            End Function
        End Class

        Private Sub New(constant As Boolean?)
            mConstant = constant
        End Sub

        Public Shared Function Parse(criteria As String, ParamArray parameters As Object()) As CriteriaOperator
            Dim result As New CriteriaOperator(Nothing)
            result.mGroups.Add(New List(Of Term))
            Dim parts = Joiner.Split(criteria)
            Dim next_ = 0
            For i = 0 To parts.Length - 1 Step 2
                If i > 0 AndAlso parts(i - 1).Equals("or", StringComparison.OrdinalIgnoreCase) Then result.mGroups.Add(New List(Of Term))
                Dim m = TermPattern.Match(parts(i))
                If Not m.Success Then Throw New FormatException("Unsupported criteria: " & parts(i))
                Dim raw = m.Groups(3).Value
                Dim value As Object
                If raw = "?" Then
                    value = parameters(next_)
                    next_ += 1
                ElseIf raw.Length >= 2 AndAlso raw.StartsWith("'") AndAlso raw.EndsWith("'") Then
                    value = raw.Substring(1, raw.Length - 2).Replace("''", "'")
                ElseIf raw.Equals("null", StringComparison.OrdinalIgnoreCase) Then
                    value = Nothing
                ElseIf raw.Equals("true", StringComparison.OrdinalIgnoreCase) OrElse raw.Equals("false", StringComparison.OrdinalIgnoreCase) Then
                    value = Boolean.Parse(raw)
                Else
                    value = Decimal.Parse(raw, CultureInfo.InvariantCulture)
                End If
                result.mGroups.Last().Add(New Term With {.Name = m.Groups(1).Value, .Op = m.Groups(2).Value, .Value = value})
            Next
            Return result
        End Function

        ' True lets every object through, False none.
        Public Shared Widening Operator CType(value As Boolean) As CriteriaOperator
            Return New CriteriaOperator(value)
        End Operator

        Friend Function Fit(obj As Object) As Boolean
            If mConstant.HasValue Then Return mConstant.Value
            Return mGroups.Any(Function(g) g.All(Function(t) t.Test(obj)))
        End Function
    End Class

End Namespace
