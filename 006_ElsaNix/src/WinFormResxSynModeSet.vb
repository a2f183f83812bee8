' Lets the user pick the resource sync mode and edit related bound options, then writes them into
' MConfig when the form closes. The combo box lists the names of the ResoucesSynMode_ enum
' members, and two display-text handlers show a localized label for each name. ToggleSwitch1
' enables CheckEdit1, which in turn enables the regex text box and its reset button. On close, the
' data binding is saved first, the chosen mode is parsed back from its name only if the selection
' changed, and then the config is saved.
Imports DevExpress.XtraEditors.Controls
Imports MultiLangDll
Imports NetConfig

Public Class WinFormResxSynModeSet
    ''' <summary>
    ''' Built in the constructor from this form and MConfig; its SaveDataBind call on close comes
    ''' before MConfig.SaveConfig.
    ''' </summary>
    Dim VDataBinda As BaseDataBind = Nothing
    ''' <summary>
    ''' Set only by a combo selection change, so closing without one leaves MConfig.ResoucesSynType
    ''' as it was.
    ''' </summary>
    Public VIsUpdate As Boolean = False
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        ' Only reachable while CheckEdit1 is checked, because the button is disabled otherwise.
        Me.TextEdit1.Text = BaseCommon.GetDefaultLangRegexStr()
    End Sub
    Sub New()
        ' 此调用是设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        VDataBinda = New BaseDataBind(Me, MConfig, Nothing, Nothing, New Dictionary(Of String, String))
        ' The handlers only run on a change, so call them once to match TextEdit1 and SimpleButton2
        ' to CheckEdit1's starting state, and CheckEdit1 to ToggleSwitch1's starting state.
        CheckEdit1_CheckedChanged(Nothing, Nothing)
        ToggleSwitch1_Toggled(Nothing, Nothing)
    End Sub

    Private Sub ComboBoxEdit1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxEdit1.SelectedIndexChanged
        VIsUpdate = True
    End Sub

    Private Sub CheckEdit1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckEdit1.CheckedChanged
        If Me.CheckEdit1.Checked Then
            Me.TextEdit1.Enabled = True
            Me.SimpleButton2.Enabled = True
        Else
            Me.TextEdit1.Enabled = False
            Me.SimpleButton2.Enabled = False
        End If
    End Sub

    Private Sub WinFormResxSynModeSet_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        InitialInfo()
    End Sub

    Private Sub ComboBoxEdit1_CustomDisplayText(sender As Object, e As CustomDisplayTextEventArgs) Handles ComboBoxEdit1.CustomDisplayText
        Dim vV As Object = e.Value
        ' Values other than the three known names keep their default display text; the item-list
        ' handler below uses the same mapping.
        If vV = "Off" Then
            e.DisplayText = "止".Mu()
        ElseIf vV = "On_LoseFocus_Save" Then
            e.DisplayText = "焦点丢失时保存".Mu()
        ElseIf vV = "On_TextChanged_Save" Then
            e.DisplayText = "文本变化时保存".Mu()
        End If
    End Sub

    Private Sub InitialInfo()
        Me.ComboBoxEdit1.Properties.Items.Clear()
        ' Items are the raw enum names, so EditValue can be turned back into an enum value by name
        ' on close.
        For Each vItem As String In [Enum].GetNames(GetType(ResoucesSynMode_))
            Me.ComboBoxEdit1.Properties.Items.Add(vItem)
        Next
        ' The current mode's ToString matches one of the names added above, so it selects the
        ' corresponding item.
        Me.ComboBoxEdit1.EditValue = MConfig.ResoucesSynType.ToString
    End Sub
    Private Sub WinFormResxSynModeSet_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        VDataBinda.SaveDataBind()
        If VIsUpdate Then
            ' For example, "On_LoseFocus_Save" is parsed back into the matching ResoucesSynMode_
            ' member.
            MConfig.ResoucesSynType = QT.Computer.Enum_.GetValue(GetType(ResoucesSynMode_), CStr(ComboBoxEdit1.EditValue))
        End If
        ' Runs on every close, even when nothing was changed.
        MConfig.SaveConfig()
        Me.Close()
    End Sub

    Private Sub ToggleSwitch1_Toggled(sender As Object, e As EventArgs) Handles ToggleSwitch1.Toggled
        If Me.ToggleSwitch1.IsOn Then
            Me.CheckEdit1.Enabled = True
            Me.ToggleSwitch1.ToolTip = GetDefaultResxNeverTranTipLangRegexStr.Mu
        Else
            Me.CheckEdit1.Enabled = False
            Me.ToggleSwitch1.ToolTip = GetNoneDefaultResxNeverTranTipLangRegexStr.Mu
        End If
    End Sub

    Private Sub ComboBoxEdit1_Properties_CustomItemDisplayText(sender As Object, e As DevExpress.XtraEditors.CustomItemDisplayTextEventArgs) Handles ComboBoxEdit1.Properties.CustomItemDisplayText
        Dim vV As Object = e.Value
        If vV = "Off" Then
            e.DisplayText = "止".Mu()
        ElseIf vV = "On_LoseFocus_Save" Then
            e.DisplayText = "焦点丢失时保存".Mu()
        ElseIf vV = "On_TextChanged_Save" Then
            e.DisplayText = "文本变化时保存".Mu()
        End If
    End Sub
End Class
