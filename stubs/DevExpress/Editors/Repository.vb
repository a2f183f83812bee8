' Stand-in for DevExpress.XtraEditors.Controls / .Repository / .Mask: editor settings objects, buttons, items and event args.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls

Namespace DevExpress.XtraEditors.Controls

    Public Enum BorderStyles
        [Default]
        NoBorder
        Simple
        Flat
        HotFlat
        UltraFlat
        Style3D
        Office2003
    End Enum

    Public Enum ButtonPredefines
        Glyph
        Close
        Right
        Left
        Up
        Down
        OK
        Plus
        Minus
        Undo
        Redo
        Delete
        Search
        Clear
        Ellipsis
        Combo
        DropDown
        SpinUp
        SpinDown
        SpinRight
        SpinLeft
        Separator
    End Enum

    Public Enum TextEditStyles
        Standard
        DisableTextEditor
        HideTextEditor
    End Enum

    Public Enum PictureSizeMode
        Clip
        Stretch
        Zoom
        StretchHorizontal
        StretchVertical
        Squeeze
    End Enum

    Public Enum ProgressViewStyle
        Broken
        Solid
    End Enum

    Public Enum CameraMenuItemVisibility
        Auto
        Always
        Never
    End Enum

    Public Class EditorButtonImageOptions
        Inherits ImageOptions
    End Class

    Public Class EditorButton
        Public Property Kind As ButtonPredefines = ButtonPredefines.Ellipsis
        Public Property Caption As String = ""
        Public Property Width As Integer = -1
        Public Property Enabled As Boolean = True
        Public Property Visible As Boolean = True
        Public Property IsLeft As Boolean
        Public Property ImageOptions As EditorButtonImageOptions = New EditorButtonImageOptions
        Public Property Shortcut As KeyShortcut
        Public Property ToolTip As String = ""
        Public Property Tag As Object
        Public Property SuperTip As SuperToolTip

        Public Sub New()
        End Sub

        Public Sub New(kind As ButtonPredefines)
            Me.Kind = kind
        End Sub

        Public Sub New(kind As ButtonPredefines, caption As String, width As Integer, enabled As Boolean, visible As Boolean, isLeft As Boolean,
                       imageOptions As EditorButtonImageOptions, shortcut As KeyShortcut, appearance As SerializableAppearanceObject,
                       appearanceHovered As SerializableAppearanceObject, appearancePressed As SerializableAppearanceObject,
                       appearanceDisabled As SerializableAppearanceObject, toolTip As String, tag As Object, superTip As SuperToolTip, toolTipAnchor As ToolTipAnchor)
            Me.Kind = kind
            Me.Caption = caption
            Me.Width = width
            Me.Enabled = enabled
            Me.Visible = visible
            Me.IsLeft = isLeft
            If imageOptions IsNot Nothing Then Me.ImageOptions = imageOptions
            Me.Shortcut = shortcut
            Me.ToolTip = toolTip
            Me.Tag = tag
            Me.SuperTip = superTip
        End Sub
    End Class

    Public Class EditorButtonCollection
        Inherits List(Of EditorButton)
    End Class

    ' Items of a combo-type editor; Changed lets the hosting editor refresh its list.
    Public Class ComboBoxItemCollection
        Inherits ObjectModel.Collection(Of Object)
        Friend Event Changed As EventHandler

        Public Sub AddRange(values As IEnumerable)
            For Each i In values
                Items.Add(i)
            Next
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As Object)
            MyBase.InsertItem(index, item)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
        Protected Overrides Sub SetItem(index As Integer, item As Object)
            MyBase.SetItem(index, item)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class ImageComboBoxItem
        Public Property Description As String = ""
        Public Property Value As Object
        Public Property ImageIndex As Integer = -1
        Public Overrides Function ToString() As String
            Return If(Description <> "", Description, Convert.ToString(Value))
        End Function
    End Class

    Public Class ImageListBoxItem
        Public Property Value As Object
        Public ReadOnly Property ImageOptions As New ImageOptions
        Public Sub New()
        End Sub
        Public Sub New(value As Object)
            Me.Value = value
        End Sub
        Public Overrides Function ToString() As String
            Return Convert.ToString(Value)
        End Function
    End Class

    Public Class RadioGroupItem
        Public Property Value As Object
        Public Property Description As String
        Public Property Enabled As Boolean = True
        Public Sub New()
        End Sub
        Public Sub New(value As Object, description As String)
            Me.Value = value
            Me.Description = description
        End Sub
    End Class

    Public Class LookUpColumnInfo
        Public Property FieldName As String
        Public Property Caption As String
        Public Property Width As Integer
        Public Property FormatType As FormatType
        Public Property FormatString As String
        Public Property Visible As Boolean
        Public Property Alignment As HorzAlignment
        Public Sub New(fieldName As String, caption As String, width As Integer, formatType As FormatType, formatString As String, visible As Boolean, alignment As HorzAlignment)
            Me.FieldName = fieldName
            Me.Caption = caption
            Me.Width = width
            Me.FormatType = formatType
            Me.FormatString = formatString
            Me.Visible = visible
            Me.Alignment = alignment
        End Sub
    End Class

    Public Class CustomDisplayTextEventArgs
        Inherits EventArgs
        Public ReadOnly Property Value As Object
        Public Property DisplayText As String
        Public Sub New(value As Object, displayText As String)
            Me.Value = value
            Me.DisplayText = displayText
        End Sub
    End Class

    Public Class ButtonPressedEventArgs
        Inherits EventArgs
        Public ReadOnly Property Button As EditorButton
        Public Sub New(button As EditorButton)
            Me.Button = button
        End Sub
    End Class

    Public Class BeforeShowMenuEventArgs
        Inherits EventArgs
        Public ReadOnly Property Menu As Utils.Menu.DXSubMenuItem
        Public ReadOnly Property Location As Point
        Public Sub New(menu As Utils.Menu.DXSubMenuItem, location As Point)
            Me.Menu = menu
            Me.Location = location
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Controls
    Public Class RadioGroupItemCollection
        Inherits List(Of RadioGroupItem)
        Friend Event Changed As EventHandler
        Public Overloads Sub AddRange(items As RadioGroupItem())
            MyBase.AddRange(items)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Mask
    Public Enum MaskType
        None
        Numeric
        DateTime
        RegEx
        Regular
        Simple
        Custom
    End Enum

    ' Mask settings given as named values; "mask" with a regular-expression manager restricts the editor's text.
    Public Class MaskSettings
        Private ReadOnly _values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Public Sub [Set](name As String, value As Object)
            _values(name) = value
        End Sub
        Public Function [Get](name As String) As Object
            Dim v As Object = Nothing
            Return If(_values.TryGetValue(name, v), v, Nothing)
        End Function
        Friend Function Accepts(text As String) As Boolean
            Dim mask = TryCast([Get]("mask"), String)
            If String.IsNullOrEmpty(mask) Then Return True
            If text = "" AndAlso Not Convert.ToString([Get]("MaskManagerSignature")).Contains("allowNull=False") Then Return True
            Return System.Text.RegularExpressions.Regex.IsMatch(text, "^(?:" & mask & ")$")
        End Function
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Repository

    ' Settings shared by an editor control and by grid cells; events fire from the hosting editor.
    Public Class RepositoryItem
        Inherits Component
        Implements ISupportInitialize

        Public Property Name As String = ""
        Public Property AllowFocused As Boolean = True
        Public Property AutoHeight As Boolean = True
        Private _readOnly As Boolean
        Public Property [ReadOnly] As Boolean
            Get
                Return _readOnly
            End Get
            Set(value As Boolean)
                SetValue(_readOnly, value)
            End Set
        End Property
        Public Property NullText As String = ""
        Public Property BorderStyle As BorderStyles
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property ContextImageOptions As New ImageOptions
        Public ReadOnly Property DisplayFormat As New FormatInfo
        Public ReadOnly Property EditFormat As New FormatInfo
        Friend OwnerEdit As Control
        Friend Event Changed As EventHandler

        Protected Sub SetValue(Of T)(ByRef field As T, value As T)
            field = value
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Public Event CustomDisplayText As EventHandler(Of CustomDisplayTextEventArgs)
        Public Event BeforeShowMenu As EventHandler(Of BeforeShowMenuEventArgs)

        ' Display text of a value: the display format first, then CustomDisplayText handlers.
        Friend Function GetDisplayText(value As Object) As String
            Return RaiseCustomDisplayText(New CustomDisplayTextEventArgs(value, DisplayFormat.GetDisplayText(value)))
        End Function

        Friend Function RaiseCustomDisplayText(e As CustomDisplayTextEventArgs) As String
            RaiseEvent CustomDisplayText(If(CObj(OwnerEdit), Me), e)
            Return e.DisplayText
        End Function

        Friend Sub RaiseBeforeShowMenu(e As BeforeShowMenuEventArgs)
            RaiseEvent BeforeShowMenu(If(CObj(OwnerEdit), Me), e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem
        Public ReadOnly Property MaskSettings As New Mask.MaskSettings
        Public Property PasswordChar As Char
        Private _hideSelection As Boolean = True
        Public Property HideSelection As Boolean
            Get
                Return _hideSelection
            End Get
            Set(value As Boolean)
                SetValue(_hideSelection, value)
            End Set
        End Property
    End Class

    Public Class RepositoryItemMemoEdit
        Inherits RepositoryItemTextEdit
        Private _scrollBars As ScrollBars = ScrollBars.Vertical
        Public Property ScrollBars As ScrollBars
            Get
                Return _scrollBars
            End Get
            Set(value As ScrollBars)
                SetValue(_scrollBars, value)
            End Set
        End Property
        Private _wordWrap As Boolean = True
        Public Property WordWrap As Boolean
            Get
                Return _wordWrap
            End Get
            Set(value As Boolean)
                SetValue(_wordWrap, value)
            End Set
        End Property
        Private _maxLength As Integer
        Public Property MaxLength As Integer
            Get
                Return _maxLength
            End Get
            Set(value As Integer)
                SetValue(_maxLength, value)
            End Set
        End Property
    End Class

    Public Class RepositoryItemHypertextLabel
        Inherits RepositoryItem
    End Class

    Public Class RepositoryItemButtonEdit
        Inherits RepositoryItemTextEdit
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Buttons As New EditorButtonCollection
        Public Property TextEditStyle As TextEditStyles
        Public Property UseReadOnlyAppearance As Boolean = True
        Public Event ButtonClick As EventHandler(Of ButtonPressedEventArgs)

        Friend Sub RaiseButtonClick(button As EditorButton)
            RaiseEvent ButtonClick(If(CObj(OwnerEdit), Me), New ButtonPressedEventArgs(button))
        End Sub
    End Class

    Public Class RepositoryItemSpinEdit
        Inherits RepositoryItemButtonEdit
    End Class

    Public Class RepositoryItemComboBox
        Inherits RepositoryItemButtonEdit
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Items As New ComboBoxItemCollection
        Public ReadOnly Property AppearanceDropDown As New AppearanceObject
        Public Property DropDownRows As Integer = 7
        Public Event CustomItemDisplayText As EventHandler(Of CustomItemDisplayTextEventArgs)

        ' Text of one drop-down item after CustomItemDisplayText handlers.
        Friend Function GetItemDisplayText(item As Object) As String
            Dim e As New CustomItemDisplayTextEventArgs(item, Convert.ToString(item))
            RaiseEvent CustomItemDisplayText(If(CObj(OwnerEdit), Me), e)
            Return e.DisplayText
        End Function
    End Class

    Public Class RepositoryItemImageComboBox
        Inherits RepositoryItemComboBox
        Public Property SmallImages As Object
        Public Property LargeImages As Object
    End Class

    Public Class RepositoryItemTimeEdit
        Inherits RepositoryItemButtonEdit
    End Class

    Public Class RepositoryItemDateEdit
        Inherits RepositoryItemButtonEdit
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property CalendarTimeProperties As New RepositoryItemTimeEdit
        Public Property MaxValue As Date = Date.MaxValue
        Public Property MinValue As Date = Date.MinValue
    End Class

    Public Class RepositoryItemLookUpEdit
        Inherits RepositoryItemButtonEdit
        Private _dataSource As Object
        Public Property DisplayMember As String = ""
        Public Property ValueMember As String = ""
        Public Property KeyMember As String = ""
        Public ReadOnly Property Columns As New List(Of LookUpColumnInfo)
        Public Property BestFitWidth As Integer
        Public Property PopupWidth As Integer
        Public Property PopupWidthMode As PopupWidthMode
        Public Property ShowFooter As Boolean = True
        Public Property ShowHeader As Boolean = True
        Public Property ShowLines As Boolean = True
        Friend Event DataSourceChanged As EventHandler

        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                _dataSource = value
                RaiseEvent DataSourceChanged(Me, EventArgs.Empty)
            End Set
        End Property
    End Class

    Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem
        Private _caption As String = ""
        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                SetValue(_caption, value)
            End Set
        End Property
        Public Property AutoWidth As Boolean
    End Class

    Public Class RepositoryItemToggleSwitch
        Inherits RepositoryItemCheckEdit
        Public Property OnText As String = "On"
        Public Property OffText As String = "Off"
        Public Property ShowText As Boolean = True
    End Class

    Public Class RepositoryItemPictureEdit
        Inherits RepositoryItem
        Public Property SizeMode As PictureSizeMode
        Public Property ShowMenu As Boolean = True
        Public Property ShowCameraMenuItem As CameraMenuItemVisibility
    End Class

    Public Class RepositoryItemProgressBar
        Inherits RepositoryItem
        Public Property Maximum As Integer = 100
        Public Property Minimum As Integer
        Public Property PercentView As Boolean = True
        Public Property ProgressViewStyle As ProgressViewStyle
        Public Property ShowTitle As Boolean
    End Class

    Public Class RepositoryItemMarqueeProgressBar
        Inherits RepositoryItem
        Public Property ShowTitle As Boolean
        Public Property Stopped As Boolean
        Public Property MarqueeAnimationSpeed As Integer = 100
        Public Property MarqueeWidth As Integer = 50
        Public Property ProgressAnimationMode As Utils.Drawing.ProgressAnimationMode
    End Class

    Public Class RepositoryItemRadioGroup
        Inherits RepositoryItem
        Public ReadOnly Property Items As New RadioGroupItemCollection
        Public Property ItemsLayout As RadioGroupItemsLayout
    End Class

End Namespace
