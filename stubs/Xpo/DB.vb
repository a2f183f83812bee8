' Stand-in for XPO's DevExpress.Xpo.DB types: AutoCreateOption, SortingDirection, SQLiteConnectionProvider.
Imports System.Data.Common

Namespace DevExpress.Xpo.DB

    Public Enum AutoCreateOption
        None
        DatabaseAndSchema
    End Enum

    Public Enum SortingDirection
        Ascending
        Descending
    End Enum

    Public NotInheritable Class SQLiteConnectionProvider
        Public Const XpoProviderTypeString As String = "SQLite"

        Public Shared Function GetConnectionString(database As String) As String
            Dim b As New DbConnectionStringBuilder()
            b("XpoProvider") = XpoProviderTypeString
            b("Data Source") = database
            Return b.ConnectionString
        End Function
    End Class

End Namespace
