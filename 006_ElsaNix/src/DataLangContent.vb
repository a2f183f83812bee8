''' <summary>
''' Persistent XPO record linking a language entry to two text fields, a source text and a custom
''' text. Both constructors start these fields as empty strings, and ClassA holds the owning
''' DataLang through an association.
''' </summary>
Public Class DataLangContent
    Inherits DevExpress.Xpo.XPObject
    ''' <summary>
    '''在 DataLangContent 類中，設置 SourcesContent 屬性的默認值
    '''在 DataLangContent 類中，SourcesContent 屬性默認為空字符串
    '''有一種例外情況是當你在對象移除後嘗試訪問它，或者在刪除之前將對象刷新到持久數據存儲中。在這兩種情況下，屬性值將被重置為默認值。
    '''默認值在屬性已經被賦值的情況下會被覆蓋，或者在對象被刪除後重新刷新到數據存儲中。
    '''創建新對象時所賦的初始值十分重要，因為這些值將被持久化到數據庫中。任何以後的更改都可以被撤銷或重置為數據庫中現有的值。已經訪問或加載的對象將始終具有來自數據庫的值
    'https://docs.devexpress.com/XPO/16972/create-persistent-objects/initialize-properties-with-default-values
    ''' </summary>
    Private _CustomContent As String
    ''' <summary>
    ''' XPO pairs association ends by name, so DataLang must declare a collection with the same
    ''' "StudentClasses" name; the Persistent attribute stores the reference in a column called
    ''' Lang.
    ''' </summary>
    <DevExpress.Xpo.Association("StudentClasses")>
    <DevExpress.Xpo.Persistent("Lang")>
    Public ClassA As DataLang
    Private _SourcesContent As String
    ''' <summary>
    ''' The getter and setter work on the backing field directly and do not go through
    ''' SetPropertyValue.
    ''' </summary>
    Public Property SourcesContent As String
        Get
            Return _SourcesContent
        End Get
        Set(ByVal value As String)
            _SourcesContent = value
        End Set
    End Property
    ''' <summary>
    ''' XPO calls this only for newly created objects, not for ones loaded from the store.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()

    End Sub
    Public Property CustomContent As String
        Get
            Return _CustomContent
        End Get
        Set(ByVal value As String)
            _CustomContent = value
        End Set
    End Property
    ''' <summary>
    ''' XPO uses this constructor to bind the object to a given session; the parameterless one
    ''' relies on the default session.
    ''' </summary>
    Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
        SourcesContent = String.Empty
        CustomContent = String.Empty
    End Sub
    Public Sub New()
        SourcesContent = String.Empty
        CustomContent = String.Empty
    End Sub
End Class
