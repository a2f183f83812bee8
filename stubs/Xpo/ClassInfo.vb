' Stand-in for XPO's class metadata: maps a persistent class to its SQLite table and columns by reflection.
Imports System.Globalization
Imports System.Reflection

Namespace DevExpress.Xpo

    Friend NotInheritable Class ColumnInfo
        Public Name As String
        Public Member As MemberInfo
        Public Type As Type
        Public Size As Integer
        Public NullValue As NullValueAttribute
        Public Association As String

        Public ReadOnly Property IsReference As Boolean
            Get
                Return GetType(XPBaseObject).IsAssignableFrom(Type)
            End Get
        End Property

        Public Function GetValue(obj As Object) As Object
            If TypeOf Member Is PropertyInfo Then Return DirectCast(Member, PropertyInfo).GetValue(obj, Nothing)
            Return DirectCast(Member, FieldInfo).GetValue(obj)
        End Function

        Public Sub SetValue(obj As Object, value As Object)
            If TypeOf Member Is PropertyInfo Then
                DirectCast(Member, PropertyInfo).SetValue(obj, value, Nothing)
            Else
                DirectCast(Member, FieldInfo).SetValue(obj, value)
            End If
        End Sub

        Public Function SqlType() As String
            Dim t = If(Nullable.GetUnderlyingType(Type), Type)
            If t Is GetType(String) Then Return If(Size > 0, "NVARCHAR(" & Size & ")", "TEXT")
            If t Is GetType(Boolean) Then Return "BIT"
            If t Is GetType(DateTime) Then Return "DATETIME"
            If t Is GetType(Byte()) Then Return "BLOB"
            If t Is GetType(Double) OrElse t Is GetType(Single) Then Return "REAL"
            If t Is GetType(Decimal) Then Return "NUMERIC"
            If t Is GetType(Guid) OrElse t Is GetType(Char) Then Return "TEXT"
            Return "INTEGER"
        End Function

        ' The value as a SQL parameter: NullValue and Nothing become NULL, enums their number.
        Public Function ToDb(value As Object) As Object
            If value Is Nothing OrElse (NullValue IsNot Nothing AndAlso Equals(value, NullValue.Value)) Then Return DBNull.Value
            If value.GetType().IsEnum Then Return Convert.ToInt64(value)
            If TypeOf value Is Guid Then Return value.ToString()
            Return value
        End Function

        Public Function FromDb(value As Object) As Object
            If TypeOf value Is DBNull AndAlso NullValue IsNot Nothing AndAlso Type.IsInstanceOfType(NullValue.Value) Then Return NullValue.Value
            Return ClassInfo.Convert(value, Type)
        End Function
    End Class

    Friend NotInheritable Class ClassInfo
        Public ReadOnly Type As Type
        Public ReadOnly Table As String
        Public ReadOnly Key As ColumnInfo
        Public ReadOnly AutoKey As Boolean
        Public ReadOnly Columns As New List(Of ColumnInfo)
        Private Shared ReadOnly Cache As New Dictionary(Of Type, ClassInfo)

        Public Shared Function [Get](t As Type) As ClassInfo
            SyncLock Cache
                Dim ci As ClassInfo = Nothing
                If Not Cache.TryGetValue(t, ci) Then
                    ci = New ClassInfo(t)
                    Cache(t) = ci
                End If
                Return ci
            End SyncLock
        End Function

        Private Sub New(t As Type)
            Type = t
            Table = If(t.GetCustomAttribute(Of PersistentAttribute)(False)?.MapTo, t.Name)
            If GetType(XPObject).IsAssignableFrom(t) Then
                Key = New ColumnInfo With {.Name = "Oid", .Member = GetType(XPObject).GetProperty("Oid"), .Type = GetType(Integer)}
                AutoKey = True
                Columns.Add(Key)
            End If
            Const Flags = BindingFlags.Public Or BindingFlags.Instance
            Dim members = t.GetProperties(Flags).Where(Function(p) p.CanRead AndAlso p.CanWrite AndAlso p.GetIndexParameters().Length = 0).Cast(Of MemberInfo)().Concat(t.GetFields(Flags))
            For Each m In members
                If GetType(XPBaseObject).Assembly Is m.DeclaringType.Assembly OrElse m.IsDefined(GetType(NonPersistentAttribute), True) Then Continue For
                Dim mt = If(TypeOf m Is PropertyInfo, DirectCast(m, PropertyInfo).PropertyType, DirectCast(m, FieldInfo).FieldType)
                If Not IsStorable(mt) Then Continue For
                Dim c As New ColumnInfo With {.Member = m, .Type = mt, .Name = If(m.GetCustomAttribute(Of PersistentAttribute)()?.MapTo, m.Name),
                    .Size = If(m.GetCustomAttribute(Of SizeAttribute)()?.Size, 0), .NullValue = m.GetCustomAttribute(Of NullValueAttribute)(),
                    .Association = m.GetCustomAttribute(Of AssociationAttribute)()?.Name}
                Dim ka = m.GetCustomAttribute(Of KeyAttribute)()
                If ka IsNot Nothing Then
                    Key = c
                    AutoKey = ka.AutoGenerate
                End If
                Columns.Add(c)
            Next
            If Key Is Nothing Then Throw New InvalidOperationException(t.FullName & " has no key member.")
        End Sub

        Private Shared Function IsStorable(t As Type) As Boolean
            t = If(Nullable.GetUnderlyingType(t), t)
            Return t.IsPrimitive OrElse t.IsEnum OrElse t Is GetType(String) OrElse t Is GetType(DateTime) OrElse t Is GetType(Decimal) OrElse
                t Is GetType(Guid) OrElse t Is GetType(Byte()) OrElse GetType(XPBaseObject).IsAssignableFrom(t)
        End Function

        Public Function Column(propertyName As String) As ColumnInfo
            Return Columns.First(Function(c) String.Equals(c.Member.Name, propertyName, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Function CreateSql() As String
            Return "CREATE TABLE IF NOT EXISTS [" & Table & "] (" & String.Join(", ", Columns.Select(Function(c) "[" & c.Name & "] " & c.SqlType() &
                If(c Is Key, " PRIMARY KEY" & If(AutoKey, " AUTOINCREMENT", ""), ""))) & ")"
        End Function

        ' Converts a stored or parsed value to the member's type.
        Public Shared Function Convert(value As Object, t As Type) As Object
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return If(t.IsValueType AndAlso Nullable.GetUnderlyingType(t) Is Nothing, Activator.CreateInstance(t), Nothing)
            t = If(Nullable.GetUnderlyingType(t), t)
            If t.IsInstanceOfType(value) Then Return value
            If t.IsEnum Then Return [Enum].ToObject(t, System.Convert.ToInt64(value))
            If t Is GetType(Guid) Then Return New Guid(value.ToString())
            If t Is GetType(DateTime) AndAlso TypeOf value Is String Then Return DateTime.Parse(CStr(value), CultureInfo.InvariantCulture)
            If t Is GetType(Boolean) AndAlso TypeOf value Is String Then Return Boolean.Parse(CStr(value))
            Return System.Convert.ChangeType(value, t, CultureInfo.InvariantCulture)
        End Function
    End Class

End Namespace
