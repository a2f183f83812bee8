Imports System.Data.OleDb
Imports DevExpress.XtraGrid

Imports System.ServiceModel


Partial Class StartNewProjectB

    ''' <summary>
    ''' Put any added constructor logic after InitializeComponent, once the designer-created
    ''' controls exist.
    ''' </summary>
    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

    End Sub

End Class
