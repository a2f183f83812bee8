' Stand-in for the XPO mapping attributes (Persistent, Key, Size, NullValue, NonPersistent, Association).
Namespace DevExpress.Xpo

    <AttributeUsage(AttributeTargets.Class Or AttributeTargets.Property Or AttributeTargets.Field)>
    Public NotInheritable Class PersistentAttribute
        Inherits Attribute
        Public ReadOnly Property MapTo As String
        Public Sub New()
        End Sub
        Public Sub New(mapTo As String)
            Me.MapTo = mapTo
        End Sub
    End Class

    <AttributeUsage(AttributeTargets.Property Or AttributeTargets.Field)>
    Public NotInheritable Class KeyAttribute
        Inherits Attribute
        Public Property AutoGenerate As Boolean
        Public Sub New()
        End Sub
        Public Sub New(autoGenerate As Boolean)
            Me.AutoGenerate = autoGenerate
        End Sub
    End Class

    <AttributeUsage(AttributeTargets.Property Or AttributeTargets.Field)>
    Public NotInheritable Class SizeAttribute
        Inherits Attribute
        Public ReadOnly Property Size As Integer
        Public Sub New(size As Integer)
            Me.Size = size
        End Sub
    End Class

    ' Values equal to Value are stored as NULL, and NULL is read back as Value.
    <AttributeUsage(AttributeTargets.Property Or AttributeTargets.Field)>
    Public NotInheritable Class NullValueAttribute
        Inherits Attribute
        Public ReadOnly Property Value As Object
        Public Sub New(value As Object)
            Me.Value = value
        End Sub
    End Class

    <AttributeUsage(AttributeTargets.Property Or AttributeTargets.Field)>
    Public NotInheritable Class NonPersistentAttribute
        Inherits Attribute
    End Class

    <AttributeUsage(AttributeTargets.Property Or AttributeTargets.Field)>
    Public NotInheritable Class AssociationAttribute
        Inherits Attribute
        Public ReadOnly Property Name As String
        Public ReadOnly Property ElementType As Type
        Public Sub New(name As String)
            Me.Name = name
        End Sub
        Public Sub New(name As String, elementType As Type)
            Me.Name = name
            Me.ElementType = elementType
        End Sub
    End Class

End Namespace
