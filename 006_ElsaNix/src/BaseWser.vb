' Stand-in for the vendor's usage-count service client (BaseWser.Client): it sends nothing.
Namespace BaseWser
    Public Class Client
        Public Sub New(token As String, version As String, owner As Form, callback As Object)
        End Sub

        ''' <summary>The vendor's service counted each start; the stand-in sends nothing.</summary>
        Public Sub AddProductCount()
        End Sub
    End Class
End Namespace
