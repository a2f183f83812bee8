' Stand-in for DevExpress.LookAndFeel, .Skins, .UserSkins and .XtraWaitForm (skin registry, look-and-feel, progress panel).
Imports System.ComponentModel
Imports System.Drawing
Imports System.Reflection
Imports System.Windows.Forms
Imports DevExpress.Utils

Namespace DevExpress.Skins

    Public Class SkinContainer
        Public ReadOnly Property SkinName As String
        Friend Sub New(name As String)
            SkinName = name
        End Sub
    End Class

    ' Registry of the skin names that can be chosen; assemblies contribute their skin classes.
    Public Class SkinManager
        Public Shared ReadOnly Property [Default] As New SkinManager
        Public ReadOnly Property Skins As New List(Of SkinContainer) From {New SkinContainer("DevExpress Style")}

        Public Sub RegisterAssembly(asm As Assembly)
            For Each t In asm.GetTypes()
                If GetType(UserSkins.CustomSkin).IsAssignableFrom(t) Then Register(t.Name)
            Next
        End Sub

        Friend Sub Register(name As String)
            If Not Skins.Exists(Function(s) s.SkinName = name) Then Skins.Add(New SkinContainer(name))
        End Sub
    End Class

End Namespace

Namespace DevExpress.UserSkins

    ' Base of skins an assembly carries; RegisterAssembly lists each such class by name.
    Public Class CustomSkin
    End Class

    Public NotInheritable Class BonusSkins
        Private Sub New()
        End Sub
        Public Shared Sub Register()
            Skins.SkinManager.Default.RegisterAssembly(GetType(BonusSkins).Assembly)
        End Sub
    End Class

End Namespace

Namespace DevExpress.LookAndFeel

    Public Class UserLookAndFeel
        Public Shared ReadOnly Property [Default] As New UserLookAndFeel
        Public Property SkinName As String = "DevExpress Style"
        Public Property UseDefaultLookAndFeel As Boolean = True
        Public Event StyleChanged As EventHandler

        Public Sub SetSkinStyle(skinName As String)
            Me.SkinName = skinName
            UseDefaultLookAndFeel = False
            RaiseEvent StyleChanged(Me, EventArgs.Empty)
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraWaitForm

    ' A busy indicator: a spinning mark beside a caption and a description.
    Public Class ProgressPanel
        Inherits Panel
        Private ReadOnly _timer As New Timer With {.Interval = 120}
        Private _step As Integer
        Private _toolTip As String = ""
        Private _description As String = ""
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property AppearanceCaption As New AppearanceObject
        Public ReadOnly Property AppearanceDescription As New AppearanceObject
        Public Property AutoHeight As Boolean
        Public Property ContentAlignment As ContentAlignment = ContentAlignment.MiddleLeft
        Public Property ShowCaption As Boolean = True
        Public Property ShowDescription As Boolean = True

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.SupportsTransparentBackColor, True)
            Text = "Please Wait"
            AddHandler _timer.Tick, Sub()
                                        _step = (_step + 1) Mod 8
                                        If Visible Then Invalidate()
                                    End Sub
        End Sub

        Public Shadows Property BorderStyle As XtraEditors.Controls.BorderStyles
            Get
                Return If(MyBase.BorderStyle = Windows.Forms.BorderStyle.None, XtraEditors.Controls.BorderStyles.NoBorder, XtraEditors.Controls.BorderStyles.Default)
            End Get
            Set(value As XtraEditors.Controls.BorderStyles)
                MyBase.BorderStyle = XtraEditors.EditorSupport.Border(value)
            End Set
        End Property

        Public Property Description As String
            Get
                Return _description
            End Get
            Set(value As String)
                _description = value
                Invalidate()
            End Set
        End Property

        Public Property ToolTip As String
            Get
                Return _toolTip
            End Get
            Set(value As String)
                _toolTip = value
                XtraEditors.EditorSupport.SetTip(Me, value)
            End Set
        End Property

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            _timer.Start()
        End Sub

        Protected Overrides Sub OnHandleDestroyed(e As EventArgs)
            _timer.Stop()
            MyBase.OnHandleDestroyed(e)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            XtraEditors.EditorSupport.Apply(Me, Appearance)
            MyBase.OnPaint(e)
            Dim g = e.Graphics, s = Math.Min(24, Height - 4), cy = Height \ 2
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            For i = 0 To 7
                Dim a = (i * Math.PI / 4), alpha = If(i = _step, 255, 80)
                Using b As New SolidBrush(Color.FromArgb(alpha, SystemColors.Highlight))
                    g.FillEllipse(b, CSng(4 + s / 2 + Math.Cos(a) * s / 3 - 2), CSng(cy + Math.Sin(a) * s / 3 - 2), 4, 4)
                End Using
            Next
            Dim x = s + 10, capFont = If(AppearanceCaption.Font, Font)
            Dim capColor = If(AppearanceCaption.ForeColor.IsEmpty, ForeColor, AppearanceCaption.ForeColor)
            Dim descColor = If(AppearanceDescription.ForeColor.IsEmpty, ForeColor, AppearanceDescription.ForeColor)
            Dim area As New Rectangle(x, 0, Math.Max(0, Width - x), Height)
            If ShowCaption AndAlso ShowDescription AndAlso _description <> "" Then
                TextRenderer.DrawText(g, Text, capFont, New Rectangle(x, 0, area.Width, cy), capColor, TextFormatFlags.Bottom Or TextFormatFlags.EndEllipsis)
                TextRenderer.DrawText(g, _description, Font, New Rectangle(x, cy, area.Width, cy), descColor, TextFormatFlags.Top Or TextFormatFlags.EndEllipsis)
            ElseIf ShowCaption Then
                TextRenderer.DrawText(g, Text, capFont, area, capColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            ElseIf ShowDescription Then
                TextRenderer.DrawText(g, _description, Font, area, descColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            End If
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then _timer.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
