Partial Public Class BaseForm


End Class
