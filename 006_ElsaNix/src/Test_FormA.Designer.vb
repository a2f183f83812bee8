<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Test_FormA
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Test_FormA))
        Me.MarqueeProgressBarControl1 = New DevExpress.XtraEditors.MarqueeProgressBarControl()
        Me.MarqueeProgressBarControl2 = New DevExpress.XtraEditors.MarqueeProgressBarControl()
        Me.MarqueeProgressBarControl3 = New DevExpress.XtraEditors.MarqueeProgressBarControl()
        Me.MarqueeProgressBarControl4 = New DevExpress.XtraEditors.MarqueeProgressBarControl()
        Me.MarqueeProgressBarControl5 = New DevExpress.XtraEditors.MarqueeProgressBarControl()
        Me.MarqueeProgressBarControl6 = New DevExpress.XtraEditors.MarqueeProgressBarControl()
        Me.TablePanel1 = New DevExpress.Utils.Layout.TablePanel()
        Me.MarqueeProgressBarControl7 = New DevExpress.XtraEditors.MarqueeProgressBarControl()
        CType(Me.MarqueeProgressBarControl1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MarqueeProgressBarControl2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MarqueeProgressBarControl3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MarqueeProgressBarControl4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MarqueeProgressBarControl5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MarqueeProgressBarControl6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TablePanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TablePanel1.SuspendLayout()
        CType(Me.MarqueeProgressBarControl7.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MarqueeProgressBarControl1
        '
        resources.ApplyResources(Me.MarqueeProgressBarControl1, Global.StringDecoder.DecodeString2242())
        Me.MarqueeProgressBarControl1.Location = New System.Drawing.Point(178, 133)
        Me.MarqueeProgressBarControl1.Name = Global.StringDecoder.DecodeString2242()
        Me.MarqueeProgressBarControl1.Properties.ProgressAnimationMode = DevExpress.Utils.Drawing.ProgressAnimationMode.Cycle
        Me.MarqueeProgressBarControl1.Size = New System.Drawing.Size(310, 38)
        Me.MarqueeProgressBarControl1.TabIndex = 2
        '
        'MarqueeProgressBarControl2
        '
        resources.ApplyResources(Me.MarqueeProgressBarControl2, Global.StringDecoder.DecodeString2243())
        Me.MarqueeProgressBarControl2.Location = New System.Drawing.Point(178, 177)
        Me.MarqueeProgressBarControl2.Name = Global.StringDecoder.DecodeString2243()
        Me.MarqueeProgressBarControl2.Properties.ProgressAnimationMode = DevExpress.Utils.Drawing.ProgressAnimationMode.PingPong
        Me.MarqueeProgressBarControl2.Size = New System.Drawing.Size(310, 38)
        Me.MarqueeProgressBarControl2.TabIndex = 3
        '
        'TablePanel1
        '
        resources.ApplyResources(Me.TablePanel1, Global.StringDecoder.DecodeString1415())
        Me.TablePanel1.Columns.AddRange(New DevExpress.Utils.Layout.TablePanelColumn() {New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 1.0!), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 1.0!), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 1.0!), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 1.0!)})
        Me.TablePanel1.Controls.Add(Me.MarqueeProgressBarControl7)
        Me.TablePanel1.Controls.Add(Me.MarqueeProgressBarControl3)
        Me.TablePanel1.Controls.Add(Me.MarqueeProgressBarControl6)
        Me.TablePanel1.Controls.Add(Me.MarqueeProgressBarControl4)
        Me.TablePanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TablePanel1.Location = New System.Drawing.Point(0, 0)
        Me.TablePanel1.Name = Global.StringDecoder.DecodeString1415()
        Me.TablePanel1.Rows.AddRange(New DevExpress.Utils.Layout.TablePanelRow() {New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 1.0!)})
        Me.TablePanel1.Size = New System.Drawing.Size(773, 36)
        Me.TablePanel1.TabIndex = 8
        '
        'MarqueeProgressBarControl3
        '
        Me.TablePanel1.SetColumn(Me.MarqueeProgressBarControl3, 0)
        resources.ApplyResources(Me.MarqueeProgressBarControl3, Global.StringDecoder.DecodeString2244())
        Me.MarqueeProgressBarControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MarqueeProgressBarControl3.Location = New System.Drawing.Point(3, 3)
        Me.MarqueeProgressBarControl3.Name = Global.StringDecoder.DecodeString2244()
        Me.MarqueeProgressBarControl3.Properties.MarqueeAnimationSpeed = 50
        Me.MarqueeProgressBarControl3.Properties.MarqueeWidth = 200
        Me.MarqueeProgressBarControl3.Properties.ProgressAnimationMode = DevExpress.Utils.Drawing.ProgressAnimationMode.Cycle
        Me.TablePanel1.SetRow(Me.MarqueeProgressBarControl3, 0)
        Me.MarqueeProgressBarControl3.Size = New System.Drawing.Size(187, 30)
        Me.MarqueeProgressBarControl3.TabIndex = 4
        '
        'MarqueeProgressBarControl4
        '
        Me.TablePanel1.SetColumn(Me.MarqueeProgressBarControl4, 1)
        resources.ApplyResources(Me.MarqueeProgressBarControl4, Global.StringDecoder.DecodeString2245())
        Me.MarqueeProgressBarControl4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MarqueeProgressBarControl4.Location = New System.Drawing.Point(196, 3)
        Me.MarqueeProgressBarControl4.Name = Global.StringDecoder.DecodeString2245()
        Me.MarqueeProgressBarControl4.Properties.MarqueeAnimationSpeed = 50
        Me.MarqueeProgressBarControl4.Properties.MarqueeWidth = 200
        Me.MarqueeProgressBarControl4.Properties.ProgressAnimationMode = DevExpress.Utils.Drawing.ProgressAnimationMode.Cycle
        Me.TablePanel1.SetRow(Me.MarqueeProgressBarControl4, 0)
        Me.MarqueeProgressBarControl4.Size = New System.Drawing.Size(187, 30)
        Me.MarqueeProgressBarControl4.TabIndex = 5
        '
        'MarqueeProgressBarControl5
        '
        resources.ApplyResources(Me.MarqueeProgressBarControl5, Global.StringDecoder.DecodeString2246())
        Me.MarqueeProgressBarControl5.Location = New System.Drawing.Point(178, 221)
        Me.MarqueeProgressBarControl5.Name = Global.StringDecoder.DecodeString2246()
        Me.MarqueeProgressBarControl5.Properties.MarqueeAnimationSpeed = 50
        Me.MarqueeProgressBarControl5.Properties.MarqueeWidth = 200
        Me.MarqueeProgressBarControl5.Properties.ProgressAnimationMode = DevExpress.Utils.Drawing.ProgressAnimationMode.Cycle
        Me.MarqueeProgressBarControl5.Size = New System.Drawing.Size(310, 38)
        Me.MarqueeProgressBarControl5.TabIndex = 6
        '
        'MarqueeProgressBarControl6
        '
        Me.TablePanel1.SetColumn(Me.MarqueeProgressBarControl6, 2)
        resources.ApplyResources(Me.MarqueeProgressBarControl6, Global.StringDecoder.DecodeString2247())
        Me.MarqueeProgressBarControl6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MarqueeProgressBarControl6.Location = New System.Drawing.Point(390, 3)
        Me.MarqueeProgressBarControl6.Name = Global.StringDecoder.DecodeString2247()
        Me.MarqueeProgressBarControl6.Properties.MarqueeAnimationSpeed = 50
        Me.MarqueeProgressBarControl6.Properties.MarqueeWidth = 200
        Me.MarqueeProgressBarControl6.Properties.ProgressAnimationMode = DevExpress.Utils.Drawing.ProgressAnimationMode.Cycle
        Me.TablePanel1.SetRow(Me.MarqueeProgressBarControl6, 0)
        Me.MarqueeProgressBarControl6.Size = New System.Drawing.Size(187, 30)
        Me.MarqueeProgressBarControl6.TabIndex = 7
        '
        'MarqueeProgressBarControl7
        '
        Me.TablePanel1.SetColumn(Me.MarqueeProgressBarControl7, 3)
        resources.ApplyResources(Me.MarqueeProgressBarControl7, Global.StringDecoder.DecodeText124())
        Me.MarqueeProgressBarControl7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MarqueeProgressBarControl7.Location = New System.Drawing.Point(583, 3)
        Me.MarqueeProgressBarControl7.Name = Global.StringDecoder.DecodeText124()
        Me.MarqueeProgressBarControl7.Properties.MarqueeAnimationSpeed = 50
        Me.MarqueeProgressBarControl7.Properties.MarqueeWidth = 200
        Me.MarqueeProgressBarControl7.Properties.ProgressAnimationMode = DevExpress.Utils.Drawing.ProgressAnimationMode.Cycle
        Me.TablePanel1.SetRow(Me.MarqueeProgressBarControl7, 0)
        Me.MarqueeProgressBarControl7.Size = New System.Drawing.Size(187, 30)
        Me.MarqueeProgressBarControl7.TabIndex = 8
        '
        'Test_FormA
        '
        resources.ApplyResources(Me, Global.StringDecoder.DecodeString291())
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(773, 475)
        Me.Controls.Add(Me.TablePanel1)
        Me.Controls.Add(Me.MarqueeProgressBarControl5)
        Me.Controls.Add(Me.MarqueeProgressBarControl2)
        Me.Controls.Add(Me.MarqueeProgressBarControl1)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = Global.StringDecoder.DecodeText68()
        Me.Text = Global.StringDecoder.DecodeText68()
        CType(Me.MarqueeProgressBarControl1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MarqueeProgressBarControl2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MarqueeProgressBarControl3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MarqueeProgressBarControl4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MarqueeProgressBarControl5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MarqueeProgressBarControl6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TablePanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TablePanel1.ResumeLayout(False)
        CType(Me.MarqueeProgressBarControl7.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TablePanel1 As DevExpress.Utils.Layout.TablePanel
    Friend WithEvents MarqueeProgressBarControl6 As DevExpress.XtraEditors.MarqueeProgressBarControl
    Friend WithEvents MarqueeProgressBarControl3 As DevExpress.XtraEditors.MarqueeProgressBarControl
    Friend WithEvents MarqueeProgressBarControl5 As DevExpress.XtraEditors.MarqueeProgressBarControl
    Friend WithEvents MarqueeProgressBarControl7 As DevExpress.XtraEditors.MarqueeProgressBarControl
    Friend WithEvents MarqueeProgressBarControl2 As DevExpress.XtraEditors.MarqueeProgressBarControl
    Friend WithEvents MarqueeProgressBarControl4 As DevExpress.XtraEditors.MarqueeProgressBarControl
    Friend WithEvents MarqueeProgressBarControl1 As DevExpress.XtraEditors.MarqueeProgressBarControl
End Class
