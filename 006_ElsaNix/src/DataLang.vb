' Persists, through XPO, three language name strings and a collection of DataLangContent objects
' joined by the "StudentClasses" association. Both constructors set every name to an empty string,
' so new objects never start with Nothing.
Imports DevExpress.Xpo
Public Class [DataLang]
    Inherits XPObject


    <Association("StudentClasses", GetType(DataLangContent))>
    Public ReadOnly Property DataLangContent() As XPCollection
        Get
            Return Me.GetCollection()
        End Get
    End Property
    Public Property LangName As String
    Public Property LangNameFall As String
    Public Property LangNameDe As String
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        LangName = System.String.Empty
        LangNameDe = System.String.Empty
        LangNameFall = System.String.Empty

    End Sub
    ''' <summary>
    ''' Repeats the session constructor's string defaults, so either creation path starts with the
    ''' same empty names.
    ''' </summary>
    Public Sub New()
        LangName = System.String.Empty
        LangNameDe = System.String.Empty
        LangNameFall = System.String.Empty

    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
    End Sub

End Class
