' Stand-in for XPO's persistent base classes XPObject (integer Oid) and XPLiteObject (key of its own).
Imports System.ComponentModel
Imports System.Reflection
Imports System.Runtime.CompilerServices

Namespace DevExpress.Xpo

    Public MustInherit Class XPBaseObject
        Implements IEditableObject
        <ThreadStatic> Private Shared tLoading As Boolean
        Private mSession As Session
        Private mCollections As Dictionary(Of String, XPCollection)
        Private mEditing As Boolean
        Friend IsStored As Boolean

        ' Without a session the object belongs to Session.DefaultSession.
        Protected Sub New()
            Me.New(Global.DevExpress.Xpo.Session.DefaultSession)
        End Sub

        Protected Sub New(session As Session)
            mSession = session
            If Not tLoading Then AfterConstruction()
        End Sub

        ' Builds an object for a stored row (loading) or a new one, through its Session constructor when it has one.
        Friend Shared Function Create(t As Type, session As Session, loading As Boolean) As XPBaseObject
            tLoading = loading
            Try
                Dim ctor = t.GetConstructor(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic, Nothing, {GetType(Session)}, Nothing)
                Dim o = DirectCast(If(ctor IsNot Nothing, ctor.Invoke({session}), Activator.CreateInstance(t, True)), XPBaseObject)
                o.mSession = session
                Return o
            Finally
                tLoading = False
            End Try
        End Function

        <Browsable(False)>
        Public ReadOnly Property Session As Session
            Get
                Return mSession
            End Get
        End Property

        Public Overridable Sub AfterConstruction()
        End Sub

        Public Sub Save()
            mSession.Save(Me)
        End Sub

        Public Sub Delete()
            mSession.Delete(Me)
        End Sub

        ' The objects of the class named by the property's Association attribute that refer to this one.
        Protected Function GetCollection(<CallerMemberName> Optional propertyName As String = Nothing) As XPCollection
            If mCollections Is Nothing Then mCollections = New Dictionary(Of String, XPCollection)
            Dim c As XPCollection = Nothing
            If Not mCollections.TryGetValue(propertyName, c) Then
                Dim a = Me.GetType().GetProperty(propertyName).GetCustomAttribute(Of AssociationAttribute)()
                c = New XPCollection(mSession, a.ElementType, Me, a.Name)
                mCollections(propertyName) = c
            End If
            Return c
        End Function

        ' Edits made through a bound grid are saved when the edit ends.
        Private Sub BeginEdit() Implements IEditableObject.BeginEdit
            mEditing = True
        End Sub

        Private Sub EndEdit() Implements IEditableObject.EndEdit
            If mEditing AndAlso mSession IsNot Nothing Then Save()
            mEditing = False
        End Sub

        Private Sub CancelEdit() Implements IEditableObject.CancelEdit
            mEditing = False
        End Sub
    End Class

    Public MustInherit Class XPLiteObject
        Inherits XPBaseObject
        Protected Sub New()
        End Sub
        Protected Sub New(session As Session)
            MyBase.New(session)
        End Sub
    End Class

    Public MustInherit Class XPObject
        Inherits XPBaseObject
        Private mOid As Integer
        Protected Sub New()
        End Sub
        Protected Sub New(session As Session)
            MyBase.New(session)
        End Sub

        Public Property Oid As Integer
            Get
                Return mOid
            End Get
            Friend Set(value As Integer)
                mOid = value
            End Set
        End Property
    End Class

End Namespace
