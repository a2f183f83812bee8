' Shows the contents of a language DLL. The assembly is loaded from the file's bytes and its
' manifest resource names fill the left list. Selecting a name reads that resource as a
' ResourceSet and binds its key/value pairs to the grid. The shared LoadLangFile picks a file and
' opens a new form for it, while the instance LoadLangFile reloads an open form, as a file drop
' does. A selection change queues ShowItem on the thread pool, which reaches the controls only
' through Invoke, and VIsFirst holds back that queuing while the list is being filled.
Imports System.Resources
Imports System.Threading
Imports System.Windows.Forms
Imports ElsaNix.QT.Form_.Panel
Imports ElsaNix.Qt.IO.File
Imports ElsaNix.Qt.Files
Imports DevExpress.Utils.Drawing
Imports DevExpress.Utils
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils.Win
Imports DevExpress.Utils.Drawing.Helpers
Imports System.Drawing.Drawing2D
Imports ElsaNix.Qt.Excel
Imports ElsaNix.QT.Computer
Imports DevExpress.XtraWaitForm
Imports DevExpress.XtraGrid
Imports ElsaNix.QT.ThreadHelper

Public Class WinFormLookLangFile

	''' <summary>
	''' Assembly that ShowItem reads resources from; each call to the instance LoadLangFile replaces
	''' it.
	''' </summary>
	Public VLoadResoucesAss As System.Reflection.Assembly

	Public VFilePath As String = String.Empty

	''' <summary>
	''' The grid and both lists are cleared before any check, so a blank or missing path leaves the
	''' form empty. Assembly.Load is outside the Try, so a failure there reaches the caller, and
	''' DropHandler catches and logs it.
	''' </summary>
	Public Sub LoadLangFile(ByVal VFilePath As String)
		GridControl1.DataSource = Nothing
		VSetList.Clear()
		VItemList.Clear()
		If String.IsNullOrWhiteSpace(VFilePath) Then Exit Sub
		'加载文件
		If IO.File.Exists(VFilePath) = False Then
			MessageBoxHelper.Show_(MultiLangDll.StringExtensions.Mu("文件不存在"), MsgBoxStyle.OkOnly, String.Empty, Me)
			Exit Sub
		End If
		Dim VAss = System.Reflection.Assembly.Load(IO.File.ReadAllBytes(VFilePath))
		If IsNothing(VAss) Then
			MessageBoxHelper.Show_(MultiLangDll.StringExtensions.Mu("DLL可能已经损坏，请联系管理员"), MsgBoxStyle.OkOnly, String.Empty, Me)
			Exit Sub
		End If
		Try
			' While this is True, SelectedIndexChanged queues nothing, so clearing and refilling
			' the list starts no read of a half-built list.
			VIsFirst = True
			Me.VFilePath = VFilePath
			VLoadResoucesAss = VAss
			Me.Text = VFilePath

			ProgressPanel1.Parent = SplitContainerControl1.Panel2
			ProgressPanel1.BringToFront()
			ProgressPanel1.Visible = False
			Dim VPanelCenter As New QT.Form_.Panel.Panel_PanelInAutoCenter(SplitContainerControl1.Panel2, ProgressPanel1, Me)

			GridControl1.ContextMenuStrip = ContextMenuStrip1
			VSetList = VAss.GetManifestResourceNames.ToList
			ImageListBoxControl1.Items.Clear()
			For Each vComp In VSetList.ToArray
				Dim vImgItem As New ImageListBoxItem
				vImgItem.ImageOptions.Image = My.Resources.ResFile
				vImgItem.Value = vComp
				ImageListBoxControl1.Items.Add(vImgItem)
			Next
			LabelControl1.Text = MultiLangDll.StringExtensions.Mu("文件列表：") & vbTab & ImageListBoxControl1.Items.Count.ToString

			ImageListBoxControl1.ItemHeight = 28
		Catch ex As Exception
			Mlog.WriteLog("加载资源文件失败", ex, Qt.Config.TextLog.ShowLogType.Normal)
			MessageBoxHelper.Show_(MultiLangDll.StringExtensions.Mu("加载资源文件失败") & ex.Message, MsgBoxStyle.OkOnly, String.Empty, Me)
		End Try
		' Cleared even after a failure. The first resource is then selected and shown, so a fresh
		' load always opens on item 0.
		VIsFirst = False
		If ImageListBoxControl1.Items.Count > 0 Then
			ImageListBoxControl1.SelectedIndex = 0
			ImageListBoxControl1_SelectedIndexChanged(Nothing, Nothing)
		End If
	End Sub

	''' <summary>
	''' Entry point that needs no open form: asks for a .dll, loads it, and hands both the path and
	''' the assembly to a new viewer owned by VForm.
	''' </summary>
	Public Shared Sub LoadLangFile(Optional ByVal VForm As DevExpress.XtraEditors.XtraForm = Nothing, Optional ByVal IsShowDialog As Boolean = False)
		Dim vPath = BaseCommon.OpenFileDialog(MultiLangDll.StringExtensions.Mu("语言文件") & "|*.dll", String.Empty, String.Empty)
		If String.IsNullOrWhiteSpace(vPath) Then Exit Sub
		If IO.File.Exists(vPath) = False Then
			MessageBoxHelper.Show_(MultiLangDll.StringExtensions.Mu("文件不存在"), MsgBoxStyle.OkOnly, String.Empty, VForm)
			Exit Sub
		End If
		Dim VAss = System.Reflection.Assembly.Load(IO.File.ReadAllBytes(vPath))
		If IsNothing(VAss) Then
			MessageBoxHelper.Show_(MultiLangDll.StringExtensions.Mu("DLL可能已经损坏，请联系管理员"), MsgBoxStyle.OkOnly, String.Empty, VForm)
			Exit Sub
		End If
		Dim vLookForm As New WinFormLookLangFile(vPath, VAss)
		vLookForm.Owner = VForm
		vLookForm.TopMost = True
		If IsShowDialog Then
			vLookForm.ShowDialog()
			' Only the modal path disposes the form here; a modeless viewer stays open on its own.
			vLookForm.Dispose()
		Else
			vLookForm.Show()
		End If
	End Sub

	''' <summary>
	''' Fills the resource list the same way as the instance LoadLangFile, but leaves VIsFirst at
	''' its initial True. No read starts until WinFormLookLangFile_Load runs. DropControl makes the
	''' whole form accept dropped files.
	''' </summary>
	Public Sub New(ByVal FileName As String, ByRef VLoadResoucesAss As System.Reflection.Assembly)

		' 此调用是设计器所必需的。
		InitializeComponent()

		' 在 InitializeComponent() 调用之后添加任何初始化。
		VFilePath = FileName
		Me.VLoadResoucesAss = VLoadResoucesAss
		Me.Text = VFilePath
		ProgressPanel1.Parent = SplitContainerControl1.Panel2
		ProgressPanel1.BringToFront()
		ProgressPanel1.Visible = False
		Dim VPanelCenter As New QT.Form_.Panel.Panel_PanelInAutoCenter(SplitContainerControl1.Panel2, ProgressPanel1, Me)
		GridControl1.ContextMenuStrip = ContextMenuStrip1

		Me.VSetList = VLoadResoucesAss.GetManifestResourceNames.ToList
		Me.ImageListBoxControl1.Items.Clear()
		For Each vComp In Me.VSetList.ToArray
			Dim vImgItem As New ImageListBoxItem
			vImgItem.ImageOptions.Image = My.Resources.ResFile
			vImgItem.Value = vComp
			Me.ImageListBoxControl1.Items.Add(vImgItem)
		Next

		LabelControl1.Text = MultiLangDll.StringExtensions.Mu("文件列表：") & vbTab & ImageListBoxControl1.Items.Count.ToString

		ImageListBoxControl1.ItemHeight = 28
		Me.DropControl()
	End Sub
	Private Sub 复制ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 复制ToolStripMenuItem.Click
		Try
			' Copies the text the focused cell shows, not its underlying value.
			Dim str = GridView1.GetFocusedDisplayText()
			My.Computer.Clipboard.Clear()
			My.Computer.Clipboard.SetText(str)
		Catch ex As Exception
			Mlog.WriteLog("复制错误", ex, Qt.Config.TextLog.ShowLogType.Normal)
		End Try
	End Sub

	Private Sub RepositoryItemHypertextLabel1_BeforeShowMenu(sender As Object, e As BeforeShowMenuEventArgs) Handles RepositoryItemHypertextLabel1.BeforeShowMenu, RepositoryItemHypertextLabel2.BeforeShowMenu
		BaseCommon.ShowMentCapcut(e)
	End Sub

	''' <summary>
	''' The controls exist by now, so reads are allowed and the first resource is loaded.
	''' </summary>
	Private Sub WinFormLookLangFile_Load(sender As Object, e As EventArgs) Handles MyBase.Load
		VIsFirst = False

		If ImageListBoxControl1.Items.Count > 0 Then
			ImageListBoxControl1.SelectedIndex = 0
			ImageListBoxControl1_SelectedIndexChanged(Nothing, Nothing)
		End If

	End Sub

	Private Sub DropControl()
		Dim SSDropHandler As New QT.Computer.DropHandler
		SSDropHandler.AddControl(Me, False)
		AddHandler SSDropHandler.DropEvent, AddressOf DropHandler
	End Sub

	Private Sub 查找ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 查找ToolStripMenuItem.Click
		If GridView1.IsFindPanelVisible Then
			Me.GridView1.HideFindPanel()
		Else
			Me.GridView1.ShowFindPanel()
		End If

	End Sub


	Private Sub ToolStripMenuItem5_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem5.Click
		If ImageListBoxControl1.Items.Count <= 0 Then Exit Sub
		If ImageListBoxControl1.SelectedIndex < 0 Then Exit Sub

		Try

			' Each item's Value was set to its manifest resource name when the list was built.
			Dim str = CType(ImageListBoxControl1.SelectedValue, String)
			My.Computer.Clipboard.Clear()
			My.Computer.Clipboard.SetText(str)
		Catch ex As Exception
			Mlog.WriteLog("复制错误", ex, Qt.Config.TextLog.ShowLogType.Normal)
		End Try
	End Sub

	Public Class vItem

		Public Sub New()
			Me.vName = String.Empty
			Me.Value = String.Empty
		End Sub

		Public Property vName As String
		Public Property Value As String

	End Class

	''' <summary>
	''' VSetList holds the manifest resource names and VItemList the rows bound to the grid.
	''' </summary>
	Public VSetList As New List(Of String)
	Public VItemList As New List(Of vItem)


	''' <summary>
	''' Set on the UI thread inside Invoke, then read by the worker thread in ShowItem.
	''' </summary>
	Dim VResxName As String = ""

	Dim VIsFirst As Boolean = True

	''' <summary>
	''' Runs on a thread-pool thread. Invoke blocks until the UI delegate finishes, so VResxName is
	''' set before the stream is opened.
	''' </summary>
	Public Sub ShowItem()
		Try
			Dim VNewList As New List(Of vItem)
			Invoke(Sub()

					   VResxName = ImageListBoxControl1.SelectedValue.ToString
					   ProgressPanel1.Visible = True
					   ' The list and grid stay disabled until the rows are bound, so no new
					   ' selection can be made while a reader is still filling the list.
					   ImageListBoxControl1.Enabled = False
					   GridControl1.Enabled = False
				   End Sub)

			Try
				' Any failure while opening or enumerating is logged by the inner catch, and the
				' rows collected so far are still bound. This way the controls are enabled again.
				Dim VResxFile As IO.Stream = VLoadResoucesAss.GetManifestResourceStream(VResxName)
				Dim VReader = New ResourceSet(VResxFile)
				Dim iter = VReader.GetEnumerator()
				iter.Reset()

				While iter.MoveNext()
					'iter.Key: resx中的标识符 iter.Value:标识符对应的值
					If IsNothing(iter.Key) OrElse IsNothing(iter.Value) Then Continue While
					Dim vItem As New vItem With {.vName = CType(iter.Key, String),
												.Value = CType(iter.Value, String)}
					VNewList.Add(vItem)
				End While
			Catch ex As Exception
				Mlog.WriteLog("打开资源文件失败", ex, Qt.Config.TextLog.ShowLogType.Normal)
			End Try

			Invoke(Sub()

					   ' The list is replaced as a whole, so the grid never binds a list that is
					   ' still being filled.
					   VItemList = VNewList
					   GridControl1.DataSource = VItemList
					   GridView1.RefreshData()
					   ProgressPanel1.Visible = False
					   ImageListBoxControl1.Enabled = True
					   GridControl1.Enabled = True
				   End Sub)
		Catch ex As Exception
			Mlog.WriteLog("显示资源文件失败", ex, Qt.Config.TextLog.ShowLogType.Normal)
			Try
				Invoke(Sub()
						   ' On an outer failure, the error message is added to the resource list
						   ' as an extra entry.
						   ImageListBoxControl1.Items.Add(New DevExpress.XtraEditors.Controls.ImageListBoxItem(ex.Message))
					   End Sub)
			Catch ex1 As Exception

			End Try
		End Try
	End Sub

	Private Sub DropHandler(ByRef Control As Control, ByVal VFile As String())
		' Only the first of several dropped files is loaded.
		If VFile.Count > 0 Then

			Try
				LoadLangFile(VFile.First)
			Catch ex As Exception
				Mlog.WriteLog("保存文件错误", ex, Qt.Config.TextLog.ShowLogType.Normal)
			End Try
		End If
	End Sub
	Private Sub GridView1_CustomDrawRowIndicator(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowIndicatorCustomDrawEventArgs) Handles GridView1.CustomDrawRowIndicator
		Try

			' Row handles start at 0, so handle 0 shows "1" and handle 4 shows "5". Negative
			' handles, such as group rows, keep their default text.
			If e.Info.IsRowIndicator And e.RowHandle >= 0 Then
				e.Info.DisplayText = (e.RowHandle + 1).ToString
			End If

		Catch ex As Exception

		End Try

	End Sub
	Private Sub ImageListBoxControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ImageListBoxControl1.SelectedIndexChanged
		If ImageListBoxControl1.Items.Count > 0 Then
			If ImageListBoxControl1.SelectedIndex >= 0 Then
				If VIsFirst = False Then
					' The read is queued so the UI thread is not blocked while a large resource is
					' enumerated.
					ThreadPool.QueueUserWorkItem(Sub() ShowItem())
				End If

			End If
		End If

	End Sub


End Class
