' Stand-in for DevExpress.XtraGrid.GridControl: hosts a DataGridView that its main view fills, plus a find panel and a summary footer.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Localization
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Namespace DevExpress.XtraGrid

    Public Class ViewCollection
        Inherits List(Of BaseView)
        Private ReadOnly _grid As GridControl
        Friend Sub New(grid As GridControl)
            _grid = grid
        End Sub
        Public Overloads Sub Add(view As BaseView)
            If Not Contains(view) Then MyBase.Add(view)
            view.SetGridControl(_grid)
        End Sub
        Public Overloads Sub AddRange(views As IEnumerable(Of BaseView))
            For Each v In views
                Add(v)
            Next
        End Sub
    End Class

    Public Class GridControl
        Inherits UserControl
        Implements ISupportInitialize

        Public Const NewItemRowHandle As Integer = -2147483647
        Public Const InvalidRowHandle As Integer = -2147483648

        Friend ReadOnly Grid As New DataGridView With {.Dock = DockStyle.Fill, .VirtualMode = True, .AllowUserToAddRows = False,
            .AllowUserToDeleteRows = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .BorderStyle = BorderStyle.None,
            .BackgroundColor = SystemColors.Window, .AllowUserToResizeRows = False}
        Friend ReadOnly FindPanel As New Panel With {.Dock = DockStyle.Top, .Height = 28, .Visible = False}
        Friend ReadOnly FindBox As New TextBox With {.Dock = DockStyle.Fill}
        Private ReadOnly _findButton As New Button With {.Dock = DockStyle.Right, .Width = 70}
        Private ReadOnly _clearButton As New Button With {.Dock = DockStyle.Right, .Width = 70}
        Friend ReadOnly Footer As New Label With {.Dock = DockStyle.Bottom, .Height = 22, .Visible = False, .TextAlign = ContentAlignment.MiddleLeft}
        Private _mainView As BaseView
        Private _dataSource As Object

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            ViewCollection = New ViewCollection(Me)
            FindPanel.Controls.AddRange(New Control() {FindBox, _findButton, _clearButton})
            Controls.AddRange(New Control() {Grid, FindPanel, Footer})
            AddHandler _findButton.Click, Sub() ApplyFind()
            AddHandler FindBox.KeyDown, Sub(s, e) If e.KeyCode = Keys.Enter Then ApplyFind()
            AddHandler _clearButton.Click, Sub() FindBox.Text = ""
            AddHandler FindBox.TextChanged, Sub() ApplyFind()
            Size = New Size(400, 200)
        End Sub

        Public ReadOnly Property ViewCollection As ViewCollection
        Public ReadOnly Property RepositoryItems As New List(Of RepositoryItem)
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property EmbeddedNavigator As New GridNavigator
        Public Property FocusedView As BaseView

        Public Property MainView As BaseView
            Get
                Return _mainView
            End Get
            Set(value As BaseView)
                If value Is _mainView Then Return
                If _mainView IsNot Nothing Then _mainView.Detach()
                _mainView = value
                If value Is Nothing Then Return
                ViewCollection.Add(value)
                If FocusedView Is Nothing Then FocusedView = value
                value.Attach()
            End Set
        End Property

        Public ReadOnly Property DefaultView As BaseView
            Get
                Return _mainView
            End Get
        End Property

        ' Lists, binding lists, DataViews/DataTables and persistent collections; the main view reads rows and columns from it.
        <DefaultValue(CType(Nothing, Object)), AttributeProvider(GetType(IListSource))>
        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                _dataSource = value
                If _mainView IsNot Nothing Then _mainView.DataSourceChanged()
            End Set
        End Property

        Public Sub RefreshDataSource()
            If _mainView IsNot Nothing Then _mainView.DataSourceChanged()
        End Sub

        Friend Sub ShowFind(show As Boolean)
            _findButton.Text = GridLocalizer.Active.GetLocalizedString(GridStringId.FindControlFindButton)
            _clearButton.Text = GridLocalizer.Active.GetLocalizedString(GridStringId.FindControlClearButton)
            FindPanel.Visible = show
            If show Then FindBox.Focus()
        End Sub

        Private Sub ApplyFind()
            Dim v = TryCast(_mainView, GridView)
            If v IsNot Nothing AndAlso v.FindFilterText <> FindBox.Text Then v.FindFilterText = FindBox.Text
        End Sub

        Protected Overrides Sub OnContextMenuStripChanged(e As EventArgs)
            MyBase.OnContextMenuStripChanged(e)
            Grid.ContextMenuStrip = ContextMenuStrip
        End Sub

        Protected Overrides Sub OnBackColorChanged(e As EventArgs)
            MyBase.OnBackColorChanged(e)
            If BackColor.A = 255 Then Grid.BackgroundColor = BackColor
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If _mainView IsNot Nothing Then _mainView.DataSourceChanged()
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Base
    ' A view that shows a GridControl's data; the grid control's main view drives its DataGridView.
    <DesignTimeVisible(False), ToolboxItem(False)>
    Public MustInherit Class BaseView
        Inherits Component
        Implements ISupportInitialize

        Private _grid As GridControl
        Public Property Name As String = ""

        Public Property GridControl As GridControl
            Get
                Return _grid
            End Get
            Set(value As GridControl)
                If value IsNot Nothing Then value.ViewCollection.Add(Me) Else _grid = Nothing
            End Set
        End Property

        Friend Sub SetGridControl(grid As GridControl)
            _grid = grid
        End Sub

        Friend ReadOnly Property IsActive As Boolean
            Get
                Return _grid IsNot Nothing AndAlso _grid.MainView Is Me
            End Get
        End Property

        Friend MustOverride Sub Attach()
        Friend MustOverride Sub Detach()
        Friend MustOverride Sub DataSourceChanged()

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Overridable Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
