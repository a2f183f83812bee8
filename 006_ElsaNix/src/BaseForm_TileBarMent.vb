' Handles the top tile bar. Mouse movement swaps the resource-count tile between its hovered and
' normal images. Clicks are dispatched by Tag to the project, account, about and exit actions, and
' the about drop-down's buttons hide it before acting. Hover state lives in VReImage, shared with
' SetTilGroupState.
Imports DevExpress.XtraEditors

Imports ElsaNix.Qt

Partial Public Class BaseForm

	Private Sub TileBar1_MouseMove(sender As Object, e As MouseEventArgs) Handles TileBar1.MouseMove
		Try
			If TileBar1.CalcHitInfo(e.Location).InItem Then
				Dim VvItem As TileItemViewInfo = TileBar1.CalcHitInfo(e.Location).ItemInfo
				If IsNothing(VvItem) = False Then
					Dim VTag As String = VvItem.Item.Tag

					' A pressed item returns at once, leaving every image as it is.
					If VvItem.IsPressed Then Exit Sub

					If VTag = "GetResxCount" Then
						If VvItem.Item.Enabled Then
							' IsLoad makes the swap happen once per visit. It is cleared only when
							' the pointer reaches another tile or leaves all tiles, and only then
							' can the hovered image be set again.
							If VReImage.IsLoad = False Then
								VReImage.IsLoad = True
								VReImage.Vi = VvItem.Item
								VReImage.VPress = True
								VvItem.Item.Image = BaseForm.ReImage.GetHoveredImage
							Else

							End If

						End If
						Exit Sub
					Else
						' Reaching any other tile restores the normal image on the last count
						' tile, provided it is enabled.
						VReImage.VPress = False
						VReImage.IsLoad = False
						If IsNothing(VReImage.Vi) = False Then
							If VReImage.Vi.Enabled Then
								VReImage.Vi.Image = BaseForm.ReImage.GetNormalImage
							End If
						End If
						Exit Sub
					End If
				End If
			End If
			' If the pointer is over an item that has no view info, neither the branch above nor
			' this one runs.
			If TileBar1.CalcHitInfo(e.Location).InItem = False Then
				VReImage.VPress = False
				VReImage.IsLoad = False
				If IsNothing(VReImage.Vi) = False Then
					If VReImage.Vi.Enabled Then
						VReImage.Vi.Image = BaseForm.ReImage.GetNormalImage
					End If
				End If
			End If
		Catch ex As Exception
			Mlog.WriteLog(StringDecoder.DecodeString201(),
											ex, Qt.Config.TextLog.ShowLogType.Normal)
		End Try

	End Sub

	''' <summary>
	''' 顶部菜单鼠标单击事件
	''' </summary>
	Private Sub TileBar1_ItemClick(sender As Object, e As TileItemEventArgs) Handles TileBar1.ItemClick
		If IsNothing(e.Item.Tag) Then Exit Sub
		Try
			Dim VTag As String = e.Item.Tag.ToString()
			Select Case VTag
				Case "ProjectCreate"
					NewConfigFile()
				Case "ProjectOpen"
					' The fuller open (plain filter, working connection strings, upgrade, SDK check), then the refresh a new project gets.
					If BaseCommon.OpenConfigFile() Then
						InitialContentMent()
						Initial()
						SetTilGroupState(True)
					End If
				Case StringDecoder.DecodeString048()
					' This tag toggles the tile's own Enabled state and shows the current skin's
					' progress animation.
					e.Item.Enabled = Not e.Item.Enabled
					e.Item.ImageOptions.Image = ReImage.ProgressGif
				Case "GetResxCount"
					ThCharCount.StartCount()
				Case "ProjectSet"
					Dim SetF As New BaseProjectSet
					SetF.ShowDialog(Me)
				Case "UpdateNewVersion"
				Case "CloseApp"
				Case StringDecoder.DecodeString160()

				Case "UseMent"
					If IsNothing(MUser) Then
						Dim UserLongin As New BaseUserLongin
						UserLongin.ShowDialog(Me)
					Else
						Dim UserInfo As New BaseUserInfo
						UserInfo.ShowDialog(Me)
					End If

				Case "About"
					' Anchors the drop-down under the bar's right edge. X is the bar's right edge
					' minus the drop-down width, and Y is the bar's bottom. For example, a bar at
					' (0,0) that is 800 wide and 60 high, with a drop-down 200 wide, gives
					' (600,60).
					TileBarDropDownContainer1.Location = New System.Drawing.Point((TileBar1.Location.X + TileBar1.Width) - Me.TileBarDropDownContainer1.Width, (TileBar1.Location.Y + TileBar1.Height))
					If TileBarDropDownContainer1.Visible = False Then
						Me.TileBarDropDownContainer1.Show()
					Else
						TileBarDropDownContainer1.Hide()
					End If
				Case StringDecoder._1685()
					Me.Close()
			End Select

		Catch ex As Exception
			Mlog.WriteLog(StringDecoder._1687(), ex, Qt.Config.TextLog.ShowLogType.Normal)
		End Try

	End Sub

	Private Sub TileBarDropDownContainer1_MouseClick(sender As Object, e As MouseEventArgs) Handles TileBarDropDownContainer1.MouseClick
		TileBarDropDownContainer1.Hide()
	End Sub

	Private Sub SimpleButton4_Click(sender As Object, e As EventArgs) Handles SimpleButton4.Click
		TileBarDropDownContainer1.Hide()
		Dim HelpAbout As New BaseHelpAbout
		HelpAbout.ShowDialog(Me)
	End Sub

	Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
		' Each drop-down button hides the drop-down first; a failing Process.Start is ignored.
		TileBarDropDownContainer1.Hide()
		Try
			Process.Start(StringDecoder._1688())
		Catch ex As Exception

		End Try
	End Sub

	Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
		TileBarDropDownContainer1.Hide()
		Try
			Process.Start(StringDecoder._1513())
		Catch ex As Exception

		End Try
	End Sub

End Class
