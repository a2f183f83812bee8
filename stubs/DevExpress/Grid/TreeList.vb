' Stand-in for DevExpress.XtraTreeList: a TreeView whose nodes come from a list through KeyFieldName/ParentFieldName.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.XtraTreeList.Localization
Imports DevExpress.XtraTreeList.Nodes

Namespace DevExpress.XtraTreeList

    Public Enum DefaultNodeCheckBoxStyle
        [Default]
        Check
        Radio
    End Enum

    Public Enum NodeCheckBoxStyle
        [Default]
        Check
        Radio
        None
    End Enum

    Public Enum DrawFocusRectStyle
        None
        CellFocus
        RowFocus
        RowFullFocus
    End Enum

    Public Class PopupMenuShowingEventArgs
        Inherits EventArgs
        Public Property Menu As Menu.TreeListMenu
        Public Property Allow As Boolean = True
        Public Property Point As Point
    End Class
    Public Delegate Sub PopupMenuShowingEventHandler(sender As Object, e As PopupMenuShowingEventArgs)

    Public Class TreeListHitInfo
        Public Property Node As TreeListNode
        Public ReadOnly Property InRowCell As Boolean
            Get
                Return Node IsNot Nothing
            End Get
        End Property
    End Class

    Public Class TreeListOptionsBehavior
        Public Property AllowBoundCheckBoxesInVirtualMode As Boolean
        Public Property AllowRecursiveNodeChecking As Boolean
        Public Property Editable As Boolean = True
        Public Property PopulateServiceColumns As Boolean
    End Class
    Public Class TreeListOptionsCustomization
        Public Property AllowColumnMoving As Boolean = True
        Public Property AllowFilter As Boolean = True
        Public Property AllowQuickHideColumns As Boolean = True
        Public Property AllowSort As Boolean = True
    End Class
    Public Class TreeListOptionsFind
        Public Property FindFilterColumns As String = "*"
        Public Property FindNullPrompt As String = ""
        Public Property ShowFindButton As Boolean = True
    End Class
    Public Class TreeListOptionsMenu
        Public Property EnableColumnMenu As Boolean = True
        Public Property EnableFooterMenu As Boolean = True
        Public Property EnableNodeMenu As Boolean = True
        Public Property ShowAutoFilterRowItem As Boolean = True
    End Class
    Public Class TreeListOptionsSelection
        Public Property EnableAppearanceFocusedCell As Boolean = True
        Public Property MultiSelect As Boolean
    End Class
    Public Class TreeListOptionsView
        Public Property CheckBoxStyle As DefaultNodeCheckBoxStyle
        Public Property EnableAppearanceOddRow As Boolean
        Public Property FocusRectStyle As DrawFocusRectStyle = DrawFocusRectStyle.CellFocus
        Public Property RootCheckBoxStyle As NodeCheckBoxStyle
        Public Property ShowTreeLines As DefaultBoolean = DefaultBoolean.Default
        Public Property ShowVertLines As Boolean = True
    End Class
    Public Class TreeListAppearances
        Public ReadOnly Property HeaderPanel As New AppearanceObject
        Public ReadOnly Property Row As New AppearanceObject
    End Class

    Public Class TreeList
        Inherits TreeView
        Implements ISupportInitialize

        Private _dataSource As Object
        Private _list As IList
        Private _props As PropertyDescriptorCollection
        Private _keyField As String = "", _parentField As String = ""
        Private ReadOnly _byKey As New Dictionary(Of String, TreeListNode)
        Private ReadOnly _unbound As New List(Of TreeListNode)
        Private _selectImages As ImageCollection
        Private _findPanel As Panel, _findBox As TextBox, _findShown As Boolean

        Public ReadOnly Property Columns As New TreeListColumnCollection
        Public ReadOnly Property Appearance As New TreeListAppearances
        Public ReadOnly Property OptionsBehavior As New TreeListOptionsBehavior
        Public ReadOnly Property OptionsCustomization As New TreeListOptionsCustomization
        Public ReadOnly Property OptionsFind As New TreeListOptionsFind
        Public ReadOnly Property OptionsMenu As New TreeListOptionsMenu
        Public ReadOnly Property OptionsSelection As New TreeListOptionsSelection
        Public ReadOnly Property OptionsView As New TreeListOptionsView
        Public ReadOnly Property RepositoryItems As New List(Of RepositoryItem)
        Public Property ColumnsImageList As Object
        Public Property ImageIndexFieldName As String = ""
        Public Property CheckBoxFieldName As String = ""
        Public Property PreviewFieldName As String = ""
        Public Property RootValue As Object = 0

        Public Event PopupMenuShowing As PopupMenuShowingEventHandler

        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                _dataSource = value
                RefreshDataSource()
            End Set
        End Property

        Public Property KeyFieldName As String
            Get
                Return _keyField
            End Get
            Set(value As String)
                _keyField = If(value, "")
                If _dataSource IsNot Nothing Then RefreshDataSource()
            End Set
        End Property

        Public Property ParentFieldName As String
            Get
                Return _parentField
            End Get
            Set(value As String)
                _parentField = If(value, "")
                If _dataSource IsNot Nothing Then RefreshDataSource()
            End Set
        End Property

        ' The node images: the collection's pictures become the tree's image list.
        Public Property SelectImageList As ImageCollection
            Get
                Return _selectImages
            End Get
            Set(value As ImageCollection)
                _selectImages = value
                If value Is Nothing Then ImageList = Nothing : Return
                Dim il As New ImageList With {.ImageSize = value.ImageSize, .ColorDepth = ColorDepth.Depth32Bit}
                For Each img In value.Images
                    If img IsNot Nothing Then il.Images.Add(img)
                Next
                ImageList = il
            End Set
        End Property

        Private Function Value(row As Object, fieldName As String) As Object
            If _props Is Nothing OrElse String.IsNullOrEmpty(fieldName) OrElse row Is Nothing Then Return Nothing
            Dim pd = _props.Find(fieldName, False)
            Return If(pd Is Nothing, Nothing, pd.GetValue(row))
        End Function

        ' Rebuilds every node from the data source: one node per row, hung under the row whose key is its parent value.
        Public Sub RefreshDataSource()
            BeginUpdate()
            Nodes.Clear()
            _byKey.Clear()
            _list = Nothing
            If TypeOf _dataSource Is IListSource Then _list = DirectCast(_dataSource, IListSource).GetList() Else _list = TryCast(_dataSource, IList)
            If _list Is Nothing Then EndUpdate() : Return
            _props = If(TypeOf _list Is ITypedList, DirectCast(_list, ITypedList).GetItemProperties(Nothing), ListBindingHelper.GetListItemProperties(_list))
            If Columns.Count = 0 Then
                For Each pd As PropertyDescriptor In _props
                    Columns.Add(New TreeListColumn With {.FieldName = pd.Name, .Caption = pd.DisplayName, .Name = "col" & pd.Name, .VisibleIndex = Columns.Count})
                Next
            End If
            CheckBoxes = OptionsView.CheckBoxStyle = DefaultNodeCheckBoxStyle.Check
            ShowLines = OptionsView.ShowTreeLines <> DefaultBoolean.False
            Dim order = Enumerable.Range(0, _list.Count).ToList()
            Dim keys = Columns.Where(Function(c) c.SortIndex >= 0 OrElse c.SortOrder <> SortOrder.None).OrderBy(Function(c) If(c.SortIndex < 0, Integer.MaxValue, c.SortIndex)).ToList()
            If keys.Count > 0 Then
                order.Sort(Function(x, y)
                               For Each c In keys
                                   Dim r = Comparer.Default.Compare(Value(_list(x), If(c.FieldNameSort <> "", c.FieldNameSort, c.FieldName)), Value(_list(y), If(c.FieldNameSort <> "", c.FieldNameSort, c.FieldName)))
                                   If c.SortOrder = SortOrder.Descending Then r = -r
                                   If r <> 0 Then Return r
                               Next
                               Return x.CompareTo(y)
                           End Function)
            End If
            Dim made As New List(Of TreeListNode)
            For Each i In order
                Dim n As New TreeListNode(i, _list(i))
                If _keyField <> "" Then _byKey(Convert.ToString(Value(n.Row, _keyField))) = n
                Dim img = Value(n.Row, ImageIndexFieldName)
                If img IsNot Nothing Then n.ImageIndex = CInt(img) : n.SelectedImageIndex = n.ImageIndex
                Dim chk = Value(n.Row, CheckBoxFieldName)
                If TypeOf chk Is Boolean Then n.Checked = CBool(chk)
                made.Add(n)
            Next
            For Each n In made
                Dim pk = Convert.ToString(Value(n.Row, _parentField))
                Dim parent As TreeListNode = Nothing
                If _parentField <> "" AndAlso pk <> Convert.ToString(RootValue) AndAlso _byKey.TryGetValue(pk, parent) AndAlso parent IsNot n Then
                    parent.Nodes.Add(n)
                Else
                    Nodes.Add(n)
                End If
            Next
            For Each n In made
                n.Text = NodeText(n.Row)
            Next
            EndUpdate()
        End Sub

        Private Function ShownColumns() As List(Of TreeListColumn)
            Dim cols = Columns.Where(Function(c) c.Visible).OrderBy(Function(c) c.VisibleIndex).ToList()
            If cols.Count = 0 Then cols = Columns.Where(Function(c) c.Caption <> "").ToList()
            If cols.Count = 0 Then cols = Columns.ToList()
            Return cols
        End Function

        Private Function NodeText(row As Object) As String
            Return String.Join("    ", ShownColumns().Select(Function(c) Convert.ToString(Value(row, c.FieldName))).Where(Function(s) s <> ""))
        End Function

        Public Sub BeginSort()
            BeginUpdate()
        End Sub

        Public Sub EndSort()
            EndUpdate()
            RefreshDataSource()
        End Sub

        Public Function FindNodeByKeyID(keyID As Object) As TreeListNode
            Dim n As TreeListNode = Nothing
            _byKey.TryGetValue(Convert.ToString(keyID), n)
            Return n
        End Function

        Public Sub DeleteNode(node As TreeListNode)
            If node Is Nothing Then Return
            _byKey.Remove(Convert.ToString(Value(node.Row, _keyField)))
            node.Remove()
        End Sub

        Public Function GetRow(nodeID As Integer) As Object
            If _list IsNot Nothing AndAlso nodeID >= 0 AndAlso nodeID < _list.Count Then Return _list(nodeID)
            Dim n = _unbound.Find(Function(x) x.Id = nodeID)
            Return If(n Is Nothing, Nothing, n.Row)
        End Function

        Public Function GetFocusedRow() As Object
            Dim n = TryCast(SelectedNode, TreeListNode)
            Return If(n Is Nothing, Nothing, GetRow(n.Id))
        End Function

        Public ReadOnly Property Selection As List(Of TreeListNode)
            Get
                Dim n = TryCast(SelectedNode, TreeListNode)
                Return If(n Is Nothing, New List(Of TreeListNode), New List(Of TreeListNode) From {n})
            End Get
        End Property

        Public Function CalcHitInfo(pt As Point) As TreeListHitInfo
            Return New TreeListHitInfo With {.Node = TryCast(GetNodeAt(pt), TreeListNode)}
        End Function

        Public Sub BeginUnboundLoad()
            BeginUpdate()
        End Sub

        Public Sub EndUnboundLoad()
            EndUpdate()
        End Sub

        ' Adds a node without a data source; parentNodeId -1 makes it a root.
        Public Function AppendNode(nodeData As Object, parentNodeId As Integer, imageIndex As Integer, selectImageIndex As Integer, stateImageIndex As Integer,
                                   checkState As CheckState, checkBoxStyle As NodeCheckBoxStyle, tag As Object) As TreeListNode
            Dim n = AppendNode(nodeData, parentNodeId, checkState)
            n.ImageIndex = imageIndex : n.SelectedImageIndex = selectImageIndex : n.Tag = tag
            Return n
        End Function

        Public Function AppendNode(nodeData As Object, parentNodeId As Integer, checkState As CheckState) As TreeListNode
            Dim n As New TreeListNode(_unbound.Count, nodeData)
            Dim values = TryCast(nodeData, Object())
            n.Text = If(values Is Nothing, Convert.ToString(nodeData), String.Join("    ", values.Where(Function(v) v IsNot Nothing)))
            n.Checked = checkState = CheckState.Checked
            Dim parent = _unbound.Find(Function(x) x.Id = parentNodeId)
            If parent Is Nothing Then Nodes.Add(n) Else parent.Nodes.Add(n)
            _unbound.Add(n)
            Return n
        End Function

        Protected Overrides Sub OnAfterCheck(e As TreeViewEventArgs)
            MyBase.OnAfterCheck(e)
            Dim n = TryCast(e.Node, TreeListNode)
            If n Is Nothing OrElse e.Action = TreeViewAction.Unknown Then Return
            Dim pd = If(_props Is Nothing OrElse CheckBoxFieldName = "", Nothing, _props.Find(CheckBoxFieldName, False))
            If pd IsNot Nothing AndAlso Not pd.IsReadOnly AndAlso n.Row IsNot Nothing Then pd.SetValue(n.Row, n.Checked)
            If OptionsBehavior.AllowRecursiveNodeChecking Then CheckChildren(n, n.Checked, pd)
        End Sub

        Private Sub CheckChildren(n As TreeListNode, value As Boolean, pd As PropertyDescriptor)
            For Each c As TreeListNode In n.Nodes
                c.Checked = value
                If pd IsNot Nothing AndAlso Not pd.IsReadOnly AndAlso c.Row IsNot Nothing Then pd.SetValue(c.Row, value)
                CheckChildren(c, value, pd)
            Next
        End Sub

        ' A right click asks PopupMenuShowing for a menu and shows the one it leaves in e.Menu.
        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            If e.Button <> MouseButtons.Right Then Return
            Dim n = GetNodeAt(e.Location)
            If n IsNot Nothing Then SelectedNode = n
            Dim a As New PopupMenuShowingEventArgs With {.Point = e.Location}
            RaiseEvent PopupMenuShowing(Me, a)
            If a.Allow AndAlso a.Menu IsNot Nothing Then a.Menu.ShowPopup(Me, e.Location)
        End Sub

