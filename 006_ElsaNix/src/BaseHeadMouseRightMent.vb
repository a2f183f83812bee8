' Lets the user switch which of two counts the count tile in the head tile bar displays, through a
' right-click menu. A right-click on a tile whose tag matches the decoded count tag builds a
' one-item context menu. That item's tag names the opposite of the current
' MConfig.Count_DefaultShowNoThCount setting. Clicking it flips and saves the setting, then walks
' every tile of MBaseFrom.TileBar1 to rebuild the count tile's tooltip and text. The menu disposes
' of itself once closed.
Imports MultiLangDll
Public Class BaseHeadMouseRightMent
    ''' <summary>
    ''' The item's tag decides the change: "AllLang" turns the flag off and "NoAllLang" turns it on,
    ''' each saved at once. Any other non-blank tag skips the save but still refreshes the tiles. A
    ''' missing or blank tag exits before anything changes.
    ''' </summary>
    Private Shared Sub GrupMentMoveClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If IsNothing(CType(sender, ToolStripMenuItem).Tag) OrElse String.IsNullOrWhiteSpace(CType(sender, ToolStripMenuItem).Tag.ToString) Then Exit Sub
            Dim VMoveitem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
            Select Case VMoveitem.Tag.ToString
                Case "AllLang"
                    MConfig.Count_DefaultShowNoThCount = False
                    MConfig.SaveConfig()
                Case "NoAllLang"
                    MConfig.Count_DefaultShowNoThCount = True
                    MConfig.SaveConfig()
            End Select
            ' Tiles are found by tag rather than by a held reference, so every count tile in any
            ' group is refreshed; tiles without a tag are skipped.
            For Each Group As DevExpress.XtraEditors.TileGroup In MBaseFrom.TileBar1.Groups
                For Each VItem As DevExpress.XtraEditors.TileItem In Group.Items
                    If IsNothing(VItem.Tag) Then
                        Continue For
                    End If
                    Select Case VItem.Tag
                        Case StringDecoder.DecodeCountTileTag()
                            ' A failure while refreshing one tile is swallowed here, so the loop
                            ' still moves on to the remaining tiles.
                            Try
                                Dim VCountNo As Long = 0
                                Dim VAllCount As Long = 0
                                ' With the cache enabled both counts are filled through GetCount's
                                ' ByRef arguments; otherwise the counts stored in the config are
                                ' used.
                                If MConfig.CachSet_EnabledResxCount Then
                                    ResxCountCach.GetCount(VCountNo, VAllCount)
                                Else
                                    VAllCount = MConfig.Count_NoAllCount
                                    VCountNo = MConfig.Count_ThCount
                                End If
                                Dim VToolTip As New DevExpress.Utils.SuperToolTip
                                VToolTip.Items.Add("".Mu + VAllCount.ToString + "".Mu + vbCrLf + "" + "".Mu + VCountNo.ToString + "".Mu)
                                VItem.SuperTip = VToolTip
                                ' With the flag on, the tile shows VAllCount; with it off, it
                                ' shows VCountNo. The tooltip always carries both.
                                If MConfig.Count_DefaultShowNoThCount Then
                                    VItem.Text = If("".Mu + BaseCommon.GetCountName(VAllCount).ToString(), String.Empty)
                                Else
                                    VItem.Text = If("".Mu + BaseCommon.GetCountName(VCountNo).ToString(), String.Empty)
                                End If
                            Catch ex As Exception

                            End Try
                        Case Else

                    End Select
                Next
            Next


        Catch ex As Exception
            Mlog.WriteLog(StringDecoder.DecodeMenuClickLogText(), ex, Qt.Config.TextLog.ShowLogType.Normal)
        End Try
    End Sub
    ''' <summary>
    ''' Nothing happens before MConfig exists, and only an enabled tile carrying the count tag gets
    ''' a menu. The menu's single item offers the opposite action: with the flag on, its tag is
    ''' "AllLang", which GrupMentMoveClick turns into off, and the reverse. The menu opens at the
    ''' mouse position translated into the tile bar's client coordinates.
    ''' </summary>
    Public Shared Sub TileBarItem1_RightItemClick(sender As Object, e As DevExpress.XtraEditors.TileItemEventArgs, ByRef VTileBar1 As DevExpress.XtraBars.Navigation.TileBar)
        Try
            If IsNothing(MConfig) Then Exit Sub
            If IsNothing(e.Item.Tag) Then Exit Sub
            Select Case e.Item.Tag.ToString
                Case StringDecoder.DecodeCountTileTag()
                    If e.Item.Enabled = False Then Exit Sub
                    Dim VHitInfo As DevExpress.XtraEditors.TileControlHitInfo = VTileBar1.CalcHitInfo(VTileBar1.PointToClient(System.Windows.Forms.Control.MousePosition)) '鼠标右键,弹出新菜单
                    Dim VStripMent As New ContextMenuStrip
                    VStripMent.Tag = e.Item
                    Dim vCt1 As ToolStripMenuItem = Nothing
                    If MConfig.Count_DefaultShowNoThCount Then
                        vCt1 = New ToolStripMenuItem("".Mu, My.Resources.hideproduct_16x16)
                        vCt1.Tag = "AllLang"
                        VStripMent.Items.Add(vCt1)
                        AddHandler vCt1.Click, AddressOf GrupMentMoveClick
                    Else
                        vCt1 = New ToolStripMenuItem("".Mu, My.Resources.hideproduct_16x16)
                        vCt1.Tag = "NoAllLang"
                        VStripMent.Items.Add(vCt1)
                        AddHandler vCt1.Click, AddressOf GrupMentMoveClick
                    End If
                    AddHandler VStripMent.Closed, AddressOf StripMentClosed
                    VStripMent.Show(VTileBar1, VTileBar1.PointToClient(System.Windows.Forms.Control.MousePosition))
                Case Else
            End Select
        Catch ex As Exception
            Mlog.WriteLog(StringDecoder.DecodeRightClickLogText(), ex, Qt.Config.TextLog.ShowLogType.Normal)
        End Try
    End Sub
    ''' <summary>
    ''' Disposal is posted with BeginInvoke, so it runs after the Closed event has returned rather
    ''' than from inside the strip's own event.
    ''' </summary>
    Private Shared Sub StripMentClosed(sender As Object, e As ToolStripDropDownClosedEventArgs)
        Dim VStrip As ContextMenuStrip = CType(sender, ContextMenuStrip)
        VStrip.BeginInvoke(New MethodInvoker(AddressOf VStrip.Dispose))
    End Sub
End Class
