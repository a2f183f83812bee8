' Stand-in for the DevExpress.XtraEditors editor controls (text, combo, check, picture, progress, panels, forms) the window uses.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors

    Public Enum ImageAlignToText
        None
        LeftTop
        LeftCenter
        LeftBottom
        RightTop
        RightCenter
        RightBottom
        TopLeft
        TopCenter
        TopRight
        BottomLeft
        BottomCenter
        BottomRight
    End Enum

    Public Enum ImageLocation
        [Default]
        TopLeft
        TopCenter
        TopRight
        MiddleLeft
        MiddleCenter
        MiddleRight
        BottomLeft
        BottomCenter
        BottomRight
    End Enum

    Public Enum LabelAutoSizeMode
        [Default]
        None
        Horizontal
        Vertical
    End Enum

    Public Enum PopupWidthMode
        [Default]
        ContentWidth
        UseEditorWidth
    End Enum

    Public Enum RadioGroupItemsLayout
        [Default]
        Column
        Flow
    End Enum

    Public Enum SplitFixedPanel
        None
        Panel1
        Panel2
    End Enum

    Public Enum FormatConditionValueType
        Automatic
        Number
        Percent
    End Enum

    Public Class CustomItemDisplayTextEventArgs
        Inherits EventArgs
        Public ReadOnly Property Value As Object
        Public Property DisplayText As String
        Public Sub New(value As Object, displayText As String)
            Me.Value = value
            Me.DisplayText = displayText
        End Sub
    End Class

    ' Shared helpers: one tooltip for all editors, appearance copied onto the WinForms control, the text-editor menu.
    Friend Module EditorSupport
        Private ReadOnly Tips As New ToolTip()

        Sub SetTip(c As Control, text As String)
            Tips.SetToolTip(c, text)
        End Sub

        Sub Apply(c As Control, a As AppearanceObject)
            If a.Options.UseForeColor AndAlso c.ForeColor <> a.ForeColor Then c.ForeColor = a.ForeColor
            If a.Options.UseFont AndAlso a.Font IsNot Nothing AndAlso c.Font IsNot a.Font Then c.Font = a.Font
            Try
                If a.Options.UseBackColor AndAlso c.BackColor <> a.BackColor Then c.BackColor = a.BackColor
            Catch ex As ArgumentException
            End Try
        End Sub

        Function Border(style As BorderStyles) As BorderStyle
            Return If(style = BorderStyles.NoBorder, BorderStyle.None, If(style = BorderStyles.Style3D, BorderStyle.Fixed3D, BorderStyle.FixedSingle))
        End Function

        ' Context menu of a text box: standard edit commands, passed to BeforeShowMenu before it opens.
        Sub AttachEditMenu(box As TextBoxBase, props As RepositoryItem)
            Dim strip As New ContextMenuStrip()
            Dim opening As CancelEventHandler =
                Sub(s, e)
                    Dim menu As New Utils.Menu.DXSubMenuItem()
                    menu.Items.Add(New Utils.Menu.DXMenuItem("Undo", Sub() box.Undo()) With {.Enabled = box.CanUndo AndAlso Not box.ReadOnly})
                    menu.Items.Add(New Utils.Menu.DXMenuItem("Cut", Sub() box.Cut()) With {.BeginGroup = True, .Enabled = box.SelectionLength > 0 AndAlso Not box.ReadOnly})
                    menu.Items.Add(New Utils.Menu.DXMenuItem("Copy", Sub() box.Copy()) With {.Enabled = box.SelectionLength > 0})
                    menu.Items.Add(New Utils.Menu.DXMenuItem("Paste", Sub() box.Paste()) With {.Enabled = Not box.ReadOnly})
                    menu.Items.Add(New Utils.Menu.DXMenuItem("Delete", Sub() box.SelectedText = "") With {.Enabled = box.SelectionLength > 0 AndAlso Not box.ReadOnly})
                    menu.Items.Add(New Utils.Menu.DXMenuItem("Select All", Sub() box.SelectAll()) With {.BeginGroup = True})
                    props.RaiseBeforeShowMenu(New BeforeShowMenuEventArgs(menu, box.PointToClient(Control.MousePosition)))
                    strip.Items.Clear()
                    menu.FillItems(strip.Items)
                    e.Cancel = strip.Items.Count = 0
                End Sub
            AddHandler strip.Opening, opening
            box.ContextMenuStrip = strip
        End Sub
    End Module

    ' The only callers cast labels to BaseControl / BaseStyleControl, so the chain sits on Label.
    Public Class BaseControl
        Inherits Label
        Private _toolTip As String = ""
        Public Property SuperTip As SuperToolTip
        Public Property ToolTip As String
            Get
                Return _toolTip
            End Get
            Set(value As String)
                _toolTip = value
                SetTip(Me, value)
            End Set
        End Property
    End Class

    Public Class BaseStyleControl
        Inherits BaseControl
        Public ReadOnly Property Appearance As New AppearanceObject

        Public Overrides Property ForeColor As Color
            Get
                Return MyBase.ForeColor
            End Get
            Set(value As Color)
                MyBase.ForeColor = value
                Appearance.ForeColor = value
                Appearance.Options.UseForeColor = True
            End Set
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Apply(Me, Appearance)
            MyBase.OnPaint(e)
        End Sub
    End Class

    Public Class LabelControl
        Inherits BaseStyleControl
        Private _autoSizeMode As LabelAutoSizeMode
        Public ReadOnly Property AppearanceDisabled As New AppearanceObject
        Public ReadOnly Property ImageOptions As New ImageOptions
        Public Property AllowGlyphSkinning As DefaultBoolean = DefaultBoolean.Default

        Public Sub New()
            AutoSize = True
        End Sub

        Public Property AutoSizeMode As LabelAutoSizeMode
            Get
                Return _autoSizeMode
            End Get
            Set(value As LabelAutoSizeMode)
                _autoSizeMode = value
                AutoSize = value <> LabelAutoSizeMode.None AndAlso value <> LabelAutoSizeMode.Vertical
            End Set
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            If Image IsNot ImageOptions.Image Then
                Image = ImageOptions.Image
                ImageAlign = ContentAlignment.MiddleLeft
            End If
            TextAlign = Appearance.ContentAlign(TextAlign)
            MyBase.OnPaint(e)
        End Sub
    End Class

    Public Class HyperlinkLabelControl
        Inherits LinkLabel
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property ImageOptions As New ImageOptions
        Public Property ImageAlignToText As ImageAlignToText

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            If Image IsNot ImageOptions.Image Then
                Image = ImageOptions.Image
                ImageAlign = ContentAlignment.MiddleLeft
            End If
            TextAlign = Appearance.ContentAlign(TextAlign)
            MyBase.OnPaint(e)
        End Sub
    End Class

    Public Class SimpleButton
        Inherits Button
        Private _toolTip As String = ""
        Public ReadOnly Property ImageOptions As New ImageOptions
        Public Property ShowFocusRectangle As DefaultBoolean = DefaultBoolean.Default

        Public Property ToolTip As String
            Get
                Return _toolTip
            End Get
            Set(value As String)
                _toolTip = value
                SetTip(Me, value)
            End Set
        End Property

        Protected Overrides ReadOnly Property ShowFocusCues As Boolean
            Get
                Return ShowFocusRectangle <> DefaultBoolean.False AndAlso MyBase.ShowFocusCues
            End Get
        End Property

        ' Shows ImageOptions.Image beside or above the caption as ImageToTextAlignment asks.
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            If Image IsNot ImageOptions.Image Then
                Image = ImageOptions.Image
                Select Case ImageOptions.ImageToTextAlignment
                    Case ImageAlignToText.TopCenter, ImageAlignToText.TopLeft, ImageAlignToText.TopRight
                        TextImageRelation = TextImageRelation.ImageAboveText
                    Case ImageAlignToText.LeftCenter, ImageAlignToText.LeftTop, ImageAlignToText.LeftBottom
                        TextImageRelation = TextImageRelation.ImageBeforeText
                    Case ImageAlignToText.RightCenter, ImageAlignToText.RightTop, ImageAlignToText.RightBottom
                        TextImageRelation = TextImageRelation.TextBeforeImage
                    Case Else
                        ImageAlign = If(ImageOptions.Location = ImageLocation.MiddleRight, ContentAlignment.MiddleRight, ContentAlignment.MiddleLeft)
                End Select
            End If
            MyBase.OnPaint(e)
        End Sub
    End Class

    Public Class TextEdit
        Inherits TextBox
        Private ReadOnly _props As RepositoryItemTextEdit
        Private _toolTip As String = ""
        Private _lastValid As String = ""
        Public Event EditValueChanged As EventHandler

        Public Sub New()
            _props = CreateProperties()
            _props.OwnerEdit = Me
            AddHandler _props.Changed, AddressOf ApplyProperties
            AttachEditMenu(Me, _props)
        End Sub

        Friend Overridable Function CreateProperties() As RepositoryItemTextEdit
            Return New RepositoryItemTextEdit()
        End Function

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Properties As RepositoryItemTextEdit
            Get
                Return _props
            End Get
        End Property

        Public Property EditValue As Object
            Get
                Return Text
            End Get
            Set(value As Object)
                Text = Convert.ToString(value)
            End Set
        End Property

        Public Property ToolTip As String
            Get
                Return _toolTip
            End Get
            Set(value As String)
                _toolTip = value
                SetTip(Me, value)
            End Set
        End Property

        Protected Overridable Sub ApplyProperties(sender As Object, e As EventArgs)
            [ReadOnly] = _props.ReadOnly
            PasswordChar = _props.PasswordChar
            HideSelection = _props.HideSelection
            Apply(Me, _props.Appearance)
            TextAlign = If(_props.Appearance.TextOptions.HAlignment = HorzAlignment.Center, HorizontalAlignment.Center,
                           If(_props.Appearance.TextOptions.HAlignment = HorzAlignment.Far, HorizontalAlignment.Right, HorizontalAlignment.Left))
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub

        ' A mask rejects text that does not match it: the last accepted text comes back.
        Protected Overrides Sub OnValidating(e As CancelEventArgs)
            If _props.MaskSettings.Accepts(Text) Then _lastValid = Text Else Text = _lastValid
            MyBase.OnValidating(e)
        End Sub
    End Class

    Public Class MemoEdit
        Inherits TextEdit

        Public Sub New()
            Multiline = True
            ScrollBars = ScrollBars.Vertical
        End Sub

        Friend Overrides Function CreateProperties() As RepositoryItemTextEdit
            Return New RepositoryItemMemoEdit()
        End Function

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public Shadows ReadOnly Property Properties As RepositoryItemMemoEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemMemoEdit)
            End Get
        End Property

        Protected Overrides Sub ApplyProperties(sender As Object, e As EventArgs)
            MyBase.ApplyProperties(sender, e)
            ScrollBars = Properties.ScrollBars
            WordWrap = Properties.WordWrap
            MaxLength = If(Properties.MaxLength > 0, Properties.MaxLength, 32767)
        End Sub
    End Class

    Public Class ComboBoxEdit
        Inherits ComboBox
        Private ReadOnly _props As RepositoryItemComboBox
        Private _editValue As Object
        Public Event EditValueChanged As EventHandler

        Public Sub New()
            _props = CreateProperties()
            _props.OwnerEdit = Me
            FormattingEnabled = True
            DrawMode = DrawMode.OwnerDrawFixed
            AddHandler _props.Items.Changed, AddressOf SyncItems
        End Sub

        Friend Overridable Function CreateProperties() As RepositoryItemComboBox
            Return New RepositoryItemComboBox()
        End Function

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Properties As RepositoryItemComboBox
            Get
                Return _props
            End Get
        End Property

        Public Custom Event CustomDisplayText As EventHandler(Of CustomDisplayTextEventArgs)
            AddHandler(value As EventHandler(Of CustomDisplayTextEventArgs))
                AddHandler _props.CustomDisplayText, value
            End AddHandler
            RemoveHandler(value As EventHandler(Of CustomDisplayTextEventArgs))
                RemoveHandler _props.CustomDisplayText, value
            End RemoveHandler
            RaiseEvent(sender As Object, e As CustomDisplayTextEventArgs)
            End RaiseEvent
        End Event

        Public Custom Event CustomItemDisplayText As EventHandler(Of CustomItemDisplayTextEventArgs)
            AddHandler(value As EventHandler(Of CustomItemDisplayTextEventArgs))
                AddHandler _props.CustomItemDisplayText, value
            End AddHandler
            RemoveHandler(value As EventHandler(Of CustomItemDisplayTextEventArgs))
                RemoveHandler _props.CustomItemDisplayText, value
            End RemoveHandler
            RaiseEvent(sender As Object, e As CustomItemDisplayTextEventArgs)
            End RaiseEvent
        End Event

        Public Property EditValue As Object
            Get
                Return _editValue
            End Get
            Set(value As Object)
                _editValue = value
                Dim i = _props.Items.IndexOf(value)
                If i < 0 AndAlso value IsNot Nothing Then
                    For k = 0 To _props.Items.Count - 1
                        If Equals(Convert.ToString(_props.Items(k)), Convert.ToString(value)) Then i = k
                    Next
                End If
                If SelectedIndex <> i Then SelectedIndex = i
                If i < 0 Then Text = _props.GetDisplayText(value)
                RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        ' Copies Properties.Items into the list, keeping the selected value when it is still there.
        Private Sub SyncItems(sender As Object, e As EventArgs)
            Dim keep = _editValue
            BeginUpdate()
            Items.Clear()
            For Each i In _props.Items
                Items.Add(If(i, String.Empty))
            Next
            EndUpdate()
            If keep IsNot Nothing AndAlso _props.Items.Contains(keep) Then SelectedIndex = _props.Items.IndexOf(keep)
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            If SelectedIndex >= 0 AndAlso Not Equals(_editValue, SelectedItem) Then
                _editValue = SelectedItem
                RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            End If
            MyBase.OnSelectedIndexChanged(e)
        End Sub

        Protected Overrides Sub OnTextUpdate(e As EventArgs)
            MyBase.OnTextUpdate(e)
            _editValue = Text
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            If _props.TextEditStyle <> TextEditStyles.Standard OrElse _props.ReadOnly Then e.Handled = True
            MyBase.OnKeyPress(e)
        End Sub

        ' Edit box text: display format and CustomDisplayText.
        Protected Overrides Sub OnFormat(e As ListControlConvertEventArgs)
            e.Value = _props.GetDisplayText(e.ListItem)
        End Sub

        ' Drop-down rows: CustomItemDisplayText.
        Protected Overrides Sub OnDrawItem(e As DrawItemEventArgs)
            e.DrawBackground()
            If e.Index >= 0 AndAlso e.Index < Items.Count Then
                TextRenderer.DrawText(e.Graphics, _props.GetItemDisplayText(Items(e.Index)), e.Font, e.Bounds, e.ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left)
            End If
            e.DrawFocusRectangle()
            MyBase.OnDrawItem(e)
        End Sub
    End Class

    Public Class ImageComboBoxEdit
        Inherits ComboBoxEdit

        Friend Overrides Function CreateProperties() As RepositoryItemComboBox
            Return New RepositoryItemImageComboBox()
        End Function

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public Shadows ReadOnly Property Properties As RepositoryItemImageComboBox
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemImageComboBox)
            End Get
        End Property
    End Class

    ' Drop-down list filled from Properties.DataSource; EditValue is the ValueMember of the chosen row.
    Public Class LookUpEdit
        Inherits ComboBox
        Private ReadOnly _props As New RepositoryItemLookUpEdit
        Public Event EditValueChanged As EventHandler

        Public Sub New()
            _props.OwnerEdit = Me
            DropDownStyle = ComboBoxStyle.DropDownList
            AddHandler _props.DataSourceChanged, AddressOf Bind
        End Sub

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Properties As RepositoryItemLookUpEdit
            Get
                Return _props
            End Get
        End Property

        Private Sub Bind(sender As Object, e As EventArgs)
            DisplayMember = _props.DisplayMember
            ValueMember = _props.ValueMember
            DataSource = _props.DataSource
        End Sub

        Public Property EditValue As Object
            Get
                Return SelectedValue
            End Get
            Set(value As Object)
                If DataSource Is Nothing Then Bind(Me, EventArgs.Empty)
                SelectedValue = value
            End Set
        End Property

        Public ReadOnly Property GetSelectedDataRow As Object
            Get
                Return SelectedItem
            End Get
        End Property

        Protected Overrides Sub OnSelectedValueChanged(e As EventArgs)
            MyBase.OnSelectedValueChanged(e)
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class DateEdit
        Inherits DateTimePicker
        Private ReadOnly _props As New RepositoryItemDateEdit

        Public Sub New()
            _props.OwnerEdit = Me
            AddHandler _props.Changed, Sub()
                                           If _props.DisplayFormat.FormatString <> "" Then
                                               Format = DateTimePickerFormat.Custom
                                               CustomFormat = _props.DisplayFormat.FormatString
                                           End If
                                           If _props.MaxValue < MaxDate Then MaxDate = _props.MaxValue
                                       End Sub
        End Sub

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Properties As RepositoryItemDateEdit
            Get
                Return _props
            End Get
        End Property

        Public Property DateTime As Date
            Get
                Return Value
            End Get
            Set(v As Date)
                Value = v
            End Set
        End Property

        Public Property EditValue As Object
            Get
                Return Value
            End Get
            Set(v As Object)
                If v IsNot Nothing Then Value = CDate(v)
            End Set
        End Property
    End Class

    Public Class CheckEdit
        Inherits CheckBox
        Private ReadOnly _props As New RepositoryItemCheckEdit
        Public Event EditValueChanged As EventHandler

        Public Sub New()
            _props.OwnerEdit = Me
            AddHandler _props.Changed, Sub()
                                           Text = _props.Caption
                                           AutoSize = _props.AutoWidth
                                       End Sub
        End Sub

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Properties As RepositoryItemCheckEdit
            Get
                Return _props
            End Get
        End Property

        Public Property EditValue As Object
            Get
                Return Checked
            End Get
            Set(value As Object)
                Checked = value IsNot Nothing AndAlso Not IsDBNull(value) AndAlso CBool(value)
            End Set
        End Property

        Protected Overrides Sub OnCheckedChanged(e As EventArgs)
            MyBase.OnCheckedChanged(e)
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class ToggleSwitch
        Inherits CheckBox
        Private ReadOnly _props As New RepositoryItemToggleSwitch
        Private _toolTip As String = ""
        Public Event Toggled As EventHandler
        Public Event EditValueChanged As EventHandler

        Public Sub New()
            _props.OwnerEdit = Me
            AddHandler _props.Changed, Sub() ShowState()
            ShowState()
        End Sub

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Properties As RepositoryItemToggleSwitch
            Get
                Return _props
            End Get
        End Property

        Public Property IsOn As Boolean
            Get
                Return Checked
            End Get
            Set(value As Boolean)
                Checked = value
            End Set
        End Property

        Public Property EditValue As Object
            Get
                Return Checked
            End Get
            Set(value As Object)
                Checked = value IsNot Nothing AndAlso Not IsDBNull(value) AndAlso CBool(value)
            End Set
        End Property

        Public Property ToolTip As String
            Get
                Return _toolTip
            End Get
            Set(value As String)
                _toolTip = value
                SetTip(Me, value)
            End Set
        End Property

        Private Sub ShowState()
            Text = If(_props.ShowText, If(Checked, _props.OnText, _props.OffText), "")
            Apply(Me, _props.Appearance)
        End Sub

        Protected Overrides Sub OnCheckedChanged(e As EventArgs)
            MyBase.OnCheckedChanged(e)
            ShowState()
            RaiseEvent Toggled(Me, EventArgs.Empty)
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class PictureEdit
        Inherits PictureBox
        Private ReadOnly _props As New RepositoryItemPictureEdit
        Public Event EditValueChanged As EventHandler

        Public Sub New()
            _props.OwnerEdit = Me
            AddHandler _props.Changed, Sub()
                                           BorderStyle = Border(_props.BorderStyle)
                                           Apply(Me, _props.Appearance)
                                           Select Case _props.SizeMode
                                               Case PictureSizeMode.Stretch : SizeMode = PictureBoxSizeMode.StretchImage
                                               Case PictureSizeMode.Clip : SizeMode = PictureBoxSizeMode.Normal
                                               Case Else : SizeMode = PictureBoxSizeMode.Zoom
                                           End Select
                                       End Sub
        End Sub

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Properties As RepositoryItemPictureEdit
            Get
                Return _props
            End Get
        End Property

        Public Property EditValue As Object
            Get
                Return MyBase.Image
            End Get
            Set(value As Object)
                If TypeOf value Is Byte() Then
                    MyBase.Image = Image.FromStream(New IO.MemoryStream(DirectCast(value, Byte())))
                Else
                    MyBase.Image = TryCast(value, Image)
                End If
                RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Shadows Property Image As Image
            Get
                Return MyBase.Image
            End Get
            Set(value As Image)
                EditValue = value
            End Set
        End Property
    End Class

    Public Class PanelControl
        Inherits Panel
        Implements ISupportInitialize

        Public Sub New()
            MyBase.BorderStyle = Windows.Forms.BorderStyle.FixedSingle
        End Sub

        Public Shadows Property BorderStyle As BorderStyles
            Get
                Return If(MyBase.BorderStyle = Windows.Forms.BorderStyle.None, BorderStyles.NoBorder, BorderStyles.Default)
            End Get
            Set(value As BorderStyles)
                MyBase.BorderStyle = Border(value)
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class PopupContainerControl
        Inherits PanelControl
    End Class

    Public Class GroupControl
        Inherits GroupBox
        Implements ISupportInitialize
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class XtraScrollableControl
        Inherits ScrollableControl
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        End Sub
        Protected Overrides Sub OnPaintBackground(e As PaintEventArgs)
            Apply(Me, Appearance)
            MyBase.OnPaintBackground(e)
        End Sub
    End Class

    Public Class XtraUserControl
        Inherits UserControl
        Public ReadOnly Property Appearance As New AppearanceObject
        Protected Overrides Sub OnPaintBackground(e As PaintEventArgs)
            If Not Appearance.BackColor.IsEmpty AndAlso BackColor <> Appearance.BackColor Then BackColor = Appearance.BackColor
            MyBase.OnPaintBackground(e)
        End Sub
    End Class

    Public Class XtraForm
        Inherits Form
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property IconOptions As New ImageOptions
        Public ReadOnly Property LookAndFeel As New LookAndFeel.UserLookAndFeel

        Protected Overrides Sub OnLoad(e As EventArgs)
            ShowIcon = IconOptions.ShowIcon
            If IconOptions.Icon IsNot Nothing Then Icon = IconOptions.Icon
            Apply(Me, Appearance)
            MyBase.OnLoad(e)
        End Sub
    End Class

    Public Class SplitterControl
        Inherits Splitter
    End Class

    Public Class SplitGroupPanel
        Inherits Panel
        Implements ISupportInitialize
        Public Property MinSize As Integer = 10
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ' Two panels with a draggable bar; the fixed panel keeps SplitterPosition as its size.
    Public Class SplitContainerControl
        Inherits Panel
        Implements ISupportInitialize
        Private ReadOnly _bar As New Splitter
        Private _fixed As SplitFixedPanel = SplitFixedPanel.Panel1
        Private _horizontal As Boolean = True
        Private _position As Integer = 100
        Public ReadOnly Property Panel1 As New SplitGroupPanel
        Public ReadOnly Property Panel2 As New SplitGroupPanel
        Public Property ScrollBarSmallChange As Integer = 1

        Public Sub New()
            Controls.AddRange(New Control() {Panel1, _bar, Panel2})
            Arrange()
        End Sub

        Private ReadOnly Property FixedOne As SplitGroupPanel
            Get
                Return If(_fixed = SplitFixedPanel.Panel2, Panel2, Panel1)
            End Get
        End Property

        Private Sub Arrange()
            Dim f = FixedOne, other = If(f Is Panel1, Panel2, Panel1)
            other.Dock = DockStyle.Fill
            f.Dock = If(_horizontal, If(f Is Panel1, DockStyle.Left, DockStyle.Right), If(f Is Panel1, DockStyle.Top, DockStyle.Bottom))
            _bar.Dock = f.Dock
            If _horizontal Then f.Width = _position Else f.Height = _position
            _bar.MinSize = f.MinSize
            _bar.MinExtra = other.MinSize
            Controls.SetChildIndex(other, 0)
            Controls.SetChildIndex(_bar, 1)
            Controls.SetChildIndex(f, 2)
        End Sub

        Public Shadows Property FixedPanel As SplitFixedPanel
            Get
                Return _fixed
            End Get
            Set(value As SplitFixedPanel)
                _fixed = value
                Arrange()
            End Set
        End Property

        Public Property Horizontal As Boolean
            Get
                Return _horizontal
            End Get
            Set(value As Boolean)
                _horizontal = value
                Arrange()
            End Set
        End Property

        Public Property SplitterPosition As Integer
            Get
                Return If(_horizontal, FixedOne.Width, FixedOne.Height)
            End Get
            Set(value As Integer)
                _position = value
                Arrange()
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Arrange()
        End Sub
    End Class

    ' Paints a bar (or a moving block) with a centred caption.
    Friend Module ProgressPainter
        Sub Draw(g As Graphics, r As Rectangle, back As Color, fore As Color, font As Font, start As Double, fraction As Double, text As String)
            g.Clear(back)
            Dim fill As New Rectangle(r.X + CInt(r.Width * start), r.Y, CInt(r.Width * Math.Max(0, Math.Min(1, fraction))), r.Height)
            g.FillRectangle(SystemBrushes.Highlight, fill)
            ControlPaint.DrawBorder(g, r, SystemColors.ControlDark, ButtonBorderStyle.Solid)
            If Not String.IsNullOrEmpty(text) Then
                TextRenderer.DrawText(g, text, font, r, fore, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            End If
        End Sub
    End Module

    Public Class ProgressBarControl
        Inherits ProgressBar
        Private ReadOnly _props As New RepositoryItemProgressBar
        Private _toolTip As String = ""

        Public Sub New()
            _props.OwnerEdit = Me
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer, True)
        End Sub

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Properties As RepositoryItemProgressBar
            Get
                Return _props
            End Get
        End Property

        Public Custom Event CustomDisplayText As EventHandler(Of CustomDisplayTextEventArgs)
            AddHandler(value As EventHandler(Of CustomDisplayTextEventArgs))
                AddHandler _props.CustomDisplayText, value
            End AddHandler
            RemoveHandler(value As EventHandler(Of CustomDisplayTextEventArgs))
                RemoveHandler _props.CustomDisplayText, value
            End RemoveHandler
            RaiseEvent(sender As Object, e As CustomDisplayTextEventArgs)
            End RaiseEvent
        End Event

        Public Property BorderStyle As BorderStyles

        Public Property Position As Integer
            Get
                Return Value
            End Get
            Set(v As Integer)
                Maximum = Math.Max(_props.Maximum, _props.Minimum)
                Minimum = _props.Minimum
                Value = Math.Max(Minimum, Math.Min(Maximum, v))
                Invalidate()
            End Set
        End Property

        Public Property EditValue As Object
            Get
                Return Position
            End Get
            Set(v As Object)
                Position = If(v Is Nothing OrElse IsDBNull(v), 0, CInt(v))
            End Set
        End Property

        Public Property ToolTip As String
            Get
                Return _toolTip
            End Get
            Set(value As String)
                _toolTip = value
                SetTip(Me, value)
            End Set
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim span = Math.Max(1, _props.Maximum - _props.Minimum)
            Dim fraction = (Position - _props.Minimum) / span
            Dim text = ""
            If _props.ShowTitle Then
                Dim shown As Object = If(_props.PercentView, CObj(CInt(fraction * 100)), Position)
                Dim plain = If(_props.DisplayFormat.FormatType = FormatType.None OrElse _props.DisplayFormat.FormatString = "",
                               shown.ToString() & If(_props.PercentView, "%", ""), _props.DisplayFormat.GetDisplayText(shown))
                Dim args As New CustomDisplayTextEventArgs(shown, plain)
                text = _props.RaiseCustomDisplayText(args)
            End If
            ProgressPainter.Draw(e.Graphics, ClientRectangle, BackColor, ForeColor, Font, 0, fraction, text)
        End Sub
    End Class

    Public Class MarqueeProgressBarControl
        Inherits ProgressBar
        Private ReadOnly _props As New RepositoryItemMarqueeProgressBar
        Private ReadOnly _timer As New Timer With {.Interval = 100}
        Private _offset As Double
        Private _direction As Integer = 1
        Private _toolTip As String = ""

        Public Sub New()
            _props.OwnerEdit = Me
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer, True)
            AddHandler _timer.Tick, AddressOf Advance
        End Sub

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Properties As RepositoryItemMarqueeProgressBar
            Get
                Return _props
            End Get
        End Property

        Public Property EditValue As Object
        Public Property BorderStyle As BorderStyles

        Public Property ToolTip As String
            Get
                Return _toolTip
            End Get
            Set(value As String)
                _toolTip = value
                SetTip(Me, value)
            End Set
        End Property

        ' Moves the block on; PingPong turns back at the ends, Cycle starts over.
        Private Sub Advance(sender As Object, e As EventArgs)
            If _props.Stopped OrElse Not Visible Then Return
            _timer.Interval = Math.Max(10, _props.MarqueeAnimationSpeed)
            _offset += 0.05 * _direction
            If _props.ProgressAnimationMode = Utils.Drawing.ProgressAnimationMode.PingPong Then
                If _offset > 1 OrElse _offset < 0 Then _direction = -_direction
            ElseIf _offset > 1 Then
                _offset = -BlockFraction()
            End If
            Invalidate()
        End Sub

        Private Function BlockFraction() As Double
            Return If(Width > 0, Math.Min(1, _props.MarqueeWidth / Width), 0.2)
        End Function

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            _timer.Start()
        End Sub

        Protected Overrides Sub OnHandleDestroyed(e As EventArgs)
            _timer.Stop()
            MyBase.OnHandleDestroyed(e)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim text = ""
            If _props.ShowTitle Then
                Dim f = _props.DisplayFormat.FormatString
                text = _props.RaiseCustomDisplayText(New CustomDisplayTextEventArgs(EditValue, If(f.Contains("{0"), _props.DisplayFormat.GetDisplayText(EditValue), f)))
            End If
            Dim start = If(_props.Stopped, 0, _offset)
            ProgressPainter.Draw(e.Graphics, ClientRectangle, BackColor, ForeColor, Font, start, If(_props.Stopped, 0, BlockFraction()), text)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then _timer.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ' Radio buttons built from Properties.Items, in a column or flowing across.
    Public Class RadioGroup
        Inherits FlowLayoutPanel
        Private ReadOnly _props As New RepositoryItemRadioGroup
        Private _selected As Integer = -1
        Public Event SelectedIndexChanged As EventHandler
        Public Event EditValueChanged As EventHandler

        Public Sub New()
            _props.OwnerEdit = Me
            AddHandler _props.Items.Changed, AddressOf Build
            AddHandler _props.Changed, Sub()
                                           FlowDirection = If(_props.ItemsLayout = RadioGroupItemsLayout.Flow, FlowDirection.LeftToRight, FlowDirection.TopDown)
                                           MyBase.BorderStyle = Border(_props.BorderStyle)
                                           Apply(Me, _props.Appearance)
                                       End Sub
            FlowDirection = FlowDirection.TopDown
        End Sub

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Properties As RepositoryItemRadioGroup
            Get
                Return _props
            End Get
        End Property

        Private Sub Build(sender As Object, e As EventArgs)
            Controls.Clear()
            For i = 0 To _props.Items.Count - 1
                Dim index = i
                Dim rb As New RadioButton With {.Text = _props.Items(i).Description, .AutoSize = True, .Enabled = _props.Items(i).Enabled, .Checked = i = _selected}
                AddHandler rb.CheckedChanged, Sub() If rb.Checked Then SelectedIndex = index
                Controls.Add(rb)
            Next
        End Sub

        Public Property SelectedIndex As Integer
            Get
                Return _selected
            End Get
            Set(value As Integer)
                If value = _selected Then Return
                _selected = value
                For i = 0 To Controls.Count - 1
                    DirectCast(Controls(i), RadioButton).Checked = i = value
                Next
                RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
                RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property EditValue As Object
            Get
                Return If(_selected >= 0 AndAlso _selected < _props.Items.Count, _props.Items(_selected).Value, Nothing)
            End Get
            Set(value As Object)
                SelectedIndex = _props.Items.FindIndex(Function(i) Equals(i.Value, value))
            End Set
        End Property
    End Class

    Public NotInheritable Class WindowsFormsSettings
        Private Sub New()
        End Sub
        ' Painting here always goes through GDI+; there is no DirectX path to switch to.
        Public Shared Sub ForceDirectXPaint()
        End Sub
        ' WinForms on Mono scales by the system DPI on its own.
        Public Shared Sub SetDPIAware()
        End Sub
    End Class

    Public Class FormatConditionRuleDataBar
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property AppearanceNegative As New AppearanceObject
        Public Property Maximum As Decimal
        Public Property Minimum As Decimal
        Public Property MaximumType As FormatConditionValueType
        Public Property MinimumType As FormatConditionValueType
        Public Property PredefinedName As String = ""
        Public Property ShowBarOnly As Boolean
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Behaviors
    Public Class FileIconBehaviorSourceForTextEdit
    End Class
End Namespace
