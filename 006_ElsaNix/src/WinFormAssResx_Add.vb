' A dialog for editing the object handed to the constructor, which it binds through BaseDataBind.
' The confirm button calls SaveDataBind and returns Yes, and the cancel button returns No. The
' mode argument decides whether the combo box of FileScanAssModeEnum values is shown. GetText
' supplies the text for both the box and its dropdown items. A toggle switch enables or disables
' every other top-level control except itself and the two buttons, and Load applies its starting
' state once.
Imports System.CodeDom
Imports System.ComponentModel.Design
Imports System.Diagnostics.Eventing
Imports System.Security
Imports System.Windows.Forms.Design
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports MultiLangDll
Imports NetConfig

Public Class WinFormAssResx_Add
    Public VMode As WinFormAssResx.AssModeEnum = WinFormAssResx.AssModeEnum.ContentAss
    Private VDataBinda As BaseDataBind = Nothing

    Public Sub New(VTitle As String, ByRef vObject As Object, VMode As WinFormAssResx.AssModeEnum)
        ' This call is required by the designer.
        Me.VMode = VMode
        InitializeComponent()

        Me.Text = VTitle
        Dim vdic As New Dictionary(Of String, String)()
        ComboBoxEdit1.Properties.TextEditStyle = TextEditStyles.HideTextEditor

        ' The items are the enum values themselves, not strings, which is why both display
        ' handlers cast e.Value back to FileScanAssModeEnum.
        ComboBoxEdit1.Properties.Items.AddRange([Enum].GetValues(GetType(FileScanAssModeEnum)))
        AddHandler ComboBoxEdit1.CustomDisplayText, AddressOf CustomDisplayText_RepositoryEvent
        AddHandler ComboBoxEdit1.Properties.CustomItemDisplayText, AddressOf CustomItemDisplayText_RepositoryEvent


        If VMode = WinFormAssResx.AssModeEnum.FileScanAss Then
            ComboBoxEdit1.Visible = True
        Else
            ComboBoxEdit1.Visible = False
            ComboBoxEdit1.Tag = Nothing

        End If
        VDataBinda = New BaseDataBind(Me, vObject, Nothing, Nothing, vdic)
    End Sub

    Private Sub MemoEdit1_Properties_BeforeShowMenu(sender As Object, e As DevExpress.XtraEditors.Controls.BeforeShowMenuEventArgs) Handles MemoEdit1.Properties.BeforeShowMenu
        ' The cast assumes the menu is a DXSubMenuItem. Each Replace works on substrings, so a
        ' caption containing none of the words stays as it was.
        For Each buttonItem As DXMenuItem In CType(e.Menu, DXSubMenuItem).Items
            buttonItem.Caption = buttonItem.Caption.Replace("Undo", "Hoàn tác".Mu)
            buttonItem.Caption = buttonItem.Caption.Replace("Cut", "Cắt".Mu)
            buttonItem.Caption = buttonItem.Caption.Replace("Copy", "Sao chép".Mu)
            buttonItem.Caption = buttonItem.Caption.Replace("Paste", "Dán".Mu)
            buttonItem.Caption = buttonItem.Caption.Replace("Delete", "Xóa bỏ".Mu)
            buttonItem.Caption = buttonItem.Caption.Replace("Select All", "Chọn toàn bộ".Mu)
            Console.WriteLine(buttonItem.Caption)
        Next
    End Sub

    Private Sub CustomDisplayText_RepositoryEvent(sender As Object, e As DevExpress.XtraEditors.Controls.CustomDisplayTextEventArgs)
        ' Text for the selected value shown in the closed editor.
        e.DisplayText = GetText(CType(e.Value, NetConfig.FileScanAssModeEnum))
    End Sub

    Private Sub SimpleButton4_Click_1(sender As Object, e As EventArgs) Handles SimpleButton4.Click
        ' Edits are saved before DialogResult is set, so the caller sees Yes only after
        ' SaveDataBind has run. Setting DialogResult closes a modal form.
        VDataBinda.SaveDataBind()
        Me.DialogResult = DialogResult.Yes
    End Sub

    Private Sub SimpleButton6_Click(sender As Object, e As EventArgs) Handles SimpleButton6.Click
        Me.DialogResult = DialogResult.No
    End Sub

    Private Sub WinFormAssResx_Add_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' Nothing is safe to pass because the handler ignores sender and e.
        ToggleSwitch1_Toggled(Nothing, Nothing)

    End Sub

    Private Sub ToggleSwitch1_Toggled(sender As Object, e As EventArgs) Handles ToggleSwitch1.Toggled


        Dim check As Boolean = ToggleSwitch1.IsOn

        ' Only the form's direct children are visited. Nested controls follow their container's
        ' Enabled state, and controls are matched by Name.
        For Each ctrl As Control In Controls
            If ctrl.Name = ToggleSwitch1.Name Then
                Continue For
            End If

            If ctrl.Name = SimpleButton4.Name Then
                Continue For
            End If
            If ctrl.Name = SimpleButton6.Name Then
                Continue For
            End If
            ctrl.Enabled = check
        Next

    End Sub
    ''' <summary>
    ''' A value outside the three cases returns an empty string. For example, ExportAss returns
    ''' "Mu(Del Ass)".Mu.
    ''' </summary>
    Public Function GetText(ByRef VtestEnum As FileScanAssModeEnum) As String
        Select Case VtestEnum
            Case FileScanAssModeEnum.ImportAss
                Return "Mu(Add Ass)".Mu
            Case FileScanAssModeEnum.ExportAss
                Return "Mu(Del Ass)".Mu
            Case FileScanAssModeEnum.CopyAss
                Return "Mu(Copy Ass)".Mu
        End Select
        Return String.Empty
    End Function
    Private Sub CustomItemDisplayText_RepositoryEvent(sender As Object, e As CustomItemDisplayTextEventArgs)

        ' Same lookup as the editor's text, applied to each item in the dropdown list.
        e.DisplayText = GetText(CType(e.Value, NetConfig.FileScanAssModeEnum))

    End Sub


End Class
