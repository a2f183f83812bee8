' Stand-in for the DevExpress.XtraPrinting export options, the XtraReports namespaces and the DashboardWin field types.
Imports System.ComponentModel

Namespace DevExpress.XtraPrinting
    Public Enum TextExportMode
        Value
        Text
    End Enum

    ' Options for a grid export to delimited text: the file encoding and the cell separator.
    Public Class TextExportOptions
        Public Property Encoding As System.Text.Encoding = System.Text.Encoding.UTF8
        Public Property Separator As String = vbTab
        Public Property TextExportMode As TextExportMode = TextExportMode.Text
    End Class

    ' Options for a grid export to a spreadsheet: cell values or their display text.
    Public Class XlsExportOptions
        Public Property TextExportMode As TextExportMode = TextExportMode.Value
    End Class
End Namespace

Namespace DevExpress.XtraReports.UI
    ' The window imports this namespace but uses none of its types.
    Friend Module ReportsUINamespace
    End Module
End Namespace

Namespace DevExpress.XtraReports.Parameters
    Friend Module ReportsParametersNamespace
    End Module
End Namespace

Namespace DevExpress.DashboardWin.Bars
    Public Class DashboardBarController
        Inherits Component
    End Class

    Public Class TextBoxEditorBarController
        Inherits Component
    End Class
End Namespace

Namespace DevExpress.DashboardWin.Native
    Public Class DashboardBarAndDockingController
        Inherits Component
    End Class
End Namespace
