' Stand-in for XPO's Session, XpoDefault and data layer: keeps persistent objects in SQLite through System.Data.SQLite.
Imports System.Data.Common
Imports System.Data.SQLite
Imports System.IO
Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo.DB

Namespace DevExpress.Xpo

    Public Class SimpleDataLayer
        Public ReadOnly Property ConnectionString As String
        Public ReadOnly Property AutoCreateOption As AutoCreateOption
        Public Sub New(connectionString As String, autoCreateOption As AutoCreateOption)
            Me.ConnectionString = connectionString
            Me.AutoCreateOption = autoCreateOption
        End Sub
    End Class

    Public NotInheritable Class XpoDefault
        Public Shared Property ConnectionString As String

        Public Shared Function GetDataLayer(connectionString As String, autoCreateOption As AutoCreateOption) As SimpleDataLayer
            Return New SimpleDataLayer(connectionString, autoCreateOption)
        End Function

        Public Shared ReadOnly Property Session As Session
            Get
                Return Global.DevExpress.Xpo.Session.DefaultSession
            End Get
        End Property
    End Class

    Public Class Session
        Implements IDisposable
        Private Shared mDefault As Session
        Private mConnectionString As String
        Private mConn As SQLiteConnection
        Private mTx As SQLiteTransaction
        Private ReadOnly mObjects As New Dictionary(Of Type, Dictionary(Of Object, XPBaseObject))
        Private ReadOnly mChecked As New HashSet(Of Type)
        Private ReadOnly mCollections As New List(Of WeakReference)
        Public Property AutoCreateOption As AutoCreateOption = AutoCreateOption.DatabaseAndSchema

        Public Sub New()
        End Sub

        Public Sub New(layer As SimpleDataLayer)
            mConnectionString = layer.ConnectionString
            AutoCreateOption = layer.AutoCreateOption
        End Sub

        Public Shared ReadOnly Property DefaultSession As Session
            Get
                If mDefault Is Nothing Then mDefault = New Session()
                Return mDefault
            End Get
        End Property

        ' Unset, the session follows XpoDefault.ConnectionString. A new database drops the loaded objects.
        Public Property ConnectionString As String
            Get
                Return If(mConnectionString, XpoDefault.ConnectionString)
            End Get
            Set(value As String)
                Disconnect()
                mConnectionString = value
                mObjects.Clear()
                mChecked.Clear()
            End Set
        End Property

        Private Function Connection() As SQLiteConnection
            If mConn IsNot Nothing Then Return mConn
            If String.IsNullOrEmpty(ConnectionString) Then Throw New InvalidOperationException("No connection string is set.")
            Dim b As New DbConnectionStringBuilder() With {.ConnectionString = ConnectionString}
            b.Remove("XpoProvider")
            ' Paths come with Windows separators; the native library opens them as they are.
            Dim file = CStr(b("Data Source"))
            If Path.DirectorySeparatorChar = "/"c Then file = file.Replace("\"c, "/"c)
            b("Data Source") = file
            If AutoCreateOption = AutoCreateOption.None Then
                b("FailIfMissing") = True
            ElseIf Path.GetDirectoryName(file) <> String.Empty Then
                Directory.CreateDirectory(Path.GetDirectoryName(file))
            End If
            Dim c As New SQLiteConnection(b.ConnectionString)
            c.Open()
            mConn = c
            Return c
        End Function

        Private Function Command(sql As String, names As String(), values As Object()) As SQLiteCommand
            Dim cmd = Connection().CreateCommand()
            cmd.CommandText = sql
            cmd.Transaction = mTx
            For i = 0 To If(names?.Length, 0) - 1
                cmd.Parameters.AddWithValue(names(i), If(values(i), DBNull.Value))
            Next
            Return cmd
        End Function

        Public Function ExecuteNonQuery(sql As String) As Integer
            Return ExecuteNonQuery(sql, Nothing, Nothing)
        End Function

        Public Function ExecuteNonQuery(sql As String, parameterNames As String(), parameterValues As Object()) As Integer
            Using cmd = Command(sql, parameterNames, parameterValues)
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        Public Sub BeginTransaction()
            If mTx Is Nothing Then mTx = Connection().BeginTransaction()
        End Sub

        Public Sub CommitTransaction()
            EndTransaction(True)
        End Sub

        Private Sub EndTransaction(commit As Boolean)
            If mTx Is Nothing Then Return
            Try
                If commit Then mTx.Commit() Else mTx.Rollback()
            Finally
                mTx.Dispose()
                mTx = Nothing
            End Try
        End Sub

        ' Closes the connection; an uncommitted transaction is dropped. The next call opens it again.
        Public Sub Disconnect()
            If mTx IsNot Nothing Then EndTransaction(False)
            If mConn IsNot Nothing Then mConn.Dispose()
            mConn = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Disconnect()
        End Sub

        Friend Function Info(t As Type) As ClassInfo
            Dim ci = ClassInfo.Get(t)
            If AutoCreateOption = AutoCreateOption.None OrElse Not mChecked.Add(t) Then Return ci
            ExecuteNonQuery(ci.CreateSql())
            Dim have = ReadRows("PRAGMA table_info([" & ci.Table & "])", Nothing, Nothing).Select(Function(r) CStr(r("name"))).ToList()
            For Each c In ci.Columns.Where(Function(x) Not have.Contains(x.Name, StringComparer.OrdinalIgnoreCase))
                ExecuteNonQuery("ALTER TABLE [" & ci.Table & "] ADD COLUMN [" & c.Name & "] " & c.SqlType())
            Next
            Return ci
        End Function

        Private Function ReadRows(sql As String, names As String(), values As Object()) As List(Of Dictionary(Of String, Object))
            Dim rows As New List(Of Dictionary(Of String, Object))
            Using cmd = Command(sql, names, values), r = cmd.ExecuteReader()
                While r.Read()
                    Dim row As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
                    For i = 0 To r.FieldCount - 1
                        row(r.GetName(i)) = r.GetValue(i)
                    Next
                    rows.Add(row)
                End While
            End Using
            Return rows
        End Function

        Private Function ObjectMap(t As Type) As Dictionary(Of Object, XPBaseObject)
            Dim map As Dictionary(Of Object, XPBaseObject) = Nothing
            If Not mObjects.TryGetValue(t, map) Then
                map = New Dictionary(Of Object, XPBaseObject)
                mObjects(t) = map
            End If
            Return map
        End Function

        ' A row already loaded in this session gives the same object, unchanged.
        Private Function Materialize(ci As ClassInfo, row As Dictionary(Of String, Object)) As XPBaseObject
            Dim key = ci.Key.FromDb(row(ci.Key.Name))
            Dim obj As XPBaseObject = Nothing
            If ObjectMap(ci.Type).TryGetValue(key, obj) Then Return obj
            obj = XPBaseObject.Create(ci.Type, Me, True)
            ObjectMap(ci.Type)(key) = obj
            For Each c In ci.Columns
                Dim v As Object = Nothing
                If Not row.TryGetValue(c.Name, v) Then Continue For
                c.SetValue(obj, If(c.IsReference, If(TypeOf v Is DBNull, Nothing, GetObjectByKey(c.Type, v)), c.FromDb(v)))
            Next
            obj.IsStored = True
            Return obj
        End Function

        Friend Function GetObjectByKey(t As Type, key As Object) As Object
            Dim ci = Info(t)
            Dim obj As XPBaseObject = Nothing
            If ObjectMap(t).TryGetValue(ci.Key.FromDb(key), obj) Then Return obj
            Dim rows = ReadRows("SELECT * FROM [" & ci.Table & "] WHERE [" & ci.Key.Name & "] = @key", {"@key"}, {key})
            Return If(rows.Count = 0, Nothing, Materialize(ci, rows(0)))
        End Function

        Friend Function Load(t As Type, criteria As CriteriaOperator, sorting As SortProperty()) As List(Of Object)
            Dim ci = Info(t)
            Dim sql = "SELECT * FROM [" & ci.Table & "]"
            If sorting IsNot Nothing AndAlso sorting.Length > 0 Then
                sql &= " ORDER BY " & String.Join(", ", sorting.Select(Function(s) "[" & ci.Column(s.PropertyName).Name & "]" & If(s.Direction = SortingDirection.Descending, " DESC", "")))
            End If
            Dim list = ReadRows(sql, Nothing, Nothing).Select(Function(r) CObj(Materialize(ci, r)))
            If criteria IsNot Nothing Then list = list.Where(AddressOf criteria.Fit)
            Return list.ToList()
        End Function

        Public Function Query(Of T)() As XPQuery(Of T)
            Return New XPQuery(Of T)(Me)
        End Function

        ' Saves one object or every object of a list, a list in one transaction.
        Public Sub Save(theObject As Object)
            ForEach(theObject, AddressOf SaveOne)
        End Sub

        Public Sub Delete(theObject As Object)
            ForEach(theObject, AddressOf DeleteOne)
        End Sub

        Private Sub ForEach(theObject As Object, action As Action(Of XPBaseObject))
            If TypeOf theObject Is XPBaseObject Then
                action(DirectCast(theObject, XPBaseObject))
                Return
            End If
            Dim items = DirectCast(theObject, IEnumerable).Cast(Of XPBaseObject)().ToList()
            Dim own = mTx Is Nothing
            If own Then BeginTransaction()
            Try
                items.ForEach(action)
                If own Then EndTransaction(True)
            Catch
                If own Then EndTransaction(False)
                Throw
            End Try
        End Sub

        Private Sub SaveOne(o As XPBaseObject)
            Dim ci = Info(o.GetType())
            Dim key = ci.Key.GetValue(o)
            Dim newKey = ci.AutoKey AndAlso Not o.IsStored AndAlso (key Is Nothing OrElse key.Equals(ci.Key.FromDb(DBNull.Value)))
            Dim cols = ci.Columns.Where(Function(c) Not (c Is ci.Key AndAlso (newKey OrElse o.IsStored))).ToList()
            Dim names = cols.Select(Function(c, i) "@p" & i).ToList()
            Dim values = cols.Select(Function(c) ValueOf(c, o)).ToList()
            If o.IsStored Then
                ExecuteNonQuery("UPDATE [" & ci.Table & "] SET " & String.Join(", ", cols.Select(Function(c, i) "[" & c.Name & "] = " & names(i))) &
                    " WHERE [" & ci.Key.Name & "] = @key", names.Concat({"@key"}).ToArray(), values.Concat({key}).ToArray())
                Return
            End If
            ExecuteNonQuery("INSERT INTO [" & ci.Table & "] (" & String.Join(", ", cols.Select(Function(c) "[" & c.Name & "]")) & ") VALUES (" &
                String.Join(", ", names) & ")", names.ToArray(), values.ToArray())
            If newKey Then
                Using cmd = Command("SELECT last_insert_rowid()", Nothing, Nothing)
                    ci.Key.SetValue(o, ci.Key.FromDb(cmd.ExecuteScalar()))
                End Using
            End If
            ObjectMap(ci.Type)(ci.Key.FromDb(ci.Key.GetValue(o))) = o
            o.IsStored = True
        End Sub

        ' A referenced object is stored by its key, and saved first when it is new.
        Private Function ValueOf(c As ColumnInfo, o As XPBaseObject) As Object
            Dim v = c.GetValue(o)
            If Not c.IsReference OrElse v Is Nothing Then Return c.ToDb(v)
            Dim target = DirectCast(v, XPBaseObject)
            If Not target.IsStored Then SaveOne(target)
            Return ClassInfo.Get(target.GetType()).Key.GetValue(target)
        End Function

        Private Sub DeleteOne(o As XPBaseObject)
            Dim ci = Info(o.GetType())
            Dim key = ci.Key.GetValue(o)
            ExecuteNonQuery("DELETE FROM [" & ci.Table & "] WHERE [" & ci.Key.Name & "] = @key", {"@key"}, {key})
            ObjectMap(ci.Type).Remove(ci.Key.FromDb(key))
            o.IsStored = False
            mCollections.RemoveAll(Function(w) Not w.IsAlive)
            For Each w In mCollections.ToArray()
                Dim list = TryCast(w.Target, IList)
                If list IsNot Nothing AndAlso list.Contains(o) Then list.Remove(o)
            Next
        End Sub

        ' Collections of this session lose the objects it deletes.
        Friend Sub Register(collection As IList)
            mCollections.Add(New WeakReference(collection))
        End Sub
    End Class

End Namespace