#Region "find panel"
        Public ReadOnly Property IsFindPanelVisible As Boolean
            Get
                Return _findShown
            End Get
        End Property

        Public Sub ShowFindPanel()
            If _findPanel Is Nothing Then
                _findBox = New TextBox With {.Dock = DockStyle.Fill}
                Dim findNext As New Button With {.Dock = DockStyle.Right, .Width = 80, .Text = TreeListLocalizer.Active.GetLocalizedString(TreeListStringId.FindControlFindButton)}
                Dim clear As New Button With {.Dock = DockStyle.Right, .Width = 80, .Text = TreeListLocalizer.Active.GetLocalizedString(TreeListStringId.FindControlClearButton)}
                _findPanel = New Panel With {.Dock = DockStyle.Top, .Height = 26}
                _findPanel.Controls.AddRange(New Control() {_findBox, findNext, clear})
                AddHandler _findBox.TextChanged, Sub() FindFrom(Nothing)
                AddHandler findNext.Click, Sub() FindFrom(TryCast(SelectedNode, TreeListNode))
                AddHandler clear.Click, Sub() _findBox.Text = ""
                Controls.Add(_findPanel)
            End If
            _findShown = True
            _findPanel.Visible = True
            _findBox.Focus()
        End Sub

        Public Sub HideFindPanel()
            _findShown = False
            If _findPanel IsNot Nothing Then _findPanel.Visible = False
        End Sub

        ' Selects the first node after the given one whose searched column contains the find text.
        Private Sub FindFrom(after As TreeListNode)
            Dim text = _findBox.Text
            If text = "" Then Return
            Dim all As New List(Of TreeListNode)
            Collect(Nodes, all)
            Dim start = If(after Is Nothing, 0, all.IndexOf(after) + 1)
            For k = 0 To all.Count - 1
                Dim n = all((start + k) Mod all.Count)
                Dim hay = If(OptionsFind.FindFilterColumns = "*" OrElse n.Row Is Nothing, n.Text, Convert.ToString(Value(n.Row, OptionsFind.FindFilterColumns)))
                If hay IsNot Nothing AndAlso hay.IndexOf(text, StringComparison.CurrentCultureIgnoreCase) >= 0 Then SelectedNode = n : n.EnsureVisible() : Return
            Next
        End Sub

        Private Shared Sub Collect(nodes As TreeNodeCollection, into As List(Of TreeListNode))
            For Each n As TreeListNode In nodes
                into.Add(n)
                Collect(n.Nodes, into)
            Next
        End Sub
