' Builds the project settings form: fills the option lists, then binds the controls under TabPane1
' to MConfig through a BaseDataBind held in VDataBinda. The lists are filled before that binding
' is created. After binding, three checkbox handlers run once and the size is adjusted for the UI
' culture.
Imports DevExpress.XtraEditors
Imports MultiLangDll

Partial Public Class WinFormProjectSysSet
    Inherits DevExpress.XtraEditors.XtraForm


    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.Size = New Drawing.Size(655, 582)
        ComboBoxEdit1.Properties.Items.Clear()
        ComboBoxEdit1.Properties.Items.AddRange(New Object() {"(不对输入的字符转换大小写)".Mu(), "(将输入的字符转换为小写)".Mu(),
                                                "(将输入的字符转换为大写)".Mu()})

        ComboBoxEdit2.Properties.Items.Clear()
        ComboBoxEdit2.Properties.Items.AddRange(New Object() {VBCommon.StrCheck_CaseSensitive.Mu(), VBCommon.StrCheck_CaseInSensitive.Mu(), VBCommon.StrCheck_LargeToSmall.Mu(), VBCommon.StrCheck_SmallToLarge.Mu()})
        '配置
        TabPane1.SelectedPage = TabNavigationPage3
        ' Any exception here is swallowed, which can leave the encoding lists partly filled.
        Try
            ComboBoxEdit4.Properties.Items.Clear()
            ComboBoxEdit4.Properties.Items.Add("(无)")
            Dim Es() As System.Text.EncodingInfo = System.Text.Encoding.GetEncodings
            Dim DisplayNames = (From x In Es Select x.Name).ToArray
            ' Only the encoding names are sorted; "(无)" stays first and "(自动识别格式)" stays last
            ' because they are added around the sorted block.
            Array.Sort(DisplayNames)
            ComboBoxEdit4.Properties.Items.AddRange(DisplayNames)
            ComboBoxEdit4.Properties.Items.Add("(自动识别格式)")

            ComboBoxEdit5.Properties.Items.Clear()
            ComboBoxEdit5.Properties.Items.Add("(无)")
            ComboBoxEdit5.Properties.Items.AddRange(DisplayNames)
            ComboBoxEdit5.Properties.Items.Add("(自动识别格式)")
        Catch ex As Exception
        End Try

        Try
            ComboBoxEdit6.Properties.Items.Clear()
            ComboBoxEdit6.Properties.Items.Add(MConfig.LangSourcesLang)
            ' The source language comes first, then each comma-separated entry; an empty
            ' LangGenLang adds one empty item.
            ComboBoxEdit6.Properties.Items.AddRange(MConfig.LangGenLang.Split(","c))
        Catch ex As Exception
        End Try

        ' Maps each of the three combo box names to the auto-detect text passed to BaseDataBind.
        Dim VRadioGroupSave As New Dictionary(Of String, String) ' 值不存在不保存在配置表中
        VRadioGroupSave.Add(ComboBoxEdit4.Name, "(自动识别格式)")
        VRadioGroupSave.Add(ComboBoxEdit5.Name, "(自动识别格式)")
        VRadioGroupSave.Add(ComboBoxEdit6.Name, "(自动识别格式)")
        Dim VStringMapEnum As New Dictionary(Of String, String)
        VDataBinda = New BaseDataBind(TabPane1, MConfig, Nothing, VRadioGroupSave, VStringMapEnum)
        ' Each handler is called with Nothing for sender and e, so its code runs once against the
        ' values just bound.
        CheckEdit57_CheckedChanged(Nothing, Nothing)
        CheckEdit14_CheckedChanged(Nothing, Nothing)
        CheckEdit11_CheckedChanged(Nothing, Nothing)
        ' Non-zh-CN cultures replace the 655×582 size set above with 688×496.
        If Threading.Thread.CurrentThread.CurrentUICulture.Name <> "zh-CN" Then Me.Size = New Drawing.Size(688, 496)

    End Sub

    Private Sub ComboBoxEdit4_CustomDisplayText(sender As Object, e As DevExpress.XtraEditors.Controls.CustomDisplayTextEventArgs) Handles ComboBoxEdit4.CustomDisplayText, ComboBoxEdit5.CustomDisplayText

    End Sub

    Private Sub ComboBoxEdit6_CustomDisplayText(sender As Object, e As DevExpress.XtraEditors.Controls.CustomDisplayTextEventArgs) Handles ComboBoxEdit6.CustomDisplayText
        Try
            If IsNothing(e.Value) Then Exit Sub
            ' A value such as "en" shows as the current-language name followed by "(en)". A
            ' Nothing value or an exception leaves the default text.
            e.DisplayText = BaseCommon.VCurrentThreadLangList(QtLang.GetEnglishName(CStr(e.Value))) & "(" & e.Value.ToString & ")"
        Catch ex As Exception
        End Try
    End Sub

End Class
