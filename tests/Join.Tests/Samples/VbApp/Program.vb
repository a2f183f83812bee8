Module Program
    Sub Main()
        System.Windows.Forms.MessageBox.Show("你好")
        System.Windows.Forms.Application.Run(New Form1())
    End Sub
End Module