#End Region

        Private Function ExportRows() As List(Of Object())
            Dim cols = ShownColumns()
            Dim all As New List(Of TreeListNode)
            Collect(Nodes, all)
            Dim t As New List(Of Object()) From {cols.Select(Function(c) CObj(If(c.Caption <> "", c.Caption, c.FieldName))).ToArray()}
            t.AddRange(all.Select(Function(n) cols.Select(Function(c) If(n.Row Is Nothing, CObj(n.Text), Value(n.Row, c.FieldName))).ToArray()))
            Return t
        End Function

        Public Sub ExportToText(filePath As String)
            IO.File.WriteAllLines(filePath, ExportRows().Select(Function(r) String.Join(vbTab, r.Select(Function(v) Convert.ToString(v)))), Global.System.Text.Encoding.UTF8)
        End Sub

        Public Sub ExportToXls(filePath As String)
            XtraGrid.Views.Grid.GridView.WriteSpreadsheet(filePath, ExportRows())
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraTreeList.Columns
    <DesignTimeVisible(False), ToolboxItem(False)>
    Public Class TreeListColumn
        Inherits Component
        Public Property Name As String = ""
        Public Property Caption As String = ""
        Public Property FieldName As String = ""
        Public Property FieldNameSort As String = ""
        Public Property ColumnEdit As RepositoryItem
        Public Property SortMode As XtraGrid.ColumnSortMode
        Public Property UnboundDataType As Type
        Public Property SortIndex As Integer = -1
        Public Property SortOrder As SortOrder
        Public Property VisibleIndex As Integer = -1
        Public Property Width As Integer = 75
        Public ReadOnly Property AppearanceCell As New AppearanceObject
        Public Property Visible As Boolean
            Get
                Return VisibleIndex >= 0
            End Get
            Set(value As Boolean)
                If value <> Visible Then VisibleIndex = If(value, 0, -1)
            End Set
        End Property
    End Class

    Public Class TreeListColumnCollection
        Inherits List(Of TreeListColumn)
        Default Public Overloads ReadOnly Property Item(fieldName As String) As TreeListColumn
            Get
                Return If(Find(Function(c) c.FieldName = fieldName), Find(Function(c) c.Name = fieldName))
            End Get
        End Property
    End Class
