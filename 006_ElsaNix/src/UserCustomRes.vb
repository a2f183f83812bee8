' Manages user-defined language resource tables: each DataLang record is one language and owns a
' DataLangContent collection of source-text/custom-text pairs. Languages offered by LanguageGen
' fill the combo box, and the add button creates a DataLang for the chosen one unless its name
' already exists. Selecting a language in the list box binds its content collection to the grid.
' That content can be imported from tab-separated text, exported as UTF-8 text, extended row by
' row, or deleted through direct SQL, after which the XPO collections are reloaded. Initial runs
' on Load and creates the shared collection the other handlers rely on.
Imports System.IO
Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraPrinting
Imports DevExpress.Xpo
Imports MultiLangDll.StringExtensions
Imports NetConfig
Imports ElsaNix.Qt.Config
Imports ElsaNix.QT.Computer
Imports ElsaNix.Qt.Config.Tools

Public Class UserCustomRes
    ''' <summary>
    ''' Holds every DataLang and is the list box's data source; it stays Nothing until Initial runs
    ''' on Load, and the add handler scans it for duplicate names.
    ''' </summary>
    Private VXpDataLang As XPCollection = Nothing
    Public Sub New()

        ' Design-Timer-Aufruf. Klasse hier hinzufügen
        InitializeComponent()

        ' Initialisierungen nach dem InitializeComponent()-Aufruf hinzufügen.

    End Sub

    Private Sub SimpleButton18_Click(sender As Object, e As EventArgs) Handles SimpleButton18.Click
        If Not ListBoxControl3.SelectedItems.Count > 0 Then
            Exit Sub
        End If
        If MsgBox(Mu("Wollen Sie die Daten löschen?"), MsgBoxStyle.YesNo, String.Empty) <> MsgBoxResult.Yes Then
            Exit Sub
        End If
        Try
            ' The delete runs directly in the database and bypasses XPO's object cache, so the
            ' selected language's content collection is reloaded next to drop the deleted rows
            ' from the grid.
            XpoDefault.Session.ExecuteNonQuery("Delete from DataLangContent where Lang = " &
                                               CType(ListBoxControl3.SelectedItem, DataLang).Oid.ToString)
            CType(ListBoxControl3.SelectedItem, DataLang).DataLangContent.Reload()


        Catch ex As Exception
            Mlog.WriteLog("Fehler in Löschen", ex, TextLog.ShowLogType.Normal)
            MsgBox(Mu("Fehler beim löschen aufgetreten"), MsgBoxStyle.OkOnly, String.Empty)
        End Try
    End Sub
    Private Sub MakeRes_Load(sender As Object, e As EventArgs) Handles Me.Load
        Initial()

    End Sub
    Private Sub Initial()
        Me.GridControl2.Dock = DockStyle.Fill
        Me.GridView2.OptionsPrint.PrintFooter = False
        Me.GridView2.OptionsPrint.PrintHeader = False

        ComboBoxEdit1.Properties.Items.Clear()
        ' The LangInfo objects themselves are stored as items; their visible text comes from the
        ' two CustomDisplayText handlers.
        For Each aitem As QT.Computer.LanguageGen.LangInfo In QT.Computer.LanguageGen.GetAllRegionNameAllInfo()
            ComboBoxEdit1.Properties.Items.Add(aitem)

        Next

        If ComboBoxEdit1.Properties.Items.Count > 0 Then
            ComboBoxEdit1.SelectedIndex = 0
        End If
        ' Created after the combo box is filled; the list box shows each record's LangName.
        VXpDataLang = New XPCollection(GetType(DataLang))
        ListBoxControl3.DataSource = VXpDataLang
        ListBoxControl3.DisplayMember = "LangName"
        LabelControl6.Text = String.Empty
    End Sub

    Private Sub SimpleButton14_Click(sender As Object, e As EventArgs) Handles SimpleButton14.Click
        If ComboBoxEdit1.SelectedIndex < 0 Then
            Exit Sub
        End If
        Try
            Dim asel As QT.Computer.LanguageGen.LangInfo = ComboBoxEdit1.SelectedItem
            ' The match is on LangName against LangInfo.Lang; a language that already exists makes
            ' the handler exit without a message and without changing the selection.
            For Each aitem As DataLang In VXpDataLang
                If aitem.LangName = asel.Lang Then
                    Exit Sub
                End If
            Next

            Dim adatalang As New DataLang
            With adatalang
                .LangName = asel.Lang
                .LangNameDe = asel.LangDe
                ' Follows the same pattern as the combo display text, so LangDe "X" with Lang "y"
                ' gives "X y UserDefine".
                .LangNameFall = asel.LangDe + " " + asel.Lang + " UserDefine"
            End With
            ' The record is saved at once and then added to the bound collection, so it appears in
            ' the list box, which is then scrolled to and selected at its last item.
            adatalang.Save()
            VXpDataLang.Add(adatalang)
            If Me.ListBoxControl3.Items.Count > 0 Then
                Me.ListBoxControl3.SelectedItem = Me.ListBoxControl3.Items(Me.ListBoxControl3.Items.Count - 1)
                Me.ListBoxControl3.TopIndex = Me.ListBoxControl3.Items.Count - 1
            End If
        Catch ex As Exception
            Mlog.WriteLog("Fehler in verarbeitung make res", ex, TextLog.ShowLogType.Normal)
        End Try
    End Sub

    Private Sub SimpleButton17_Click(sender As Object, e As EventArgs) Handles SimpleButton17.Click
        Try
            Dim asample As New OpenFileDialog()
            asample.Filter = (Mu("Excel Date") & "|*.txt")
            If asample.ShowDialog = DialogResult.OK Then
                ' The whole file is read at once. Each non-empty line needs at least one tab: the
                ' first field is the source text, the second the custom text, and any further
                ' fields are ignored.
                Dim lines() As String = File.ReadAllLines(asample.FileName)
                If lines.Count <= 0 Then
                    MsgBox(Mu("Es wurde kein Text zu erkennen"), MsgBoxStyle.OkOnly, String.Empty)
                    Exit Sub
                End If
                ' An import needs a selected language; the check comes after the file is read, so
                ' nothing is imported without one.
                Dim asellang As DataLang = ListBoxControl3.SelectedItem
                If IsNothing(asellang) Then
                    Exit Sub
                End If

                Dim aindex As Integer = 0
                Dim aerr As String = String.Empty
                ' Grid refreshing is suspended while rows are added. EndDataUpdate sits after the
                ' inner Try, so the grid resumes even when a line throws.
                GridView2.BeginDataUpdate()
                Try
                    For Each aline As String In lines

                        If String.IsNullOrEmpty(aline) Then
                            Continue For
                        End If
                        Dim ainline As String() = aline.Split(vbTab)
                        ' Lines without a tab are not imported; their text is collected into the
                        ' error report instead.
                        If ainline.Count <= 1 Then
                            aerr = aerr + Mu("Fehler.Datei kann nicht bestimmt werden") + aline + vbNewLine
                        Else
                            aindex += 1
                            ' Progress shows the valid-line count minus one over the total line
                            ' count minus one, blank lines included; the third valid line of an
                            ' 11-line file shows "2/10" plus its source text. DoEvents lets the
                            ' label repaint during the loop.
                            LabelControl6.Text = (aindex - 1).ToString + "/" +
                                (lines.Count - 1).ToString + " " + ainline(0)
                            Application.DoEvents()

                            Dim adataimcontent As New DataLangContent
                            With adataimcontent
                                .SourcesContent = ainline(0).Trim
                                .CustomContent = ainline(1).Trim
                            End With
                            asellang.DataLangContent.Add(adataimcontent)
                        End If

                    Next
                Catch ex As Exception
                    ' An exception ends the loop; rows added before it stay in the collection and
                    ' its message joins the error report.
                    aerr = aerr + ex.Message
                End Try
                GridView2.EndDataUpdate()
                If String.IsNullOrEmpty(aerr) Then
                    MsgBox(Mu("Keinen Fehler bei import erkannt"), MsgBoxStyle.OkOnly, String.Empty)
                    Exit Sub

                End If

                If MsgBox(Mu("Wollen Sie Sich den fehler anschauen?"), MsgBoxStyle.YesNo, String.Empty) <> MsgBoxResult.Yes Then
                    Exit Sub
                End If
                ' The report is written to the desktop under a yyyyMMddHHmmss timestamp name and
                ' opened with the program associated with .txt files.
                Dim astrfile As String = Environment.GetFolderPath(Environment.SpecialFolder.Desktop) + "\" +
                                         Now.ToString("yyyyMMddHHmmss") + ".txt"
                File.WriteAllText(astrfile, aerr)
                Process.Start(astrfile)

            End If
        Catch ex As Exception
            Mlog.WriteLog("Fehler in Import", ex, TextLog.ShowLogType.Normal)
            MsgBox(Mu("Fehler bei import") + vbNewLine + ex.Message, MsgBoxStyle.OkOnly, String.Empty)
        End Try
    End Sub

    ''' <summary>
    ''' Gives the dropdown items the same "LangDe Lang UserDefine" text that becomes LangNameFall
    ''' when the language is added.
    ''' </summary>
    Private Sub ComboBoxEdit1_Properties_CustomItemDisplayText(sender As Object, e As DevExpress.XtraEditors.CustomItemDisplayTextEventArgs) _
        Handles ComboBoxEdit1.Properties.CustomItemDisplayText
        If IsNothing(e.Value) Then
            Exit Sub
        End If
        e.DisplayText = CType(e.Value, QT.Computer.LanguageGen.LangInfo).LangDe + " " + CType(e.Value, QT.Computer.LanguageGen.LangInfo).Lang + " UserDefine"

    End Sub

    Private Sub SimpleButton13_Click(sender As Object, e As EventArgs) Handles SimpleButton13.Click
        Try
            Dim asample As New SaveFileDialog()
            asample.Filter = (Mu("Excel Date") & "|*.txt")
            ' The default file name is the current time as yyyyMMddHHmmss.
            asample.FileName = Now.ToString("yyyyMMddHHmmss")
            If asample.ShowDialog = DialogResult.OK Then
                Dim aoptions As New TextExportOptions
                aoptions.Encoding = System.Text.Encoding.UTF8
                ' Writes the grid's current content as UTF-8 text, the same extension the import
                ' dialog accepts.
                GridView2.ExportToText(asample.FileName, aoptions)
            End If
        Catch ex As Exception
            Mlog.WriteLog("Fehler in export", ex, TextLog.ShowLogType.Normal)
            MsgBox(Mu("Fehler bei export ablauf"), MsgBoxStyle.OkOnly, String.Empty)
        End Try

    End Sub

    ''' <summary>
    ''' Gives the edit box the same text as the dropdown items, so the selected value reads the same
    ''' as the list entries.
    ''' </summary>
    Private Sub ComboBoxEdit1_CustomDisplayText(sender As Object, e As CustomDisplayTextEventArgs) Handles _
        ComboBoxEdit1.CustomDisplayText, ComboBoxEdit1.Properties.CustomDisplayText
        If IsNothing(e.Value) Then
            Exit Sub
        End If
        e.DisplayText = CType(e.Value, QT.Computer.LanguageGen.LangInfo).LangDe + " " + CType(e.Value, QT.Computer.LanguageGen.LangInfo).Lang + " UserDefine"
    End Sub

    Private Sub ListBoxControl3_SelectedIndexChanged(sender As Object, e As EventArgs) _
        Handles ListBoxControl3.SelectedIndexChanged
        If Not ListBoxControl3.SelectedItems.Count > 0 Then
            Exit Sub
        End If

        Try
            ' Columns are addressed by position 3 and 4, which depends on the column set generated
            ' from DataLangContent. If fewer than five columns exist, the exception is caught and
            ' logged, and the rest of the setup is skipped.
            GridControl2.DataSource = CType(ListBoxControl3.SelectedItem, DataLang).DataLangContent
            GridView2.Columns(3).Caption = Mu("Englisch Text")
            GridView2.Columns(4).Caption = Mu("Zeichen Übersetzt anzahl:")
            GridView2.OptionsView.ShowDetailButtons = False
            ' Only CustomContent (with a Count summary) and CustomContentLen (with a Max summary)
            ' stay visible; every other generated column is hidden.
            For Each acolumn As DevExpress.XtraGrid.Columns.GridColumn In GridView2.Columns
                If acolumn.FieldName = "CustomContent" Then
                    acolumn.SummaryItem.SummaryType = SummaryItemType.Count
                    acolumn.Visible = True

                ElseIf acolumn.FieldName = "CustomContentLen" Then
                    acolumn.SummaryItem.SummaryType = SummaryItemType.Max
                    acolumn.Visible = True
                Else
                    acolumn.Visible = False
                End If
            Next
        Catch ex As Exception
            Mlog.WriteLog("Fehler in langcontent reload", ex, TextLog.ShowLogType.Normal)
        End Try


    End Sub

    Private Sub SimpleButton15_Click(sender As Object, e As EventArgs) Handles SimpleButton15.Click
        ' Adds a new row to the grid's data source, which is the selected language's content
        ' collection.
        GridView2.AddNewRow()
    End Sub

    Private Sub SimpleButton16_Click(sender As Object, e As EventArgs) Handles SimpleButton16.Click
        If MsgBox(Mu("Wollen Sie die Daten löschen?"), MsgBoxStyle.YesNo, String.Empty) <> MsgBoxResult.Yes Then
            Exit Sub
        End If
        Try
            ' Unlike the per-language delete, this removes the content of every language. The
            ' selected language's collection and the language list are reloaded so the controls
            ' match the database.
            XpoDefault.Session.ExecuteNonQuery("Delete from DataLangContent")
            If ListBoxControl3.SelectedItem IsNot Nothing Then
                CType(ListBoxControl3.SelectedItem, DataLang).DataLangContent.Reload()
            End If
            VXpDataLang.Reload()
        Catch ex As Exception
            Mlog.WriteLog("Fehler in Löschen", ex, TextLog.ShowLogType.Normal)
        End Try
    End Sub
End Class
