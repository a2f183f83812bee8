<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MessageBoxHelper
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
    Friend WithEvents TablePanel1 As DevExpress.Utils.Layout.TablePanel

    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MessageBoxHelper))
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.TablePanel1 = New DevExpress.Utils.Layout.TablePanel()
        CType(Me.TablePanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TablePanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SimpleButton1
        '
        Me.TablePanel1.SetColumn(Me.SimpleButton1, 1)
        Me.SimpleButton1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.SimpleButton1.ImageOptions.Image = My.Resources.Resources.cancel_16x16
        Me.SimpleButton1.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        resources.ApplyResources(Me.SimpleButton1, StringDecoder.DecodeString143())
        Me.SimpleButton1.Name = StringDecoder.DecodeString143()
        Me.TablePanel1.SetRow(Me.SimpleButton1, 0)
        '
        'SimpleButton2
        '
        Me.TablePanel1.SetColumn(Me.SimpleButton2, 0)
        Me.SimpleButton2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.SimpleButton2.ImageOptions.Image = My.Resources.Resources.apply_16x16
        Me.SimpleButton2.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        resources.ApplyResources(Me.SimpleButton2, StringDecoder.DecodeString093())
        Me.SimpleButton2.Name = StringDecoder.DecodeString093()
        Me.TablePanel1.SetRow(Me.SimpleButton2, 0)
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.Color.Gray
        Me.LabelControl1.Appearance.Options.UseForeColor = True
        Me.LabelControl1.AppearanceDisabled.Options.UseTextOptions = True
        Me.LabelControl1.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        resources.ApplyResources(Me.LabelControl1, StringDecoder.DecodedText004())
        Me.LabelControl1.Name = StringDecoder.DecodedText004()
        '
        'TablePanel1
        '
        Me.TablePanel1.Columns.AddRange(New DevExpress.Utils.Layout.TablePanelColumn() {New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 50.0!), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 50.0!)})
        Me.TablePanel1.Controls.Add(Me.SimpleButton1)
        Me.TablePanel1.Controls.Add(Me.SimpleButton2)
        resources.ApplyResources(Me.TablePanel1, StringDecoder.DecodeTablePanelName())
        Me.TablePanel1.Name = StringDecoder.DecodeTablePanelName()
        Me.TablePanel1.Rows.AddRange(New DevExpress.Utils.Layout.TablePanelRow() {New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 1.0!)})
        '
        'MessageBoxHelper
        '
        Me.AcceptButton = Me.SimpleButton2
        resources.ApplyResources(Me, StringDecoder.DecodeFormKey())
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.SimpleButton1
        Me.Controls.Add(Me.TablePanel1)
        Me.Controls.Add(Me.LabelControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.IconOptions.ShowIcon = False
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = StringDecoder.DecodedText151()
        Me.ShowInTaskbar = False
        CType(Me.TablePanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TablePanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
