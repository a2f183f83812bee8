Imports MultiLangDll
Imports NetConfig

''' <summary>
''' 关联（排除）列表的编辑：按模式编辑项目配置中的 ResxAssList（资源文件）、ContentAssList（内容）
''' 或 FileScanAssList（代码扫描）。添加用 WinFormAssResx_Add，资源模式下可从资源文件列表
''' （WinFormAssResx_ResxList）挑选；保存写入项目配置。
''' </summary>
Public Class WinFormAssResx
    Public Enum AssModeEnum
        ResxAss
        ContentAss
        FileScanAss
    End Enum

    Private VMode As AssModeEnum = AssModeEnum.ResxAss

    ''' <summary>
    ''' VShowResxList 为 True 时显示“从资源文件列表添加”
    ''' </summary>
    Public Sub New(VMode As AssModeEnum, VShowResxList As Boolean)
        InitializeComponent()
        Me.VMode = VMode
        SimpleButton3.Visible = VShowResxList
        Select Case VMode
            Case AssModeEnum.ResxAss
                Me.Text = "资源文件关联".Mu()
                If MConfig.ResxAssList Is Nothing Then MConfig.ResxAssList = New ComponentModel.BindingList(Of BaseAssData.ResxAssItem)
                GridControl1.DataSource = MConfig.ResxAssList
            Case AssModeEnum.ContentAss
                Me.Text = "内容关联".Mu()
                If MConfig.ContentAssList Is Nothing Then MConfig.ContentAssList = New ComponentModel.BindingList(Of BaseAssData.ContentAssItem)
                GridControl1.DataSource = MConfig.ContentAssList
            Case AssModeEnum.FileScanAss
                Me.Text = "代码扫描关联".Mu()
                If MConfig.FileScanAssList Is Nothing Then MConfig.FileScanAssList = New ComponentModel.BindingList(Of FileScanAssItem)
                GridControl1.DataSource = MConfig.FileScanAssList
        End Select
        SimpleButton1.Text = "添加".Mu()
        SimpleButton2.Text = "删除".Mu()
        SimpleButton3.Text = "从资源文件列表添加".Mu()
        SimpleButton4.Text = "保存".Mu()
        SimpleButton5.Text = "关闭".Mu()
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Dim VItem As Object
        Select Case VMode
            Case AssModeEnum.ResxAss
                VItem = New BaseAssData.ResxAssItem
            Case AssModeEnum.ContentAss
                VItem = New BaseAssData.ContentAssItem
            Case Else
                VItem = New FileScanAssItem
        End Select
        Dim VAdd As New WinFormAssResx_Add(Me.Text, VItem, VMode)
        If VAdd.ShowDialog(Me) <> DialogResult.Yes Then Exit Sub
        CType(GridControl1.DataSource, ComponentModel.IBindingList).Add(VItem)
        GridView1.RefreshData()
        GridView1.FocusedRowHandle = GridView1.RowCount - 1
        GridView1.TopRowIndex = GridView1.RowCount - 1
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Dim VRow = GridView1.GetFocusedRow()
        If VRow Is Nothing Then Exit Sub
        CType(GridControl1.DataSource, ComponentModel.IBindingList).Remove(VRow)
        GridView1.RefreshData()
    End Sub

    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        Dim VList As New WinFormAssResx_ResxList(Me, WinFormAssResx_ResxList.ListModeEnum.ProjectResx)
        VList.ShowDialog(Me)
        GridView1.RefreshData()
    End Sub

    Private Sub SimpleButton4_Click(sender As Object, e As EventArgs) Handles SimpleButton4.Click
        MConfig.SaveConfig()
        Me.DialogResult = DialogResult.Yes
    End Sub

    Private Sub SimpleButton5_Click(sender As Object, e As EventArgs) Handles SimpleButton5.Click
        Me.Close()
    End Sub
End Class
