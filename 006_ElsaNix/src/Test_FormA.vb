Imports DevExpress.XtraEditors
Partial Class Test_FormA
    Inherits XtraForm

    ''' <summary>
    ''' InitializeComponent must run first, since it creates every progress bar and the table panel.
    ''' </summary>
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

End Class
