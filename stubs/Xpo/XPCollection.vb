' Stand-in for XPO's XPCollection, XPCollection(Of T), XPQuery(Of T) and SortProperty.
Imports System.ComponentModel
Imports System.Linq.Expressions
Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo.DB

Namespace DevExpress.Xpo

    Public Class SortProperty
        Public Property PropertyName As String
        Public Property Direction As SortingDirection
        Public Sub New(propertyName As String, direction As SortingDirection)
            Me.PropertyName = propertyName
            Me.Direction = direction
        End Sub
    End Class

    ' The stored objects of a class that fit the criteria, loaded when made and on Reload; a bindable list.
    Public Class XPCollection(Of T)
        Inherits BindingList(Of T)
        Implements ITypedList
        Private ReadOnly mCriteria As CriteriaOperator
        Private ReadOnly mSorting As SortProperty()
        Private ReadOnly mOwner As XPBaseObject
        Private ReadOnly mOwnerColumn As ColumnInfo
        Public ReadOnly Property Session As Session
        Public ReadOnly Property ObjectType As Type

        Public Sub New(session As Session)
            Me.New(session, GetType(T), Nothing, Nothing, Nothing, Nothing)
        End Sub

        Friend Sub New(session As Session, objectType As Type, criteria As CriteriaOperator, sorting As SortProperty(), owner As XPBaseObject, association As String)
            If session Is Nothing Then Throw New ArgumentNullException(NameOf(session))
            Me.Session = session
            Me.ObjectType = objectType
            mCriteria = criteria
            mSorting = sorting
            mOwner = owner
            If owner IsNot Nothing Then mOwnerColumn = ClassInfo.Get(objectType).Columns.First(Function(c) c.Association = association AndAlso c.Type.IsInstanceOfType(owner))
            AllowNew = True
            session.Register(Me)
            Reload()
        End Sub

        Public Sub Reload()
            Items.Clear()
            If mOwner Is Nothing OrElse mOwner.IsStored Then
                For Each o In Session.Load(ObjectType, mCriteria, mSorting)
                    If mOwner Is Nothing OrElse mOwnerColumn.GetValue(o) Is mOwner Then Items.Add(DirectCast(o, T))
                Next
            End If
            ResetBindings()
        End Sub

        Public Function [Object](index As Integer) As Object
            Return Me(index)
        End Function

        ' An object added to an association's collection gets its owner and is saved.
        Protected Overrides Sub InsertItem(index As Integer, item As T)
            If mOwner IsNot Nothing Then
                mOwnerColumn.SetValue(item, mOwner)
                Session.Save(item)
            End If
            MyBase.InsertItem(index, item)
        End Sub

        Protected Overrides Function AddNewCore() As Object
            Dim o = XPBaseObject.Create(ObjectType, Session, False)
            Add(DirectCast(CObj(o), T))
            Return o
        End Function

        Public Function GetItemProperties(listAccessors As PropertyDescriptor()) As PropertyDescriptorCollection Implements ITypedList.GetItemProperties
            Return New PropertyDescriptorCollection(TypeDescriptor.GetProperties(ObjectType).Cast(Of PropertyDescriptor)().Where(Function(p) p.IsBrowsable).ToArray())
        End Function

        Public Function GetListName(listAccessors As PropertyDescriptor()) As String Implements ITypedList.GetListName
            Return ObjectType.Name
        End Function
    End Class

    Public Class XPCollection
        Inherits XPCollection(Of Object)

        Public Sub New(objectType As Type)
            MyBase.New(Global.DevExpress.Xpo.Session.DefaultSession, objectType, Nothing, Nothing, Nothing, Nothing)
        End Sub

        Public Sub New(objectType As Type, criteria As CriteriaOperator)
            MyBase.New(Global.DevExpress.Xpo.Session.DefaultSession, objectType, criteria, Nothing, Nothing, Nothing)
        End Sub

        Public Sub New(session As Session, objectType As Type)
            MyBase.New(session, objectType, Nothing, Nothing, Nothing, Nothing)
        End Sub

        Public Sub New(session As Session, objectType As Type, criteria As CriteriaOperator, ParamArray sorting As SortProperty())
            MyBase.New(session, objectType, criteria, sorting, Nothing, Nothing)
        End Sub

        Friend Sub New(session As Session, objectType As Type, owner As XPBaseObject, association As String)
            MyBase.New(session, objectType, Nothing, Nothing, owner, association)
        End Sub
    End Class

    ' LINQ over the stored objects of T: each query reads the table again and runs in memory.
    Public Class XPQuery(Of T)
        Implements IQueryable(Of T)
        Private ReadOnly mSession As Session

        Public Sub New(session As Session)
            If session Is Nothing Then Throw New ArgumentNullException(NameOf(session))
            mSession = session
        End Sub

        Private Function Rows() As IQueryable(Of T)
            Return mSession.Load(GetType(T), Nothing, Nothing).Cast(Of T)().ToList().AsQueryable()
        End Function

        Public ReadOnly Property ElementType As Type Implements IQueryable.ElementType
            Get
                Return GetType(T)
            End Get
        End Property

        Public ReadOnly Property Expression As Expression Implements IQueryable.Expression
            Get
                Return Rows().Expression
            End Get
        End Property

        Public ReadOnly Property Provider As IQueryProvider Implements IQueryable.Provider
            Get
                Return Enumerable.Empty(Of T)().AsQueryable().Provider
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator(Of T) Implements IEnumerable(Of T).GetEnumerator
            Return Rows().GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

End Namespace
