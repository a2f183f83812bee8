Imports System.Resources

Imports DevExpress.LookAndFeel
Imports DevExpress.Skins
Imports DevExpress.XtraEditors

Imports ElsaNix.Qt.Config.TextLog
Imports ElsaNix.Qt.Serialization2
Imports ElsaNix.Qt.Computer
Imports DevExpress.XtraTreeList
Imports System.Security

Partial Public Class BaseForm


End Class