End Namespace

Namespace DevExpress.XtraTreeList.Nodes
    ' A tree node bound to row Id of the data source.
    Public Class TreeListNode
        Inherits TreeNode
        Public ReadOnly Property Id As Integer
        Friend ReadOnly Row As Object
        Friend Sub New(id As Integer, row As Object)
            Me.Id = id
            Me.Row = row
        End Sub
        Public Sub CollapseAll()
            Collapse(False)
        End Sub
        Public ReadOnly Property ParentNode As TreeListNode
            Get
                Return TryCast(Parent, TreeListNode)
            End Get
        End Property
    End Class
End Namespace

Namespace DevExpress.XtraTreeList.Localization
    Public Enum TreeListStringId
        FindControlFindButton
        FindControlClearButton
    End Enum

    ' Captions the tree list shows; a derived class set as Active replaces them.
    Public Class TreeListLocalizer
        Public Shared Property Active As TreeListLocalizer = New TreeListLocalizer
        Public Overridable Function GetLocalizedString(id As TreeListStringId) As String
            Return If(id = TreeListStringId.FindControlClearButton, "Clear", "Find")
        End Function
    End Class
End Namespace

Namespace DevExpress.XtraTreeList.Menu
    ' A popup menu of a tree list; shown when PopupMenuShowing leaves it in e.Menu.
    Public Class TreeListMenu
        Inherits Utils.Menu.DXSubMenuItem
        Public ReadOnly Property TreeList As TreeList
        Public Sub New(treeList As TreeList)
            Me.TreeList = treeList
        End Sub
    End Class
End Namespace
