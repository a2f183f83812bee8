' Shows a right-click menu on a tile of the main form's TileControl and opens one of two settings
' dialogs from it. WinLangBulidClassSet forwards the tile event together with
' MBaseFrom.TileControl1. The handler builds a new ContextMenuStrip with two items, each
' identified by its Tag. GrupMentMoveClick compares the clicked item's Tag with the same decoder
' results to choose WinFormBuildResxSet or WinFormBuildSaveLocationSet, and shows the chosen form
' modally with MBaseFrom as its owner. Errors in either step are written to Mlog rather than
' raised.
Imports MultiLangDll

Public Class WinLangBulidClassSetMouseRightMent
    Public Shared Sub WinLangBulidClassSet(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.TileItemEventArgs)
        TileBarItem1_RightItemClick(sender, e, MBaseFrom.TileControl1)
    End Sub

    Private Shared Sub TileBarItem1_RightItemClick(sender As Object, e As DevExpress.XtraEditors.TileItemEventArgs, ByRef VTileBar1 As DevExpress.XtraEditors.TileControl)
        Try
            ' No menu is shown when MConfig is not set or the tile is disabled.
            If IsNothing(MConfig) Then
                Exit Sub
            End If
            If e.Item.Enabled = False Then
                Exit Sub
            End If
            Dim VTileControlHitInfo As DevExpress.XtraEditors.TileControlHitInfo = VTileBar1.CalcHitInfo(VTileBar1.PointToClient(Control.MousePosition))
            Dim VMemoStrip As New ContextMenuStrip
            VMemoStrip.Tag = e.Item
            Dim TItem As ToolStripMenuItem = Nothing
            ' The caption passes through Mu, the tooltip keeps the raw decoded text, and the Tag
            ' carries the key matched in GrupMentMoveClick.
            TItem = New ToolStripMenuItem(StringDecoder.DecodedText115().Mu(), My.Resources.hideproduct_16x16)
            TItem.ToolTipText = StringDecoder.DecodedText115()
            TItem.Tag = StringDecoder.DecodeText185()
            VMemoStrip.Items.Add(TItem)
            AddHandler TItem.Click, AddressOf GrupMentMoveClick
            TItem = New ToolStripMenuItem(StringDecoder.DecodeSaveLocationText().Mu(), My.Resources.hideproduct_16x16)
            TItem.ToolTipText = StringDecoder.DecodeSaveLocationText()
            TItem.Tag = StringDecoder.DecodeSaveLocationTag()
            VMemoStrip.Items.Add(TItem)
            AddHandler TItem.Click, AddressOf GrupMentMoveClick
            ' The menu opens at the cursor, converted into the tile control's client coordinates.
            VMemoStrip.Show(VTileBar1, VTileBar1.PointToClient(Control.MousePosition))
        Catch ex As Exception
            Mlog.WriteLog(StringDecoder.DecodeRightClickLogText(), ex, Qt.Config.TextLog.ShowLogType.Normal)
        End Try
    End Sub

    Private Shared Sub GrupMentMoveClick(sender As Object, e As EventArgs)
        Try
            ' An item with no Tag or a blank Tag does nothing.
            If IsNothing(CType(sender, ToolStripMenuItem).Tag) OrElse String.IsNullOrWhiteSpace(CType(sender, ToolStripMenuItem).Tag.ToString) Then
                Exit Sub
            End If
            Dim VButton As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
            Select Case VButton.Tag.ToString
                Case StringDecoder.DecodeText185()
                    Dim WinFormBuild As New WinFormBuildResxSet
                    WinFormBuild.Owner = MBaseFrom
                    WinFormBuild.ShowDialog()
                Case StringDecoder.DecodeSaveLocationTag()
                    Dim WinFormBuild As New WinFormBuildSaveLocationSet
                    WinFormBuild.Owner = MBaseFrom
                    WinFormBuild.ShowDialog()
            End Select
        Catch ex As Exception
            Mlog.WriteLog(StringDecoder.DecodeMenuClickLogText(), ex, Qt.Config.TextLog.ShowLogType.Normal)
        End Try
    End Sub
End Class
