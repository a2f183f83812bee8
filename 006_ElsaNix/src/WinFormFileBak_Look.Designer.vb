<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WinFormFileBak_Look
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Windows 窗体设计器所必需的。
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' 清理所有正在使用的资源。
    ''' </summary>
    ''' <param name="disposing">如果应释放托管资源，则为 true；否则为 false。</param>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' <summary>
    ''' 在 Windows 窗体设计器中修改此过程。
    ''' 不要使用代码编辑器修改它。
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinFormFileBak_Look))
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.SuspendLayout()
        '
        'RichTextBox1
        '
        resources.ApplyResources(Me.RichTextBox1, StringDecoder._1692())
        Me.RichTextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextBox1.Location = New System.Drawing.Point(5, 5)
        Me.RichTextBox1.Name = StringDecoder._1692()
        Me.RichTextBox1.Size = New System.Drawing.Size(707, 441)
        Me.RichTextBox1.TabIndex = 3
        Me.RichTextBox1.Text = String.Empty
        '
        'WinFormFileBak_Look
        '
        resources.ApplyResources(Me, StringDecoder._291())
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(717, 451)
        Me.Controls.Add(Me.RichTextBox1)
        Me.IconOptions.Image = Global.ElsaNix.My.Resources.Resources._Default
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimizeBox = False
        Me.Name = StringDecoder._2459()
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents RichTextBox1 As RichTextBox
End Class
