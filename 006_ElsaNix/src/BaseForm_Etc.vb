' Builds and drives the content tiles and the project lifecycle of the main window.
' InitialContentMent_WinForms recreates three groups of tiles through CreateTileGroup, CreateTile
' and CreateTileElemnt. Each tile carries a Tag key, and TileControl1_ItemClick matches that key
' to open a dialog or run an action. ReadConfigFile, OpenConfigFile and NewConfigFile load a
' project into the global MConfig, then rebuild the tiles, call Initial and enable them through
' SetTilGroupState. SetTilGroupState also turns the top-bar ProjectCreate tile into a
' resource-count tile, whose hover image VReImage tracks. InitialStyle recolours every tagged tile
' from the skin setting and has to run after any rebuild.
Imports System.IO
Imports System.Threading

Imports DevExpress.Utils.Svg
Imports DevExpress.XtraEditors

Imports MultiLangDll
Imports ElsaNix.Qt.Config.TextLog
Imports ElsaNix.Qt.Serialization2
Imports ElsaNix.Qt.Computer
Imports DevExpress.XtraTreeList
Imports System.Security

Partial Public Class BaseForm

	''' <summary>
	''' Shared with TileBar1_MouseMove, which swaps the count tile's image on hover;
	''' SetTilGroupState points its Vi at that tile.
	''' </summary>
	Public VReImage As ReImage = New ReImage
	''' <summary>
	''' The user tile's SVG as captured by InitialDefaultImage(False); it stays Nothing until that
	''' call.
	''' </summary>
	Private VDefaultUserImage As DevExpress.Utils.Svg.SvgImage = Nothing
	''' <summary>
	''' 设置默认图片,用于初始化和标记恢复正常状态
	''' </summary>
	Public Sub InitialDefaultImage(IsInit As Boolean)
		' True restores the captured SVG and drops any bitmap; False captures the current SVG.
		' Calling True before any False call sets the SVG to Nothing. Exit For leaves only the
		' current group's loop, so later groups are still scanned.
		If IsInit Then
			For Each VGroup As DevExpress.XtraEditors.TileGroup In TileBar1.Groups
				For Each Item As DevExpress.XtraEditors.TileItem In VGroup.Items
					If IsNothing(Item.Tag) Then Continue For

					If Item.Tag.ToString.ToLower = "UseMent".ToLower Then
						Item.ImageOptions.Image = Nothing
						Item.ImageOptions.SvgImage = VDefaultUserImage

						Exit For
					End If
				Next
			Next

		Else
			For Each VGroup As DevExpress.XtraEditors.TileGroup In TileBar1.Groups
				For Each Item As DevExpress.XtraEditors.TileItem In VGroup.Items
					If IsNothing(Item.Tag) Then Continue For
					If Item.Tag.ToString.ToLower = "UseMent".ToLower Then
						VDefaultUserImage = Item.ImageOptions.SvgImage

						Exit For
					End If
				Next
			Next
		End If


	End Sub

	Private Vi As DevExpress.XtraEditors.TileItem = Nothing
	''' <summary>
	''' 更新内容布局
	''' </summary>
	Public Sub InitialContentMent_WinForms()
		' Clearing first means each call replaces every group instead of appending. InitialStyle
		' must therefore run again afterwards.
		TileControl1.Groups.Clear()
		Dim VV1 As DevExpress.XtraEditors.TileGroup = Nothing
		Dim Vi1 As DevExpress.XtraEditors.TileItem = Nothing
		Dim Vl1 As List(Of DevExpress.XtraEditors.TileItemElement) = Nothing

		'--------------------------------------------------------------------
		VV1 = CreateTileGroup(StringDecoder._1629().Mu)
		Vl1 = New List(Of TileItemElement)
		Vl1.Add(CreateTileElemnt(StringDecoder._1630().Mu, TileItemContentAlignment.TopLeft))
		Vl1.Add(CreateTileElemnt(String.Empty, TileItemContentAlignment.BottomRight, My.Resources.Tool001, TileItemImageScaleMode.NoScale, TileItemContentAlignment.MiddleCenter))
		Dim CountMent As String = String.Empty
		If IsNothing(MConfig) = False Then
			CountMent = StringDecoder.DecodeText169() & MConfig.ThlangCount.ToString & StringDecoder._1632()
		End If
		Vi1 = CreateTile(StringDecoder._1629().Mu, TileItemSize.Medium, Vl1, StringDecoder._1633())
		VV1.Items.Add(Vi1)

		Vl1 = New List(Of TileItemElement)
		Vl1.Add(CreateTileElemnt(StringDecoder._1634().Mu, TileItemContentAlignment.TopLeft))
		Vl1.Add(CreateTileElemnt(String.Empty, TileItemContentAlignment.BottomRight, My.Resources.Tool001, TileItemImageScaleMode.NoScale, TileItemContentAlignment.MiddleCenter))
		Vi1 = CreateTile(StringDecoder._1634().Mu, TileItemSize.Medium, Vl1, StringDecoder._1635())
		VV1.Items.Add(Vi1)

		Vl1 = New List(Of TileItemElement)
		Vl1.Add(CreateTileElemnt(StringDecoder._1636().Mu, TileItemContentAlignment.TopLeft))
		Vl1.Add(CreateTileElemnt(String.Empty, TileItemContentAlignment.BottomRight, My.Resources.Tool002, TileItemImageScaleMode.NoScale, TileItemContentAlignment.MiddleCenter))
		Vi1 = CreateTile(StringDecoder._1636().Mu, TileItemSize.Wide, Vl1, StringDecoder._1637())
		VV1.Items.Add(Vi1)

		Vl1 = New List(Of TileItemElement)
		Vl1.Add(CreateTileElemnt(StringDecoder._1638().Mu, TileItemContentAlignment.TopLeft))
		Vl1.Add(CreateTileElemnt(String.Empty, TileItemContentAlignment.BottomRight, My.Resources.Tool002, TileItemImageScaleMode.NoScale, TileItemContentAlignment.MiddleCenter))
		Vi1 = CreateTile(StringDecoder._1638().Mu, TileItemSize.Medium, Vl1, StringDecoder._1639())
		VV1.Items.Add(Vi1)

		Vl1 = New List(Of TileItemElement)
		Vl1.Add(CreateTileElemnt(StringDecoder.DecodeString101().Mu, TileItemContentAlignment.TopLeft))
		Vl1.Add(CreateTileElemnt(String.Empty, TileItemContentAlignment.BottomRight, My.Resources.Tool003, TileItemImageScaleMode.NoScale, TileItemContentAlignment.MiddleCenter))
		Vi1 = CreateTile(StringDecoder.DecodeString101().Mu, TileItemSize.Medium, Vl1, StringDecoder._1641())
		VV1.Items.Add(Vi1)

		TileControl1.Groups.Add(VV1)

		'------------------------------------------------------------------------
		VV1 = CreateTileGroup(StringDecoder._1642().Mu)
		Vl1 = New List(Of TileItemElement)
		Vl1.Add(CreateTileElemnt(StringDecoder._1643().Mu, TileItemContentAlignment.TopLeft))
		Vl1.Add(CreateTileElemnt(String.Empty, TileItemContentAlignment.BottomRight, My.Resources.Tool004, TileItemImageScaleMode.NoScale, TileItemContentAlignment.MiddleCenter))
		Vi1 = CreateTile(StringDecoder._1643().Mu, TileItemSize.Medium, Vl1, StringDecoder._1644())
		VV1.Items.Add(Vi1)

		Vl1 = New List(Of TileItemElement)
		Vl1.Add(CreateTileElemnt(StringDecoder._1645().Mu, TileItemContentAlignment.TopLeft))
		Vl1.Add(CreateTileElemnt(String.Empty, TileItemContentAlignment.BottomRight, My.Resources.Tool005, TileItemImageScaleMode.NoScale, TileItemContentAlignment.MiddleCenter))
		Vi1 = CreateTile(StringDecoder._1645().Mu, TileItemSize.Medium, Vl1, StringDecoder.DecodeText78())
		VV1.Items.Add(Vi1)


		Vl1 = New List(Of TileItemElement)
		Vl1.Add(CreateTileElemnt(StringDecoder._1647().Mu, TileItemContentAlignment.TopLeft))
		Vl1.Add(CreateTileElemnt(String.Empty, TileItemContentAlignment.BottomRight, My.Resources.Tool006, TileItemImageScaleMode.NoScale, TileItemContentAlignment.MiddleCenter))
		Vi1 = CreateTile(StringDecoder._1647().Mu, TileItemSize.Wide, Vl1, StringDecoder.DecodedText026())
		VV1.Items.Add(Vi1)

		Vl1 = New List(Of TileItemElement)
		Vl1.Add(CreateTileElemnt(StringDecoder.DecodeText122().Mu, TileItemContentAlignment.TopLeft))
		Vl1.Add(CreateTileElemnt(String.Empty, TileItemContentAlignment.BottomRight, My.Resources.Tool007, TileItemImageScaleMode.NoScale, TileItemContentAlignment.MiddleCenter))
		Vi1 = CreateTile(StringDecoder.DecodeText122().Mu, TileItemSize.Medium, Vl1, StringDecoder._1650())
		VV1.Items.Add(Vi1)

		' Only this tile gets a right-click handler; the other content tiles respond only to
		' ItemClick.
		AddHandler Vi1.RightItemClick, AddressOf WinLangBulidClassSetMouseRightMent.WinLangBulidClassSet

		Vl1 = New List(Of TileItemElement)
		Vl1.Add(CreateTileElemnt(StringDecoder._1651().Mu, TileItemContentAlignment.TopLeft))
		Vl1.Add(CreateTileElemnt(String.Empty, TileItemContentAlignment.BottomRight, My.Resources.Tool008, TileItemImageScaleMode.NoScale, TileItemContentAlignment.MiddleCenter))
		Vi1 = CreateTile(StringDecoder._1651().Mu, TileItemSize.Medium, Vl1, StringDecoder._1652())
		VV1.Items.Add(Vi1)
		TileControl1.Groups.Add(VV1)

		'------------------------------------------------------------------------
		VV1 = CreateTileGroup(StringDecoder._1653().Mu)
		Vl1 = New List(Of TileItemElement)
		Vl1.Add(CreateTileElemnt(StringDecoder._1654().Mu, TileItemContentAlignment.TopLeft))
		Vl1.Add(CreateTileElemnt(String.Empty, TileItemContentAlignment.BottomRight, My.Resources.Tool007_01, TileItemImageScaleMode.NoScale, TileItemContentAlignment.MiddleCenter))
		Vi1 = CreateTile(StringDecoder._1654().Mu, TileItemSize.Medium, Vl1, StringDecoder._1655())
		' Enabled is set explicitly only on this tile and the next. A later
		' SetTilGroupState(False) still disables them with the rest.
		Vi1.Enabled = True
		VV1.Items.Add(Vi1)
		Vl1 = New List(Of TileItemElement)
		Vl1.Add(CreateTileElemnt(StringDecoder._1656().Mu, TileItemContentAlignment.TopLeft))
		Vl1.Add(CreateTileElemnt(String.Empty, TileItemContentAlignment.BottomRight, My.Resources.Tool002_01, TileItemImageScaleMode.NoScale, TileItemContentAlignment.MiddleCenter))
		Vi1 = CreateTile(StringDecoder._1656().Mu, TileItemSize.Medium, Vl1, StringDecoder._1657())
		Vi1.Enabled = True
		VV1.Items.Add(Vi1)

		Vl1 = New List(Of TileItemElement)
		Vl1.Add(CreateTileElemnt(StringDecoder._1658().Mu, TileItemContentAlignment.TopLeft))
		Vl1.Add(CreateTileElemnt(String.Empty, TileItemContentAlignment.BottomRight, My.Resources.Tool0011, TileItemImageScaleMode.NoScale, TileItemContentAlignment.MiddleCenter))
		Vi1 = CreateTile(StringDecoder._1658().Mu, TileItemSize.Wide, Vl1, StringDecoder._1659())
		VV1.Items.Add(Vi1)

		Vl1 = New List(Of TileItemElement)
		Vl1.Add(CreateTileElemnt(StringDecoder._1660().Mu, TileItemContentAlignment.TopLeft))
		Vl1.Add(CreateTileElemnt(String.Empty, TileItemContentAlignment.BottomRight, My.Resources.Tool009, TileItemImageScaleMode.NoScale, TileItemContentAlignment.MiddleCenter))
		Vi1 = CreateTile(StringDecoder._1660().Mu, TileItemSize.Medium, Vl1, StringDecoder._1661())
		VV1.Items.Add(Vi1)

		Vl1 = New List(Of TileItemElement)
		Vl1.Add(CreateTileElemnt(StringDecoder.DecodedText024().Mu, TileItemContentAlignment.TopLeft))
		Vl1.Add(CreateTileElemnt(String.Empty, TileItemContentAlignment.BottomRight, My.Resources.Tool009, TileItemImageScaleMode.NoScale, TileItemContentAlignment.MiddleCenter))
		Vi1 = CreateTile(StringDecoder.DecodedText024().Mu, TileItemSize.Medium, Vl1, StringDecoder._1663())
		VV1.Items.Add(Vi1)
		TileControl1.Groups.Add(VV1)

	End Sub

	''' <summary>
	''' 生成Tile组
	''' </summary>
	''' <param name="GroupNmae"></param>
	''' <returns></returns>
	Public Function CreateTileGroup(GroupNmae As String) As TileGroup
		Dim ss As TileGroup = New TileGroup
		ss.Text = GroupNmae

		Return ss
	End Function

	''' <summary>
	''' 生成Tile
	''' </summary>
	''' <param name="vTElment"></param>
	''' <returns></returns>
	Public Function CreateTile(Tooltip As String, VItemSize As TileItemSize, ByRef vTElment As List(Of TileItemElement), vTag As String) As TileItem
		' The list is passed ByRef but only read. Its elements are added in list order, so the
		' caller's first element becomes Elements(0). The tooltip repeats the title text the
		' caller passes.
		Dim vT As TileItem = New TileItem
		vT.ItemSize = VItemSize
		vT.Tag = vTag
		Dim V1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
		V1.Items.Add(Tooltip)
		vT.SuperTip = V1
		Dim Veeme As TileItemElement = New TileItemElement
		For Each VElement As TileItemElement In vTElment

			vT.Elements.Add(VElement)
		Next
		Return vT
	End Function
	''' <summary>
	''' 生成Tile元素
	''' </summary>
	''' <param name="Title"></param>
	''' <param name="TitleAlignment"></param>
	''' <param name="vImage"></param>
	''' <param name="vImageScaleMode"></param>
	''' <param name="ImageAlignment"></param>
	''' <param name="vImageToTextAlignment"></param>
	''' <returns></returns>
	Public Function CreateTileElemnt(Title As String, TitleAlignment As TileItemContentAlignment, Optional vImage As Drawing.Image = Nothing,
									 Optional vImageScaleMode As TileItemImageScaleMode = Nothing, Optional ImageAlignment As TileItemContentAlignment = Nothing,
									 Optional vImageToTextAlignment As TileItemContentAlignment = Nothing) As TileItemElement
		' Omitted enum arguments arrive as the enum's zero value, and IsNothing on a value type is
		' always False. So the three enum properties are set on every call, and only the image is
		' truly optional.
		Dim Veeme As TileItemElement = New TileItemElement

		Veeme.Text = Title
		Veeme.TextAlignment = TitleAlignment
		If IsNothing(vImage) = False Then
			Veeme.Image = vImage
		End If
		If IsNothing(vImageScaleMode) = False Then
			Veeme.ImageScaleMode = vImageScaleMode
		End If
		If IsNothing(ImageAlignment) = False Then
			Veeme.ImageAlignment = ImageAlignment
		End If
		If IsNothing(vImageToTextAlignment) = False Then
			Veeme.ImageToTextAlignment = vImageToTextAlignment
		End If

		Return Veeme
	End Function

	Private Sub TileControl1_ItemClick(sender As Object, e As TileItemEventArgs) Handles TileControl1.ItemClick
		' While auto-login runs, no content tile acts, so no action can start before MUser is
		' settled.
		If VIsAutoLongCurrent Then
			MessageBoxHelper.Show_(StringDecoder._1666().Mu, MsgBoxStyle.OkOnly, String.Empty, Nothing)
			Exit Sub
		End If

		' Without a user, any tile opens the login dialog and stops there; the user has to click
		' the tile again after logging in.
		If IsNothing(MUser) Then
			Dim UserLongin As New BaseUserLongin
			UserLongin.ShowDialog(Me)
			UserLongin.Dispose()
		Else
			' With a user but no project, nothing happens. Tiles without a Tag are ignored.
			If IsNothing(MConfig) Then Exit Sub
			If IsNothing(e.Item.Tag) Then Exit Sub
			Dim VTag As String = e.Item.Tag.ToString()
			Select Case VTag
				Case StringDecoder._1633()
					' Most actions first require the project file to exist, and some also need
					' VerificationCer to pass. Each dialog is disposed after ShowDialog returns,
					' because WinForms does not dispose a modal form when it closes.
					If BaseCommon.IfProjectFileIsExist(Me) = False Then Exit Sub
					If BaseProjectSet.VerificationCer(Me) = False Then Exit Sub
					Dim ThLang As New WinFormContentThSpeed
					ThLang.ShowDialog(Me)
					ThLang.Dispose()
				Case StringDecoder._1635()
					If BaseCommon.IfProjectFileIsExist(Me) = False Then Exit Sub
					WinForm_SynResuces()
				Case StringDecoder._1637()
					If BaseCommon.IfProjectFileIsExist(Me) = False Then Exit Sub
					Dim UseLang As New UseLangType
					UseLang.ShowDialog(Me)
					UseLang.Dispose()
				Case StringDecoder._1639()
					If BaseCommon.IfProjectFileIsExist(Me) = False Then Exit Sub
					Dim AddResx As New WinFormAssResx(WinFormAssResx.AssModeEnum.ResxAss, True)
					AddResx.ShowDialog(Me)
					AddResx.Dispose()
				Case StringDecoder._1641()
					Dim SynSet As New WinFormResxSynModeSet
					SynSet.ShowDialog(Me)
					SynSet.Dispose()
				Case StringDecoder._1644()
					If BaseCommon.IfProjectFileIsExist(Me) = False Then Exit Sub
					WinForm_ContentTr(BaseFun.LangThMode.All)
				Case StringDecoder.DecodeText78()
					If BaseCommon.IfProjectFileIsExist(Me) = False Then Exit Sub
					WinForm_ContentTr(BaseFun.LangThMode.NewAdd)
				Case StringDecoder.DecodedText026()
					' The editor opens only if the folder exists and holds at least one
					' subdirectory, searched recursively, that matches the pattern. Otherwise a
					' message is shown instead.
					If IO.Directory.Exists(MConfig.GetLangDirPath & StringDecoder._384()) AndAlso IO.Directory.GetDirectories(MConfig.GetLangDirPath & StringDecoder._384(), StringDecoder._421(), System.IO.SearchOption.AllDirectories).Count > 0 Then
						Dim WinEdit As New WinFormEditRes
						WinEdit.ShowDialog(Me)
						WinEdit.Dispose()
					Else
						MessageBoxHelper.Show_(StringDecoder._1668().Mu, MsgBoxStyle.OkOnly, String.Empty, Me)
					End If
				Case StringDecoder._1650()
					If BaseCommon.IfProjectFileIsExist(Me) = False Then Exit Sub
					If BaseProjectSet.VerificationCer(Me) = False Then Exit Sub
					If IO.Directory.Exists(MConfig.GetLangDirPath & StringDecoder._384()) Then
						Dim ResxBuild As New WinFormResxBuild()
						ResxBuild.ShowDialog(Me)
						ResxBuild.Dispose()
					Else
						MessageBoxHelper.Show_(StringDecoder._1669().Mu, MsgBoxStyle.OkOnly, String.Empty, Me)
					End If

				Case StringDecoder._1652() '生成位置
					' The default output folder lies under GetLangDirPath. When BuildPath_IsCustom
					' is set, BuildPath_SavePath is opened instead, and a missing folder in either
					' case gives the same message.
					Dim ABCDR As String = MConfig.GetLangDirPath & StringDecoder.DecodedText067()
					If MConfig.BuildPath_IsCustom Then
						If IO.Directory.Exists(MConfig.BuildPath_SavePath) Then
							Process.Start(MConfig.BuildPath_SavePath)
						Else
							MessageBoxHelper.Show_(StringDecoder._1670().Mu, MsgBoxStyle.OkOnly, String.Empty, Me)
						End If
					Else
						If IO.Directory.Exists(ABCDR) Then
							System.Diagnostics.Process.Start(ABCDR)
						Else
							MessageBoxHelper.Show_(StringDecoder._1670().Mu, MsgBoxStyle.OkOnly, String.Empty, Me)
						End If
					End If

				Case StringDecoder.DecodeText101() '重置
					' Answering No leaves everything untouched. Yes deletes four folders under
					' GetLangDirPath, recursively and in this order. If one deletion throws, the
					' folders before it stay deleted, the rest remain, and the error text is
					' shown.
					Dim VR As DialogResult = MessageBoxHelper.Show_(StringDecoder._1671().Mu, MsgBoxStyle.YesNo, String.Empty, Me)
					If VR = DialogResult.No Then
						Exit Sub
					End If
					Try

						If IO.Directory.Exists(MConfig.GetLangDirPath & StringDecoder._1672()) Then
							IO.Directory.Delete(MConfig.GetLangDirPath & StringDecoder._1672(), True)
						End If
						If IO.Directory.Exists(MConfig.GetLangDirPath & StringDecoder.DecodedText067()) Then
							IO.Directory.Delete(MConfig.GetLangDirPath & StringDecoder.DecodedText067(), True)
						End If
						If IO.Directory.Exists(MConfig.GetLangDirPath & StringDecoder._718()) Then
							IO.Directory.Delete(MConfig.GetLangDirPath & StringDecoder._718(), True)
						End If
						If IO.Directory.Exists(MConfig.GetLangDirPath & StringDecoder._384()) Then
							IO.Directory.Delete(MConfig.GetLangDirPath & StringDecoder._384(), True)
						End If
						MessageBoxHelper.Show_(StringDecoder._1673().Mu, MsgBoxStyle.OkOnly, String.Empty, Me)
					Catch ex As Exception
						Mlog.WriteLog(StringDecoder._1674(), ex, QT.Config.TextLog.ShowLogType.Normal)
						MessageBoxHelper.Show_(StringDecoder._1675().Mu &
									  "提示:" & ex.Message, MsgBoxStyle.OkOnly, String.Empty, Me)
					End Try

				Case StringDecoder._1657()
					If BaseCommon.IfProjectFileIsExist(Me) = False Then Exit Sub

					Dim History As New WinFormFileBak
					History.ShowDialog(Me)
					History.Dispose()
				Case StringDecoder._1659()
					Dim ThHis As New WinFormHisThHis
					ThHis.ShowDialog(Me)
					ThHis.Dispose()
				Case StringDecoder._1655()
					If BaseCommon.IfProjectFileIsExist(Me) = False Then Exit Sub
					Dim ThCodeNotice As New WinFormFileCodeScan
					ThCodeNotice.ShowDialog(Me)
					ThCodeNotice.Dispose()
				Case StringDecoder._1661()
					Dim ProjectSysSet As New WinFormProjectSysSet
					ProjectSysSet.ShowDialog(Me)
					ProjectSysSet.Dispose()
				Case StringDecoder._1663()
					Dim WinSysSet As New WinFormSystemSet
					WinSysSet.ShowDialog(Me)
					WinSysSet.Dispose()
			End Select
		End If
	End Sub

	Private Sub WinForm_SynResuces()
		' Shows a message instead of the dialog when the project file named in MConfig is no
		' longer on disk.
		If IO.File.Exists(MConfig.GetProjectConfigFilePath) = False Then
			MessageBoxHelper.Show_(StringDecoder._1676().Mu, MsgBoxStyle.OkOnly, String.Empty, Me)
		Else
			Dim SynRex As New WinFormSynResuces
			SynRex.ShowDialog(Me)
			SynRex.Dispose()
		End If

	End Sub


	''' <summary>
	''' 读取配置文件函数
	''' </summary>
	''' <param name="FilePath"></param>
	Private Sub ReadConfigFile(FilePath As String)
		Try
			' The path is set before deserializing so that Initial, called below, builds the title
			' from it. It is cleared again if any step throws.
			MConfigFilePath = FilePath
			MConfig = Serialization.DataDeSerialization(File.ReadAllText(FilePath), GetType(BaseConfig))

			' Initial below sets Text again from MConfigFilePath with its own separator.
			Me.Text = MTitle & " -- " &
					  StringDecoder._1619().Mu & ":" &
					  System.IO.Path.GetFileNameWithoutExtension(MConfig.GetProjectConfigFilePath)


			' Both the default XPO session and XpoDefault point at the database file in the
			' project's language folder. OpenConfigFile disconnects the old session before calling
			' here.
			Dim DbPath As String = MConfig.GetLangDirPath & "LangFram.FrameworkApp"
			DevExpress.Xpo.Session.DefaultSession.ConnectionString = String.Format(StringDecoder.DecodeText102(), DbPath)
			DevExpress.Xpo.XpoDefault.ConnectionString = String.Format(StringDecoder.DecodeText102(), DbPath)

			MBuildServer.ProjectInfo = Nothing
			Mlog.VSaveLogType = MConfig.LogSaveType

			' When ConfigVersion is missing or differs from MVersion, the table sync, the version
			' step and the save run in that order.
			If IsNothing(MConfig.ConfigVersion) OrElse MConfig.ConfigVersion <> MVersion Then
				MConfig.VersionSynTableFramWork()
				MConfig.ConfigFileVersionNoSynIni()
				MConfig.SaveConfig()
			End If
			' Rebuild the tiles, refresh the title, login and SDK check, then enable.
			' NewConfigFile and the top-bar open run the same three calls.
			InitialContentMent()
			Initial()

			SetTilGroupState(True)
		Catch ex As Exception
			' Only the path is reset here; the error is logged and its message shown.
			MConfigFilePath = String.Empty
			Mlog.WriteLog(StringDecoder._1681(), ex, QT.Config.TextLog.ShowLogType.Normal)
			MessageBoxHelper.Show_(StringDecoder._1682().Mu & "提示:" & ex.Message, MsgBoxStyle.OkOnly, String.Empty, Me)
		End Try
	End Sub


	''' <summary>
	''' 打开配置文件
	''' </summary>
	Private Sub OpenConfigFile()
		Dim ofd As OpenFileDialog = New OpenFileDialog
		ofd.DefaultExt = StringDecoder._1621()
		ofd.Filter = StringDecoder._1677().Mu & StringDecoder._1678()
		' The last-used folder is stored in MXmlConfig and used as the starting folder only while
		' it still exists.
		If Directory.Exists(MXmlConfig.Read(StringDecoder._1679(), String.Empty)) Then
			ofd.InitialDirectory = MXmlConfig.Read(StringDecoder._1679(), String.Empty)
		End If

		If ofd.ShowDialog() = DialogResult.OK Then
			MXmlConfig.Write(StringDecoder._1679(), System.IO.Path.GetDirectoryName(ofd.FileName))
			' ProjectInfo is cleared and the XPO session disconnected before ReadConfigFile
			' switches the connection strings. The SDK flag is set only afterwards, so the Initial
			' call inside ReadConfigFile sees the old flag, and the explicit call below does the
			' check.
			MBuildServer.ProjectInfo = Nothing
			DevExpress.Xpo.Session.DefaultSession.Disconnect()
			ReadConfigFile(ofd.FileName)
			MCreateOpenProjectSdkDownLoad = True
			CreateOrOpenProjectSdkDownload()
		End If
	End Sub

	''' <summary>
	''' 创建工程
	''' </summary>
	Private Sub NewConfigFile()
		' StartNewProject has to return Yes, not OK, for the UI to refresh.
		If My.Forms.StartNewProject.ShowDialog(Me) = DialogResult.Yes Then
			InitialContentMent()
			Initial()
			SetTilGroupState(True)
			' As in OpenConfigFile, Initial above ran the SDK check with the old flag. Setting the
			' flag here and calling again runs the check for the new project.
			MCreateOpenProjectSdkDownLoad = True

			CreateOrOpenProjectSdkDownload()
		End If
	End Sub


	''' <summary>
	''' 显示主题菜单
	''' </summary>
	Private Sub TileBarItem1_RightItemClick(sender As Object, e As TileItemEventArgs) Handles TileBarItem1.RightItemClick, TileBarItem2.RightItemClick, TileBarItem4.RightItemClick,
	TileBarItem8.RightItemClick, TileBarItem5.RightItemClick
		' Five top-bar tiles share this handler, which passes the tile bar on to
		' BaseHeadMouseRightMent.
		BaseHeadMouseRightMent.TileBarItem1_RightItemClick(sender, e, TileBar1)
	End Sub

	''' <summary>
	''' 设置控件状态
	''' </summary>
	Public Sub SetTilGroupState(IsEnabled As Boolean)
		' Enabling touches every content tile but only ProjectSet on the top bar, plus the
		' ProjectCreate conversion below. Disabling touches the content tiles and ProjectSet only,
		' and other top-bar tiles keep their state.
		If IsEnabled Then
			For Each VGroup As DevExpress.XtraEditors.TileGroup In TileControl1.Groups
				For Each Item As DevExpress.XtraEditors.ITileItem In VGroup.Items
					Item.Enabled = True
				Next
			Next

			For Each VGroup As DevExpress.XtraEditors.TileGroup In TileBar1.Groups
				For Each Item As DevExpress.XtraEditors.TileItem In VGroup.Items
					If IsNothing(Item.Tag) Then Continue For

					' Exit For leaves only the current group, so every group is still searched for
					' ProjectSet.
					If Item.Tag.ToString.ToLower = "ProjectSet".ToLower Then
						Item.Enabled = True
						Exit For
					End If
				Next
			Next

			For Each VGroup As DevExpress.XtraEditors.TileGroup In TileBar1.Groups
				For Each Item As DevExpress.XtraEditors.TileItem In VGroup.Items
					If IsNothing(Item.Tag) Then Continue For
					Select Case Item.Tag
						Case "ProjectOpen"

						Case "ProjectCreate"
							' Converts the tile in place. Once its Tag becomes GetResxCount, later
							' calls find no ProjectCreate, so the conversion runs only once. After
							' it, clicking the tile runs ThCharCount.StartCount and hovering swaps
							' its image.
							Try
								Dim RexAllCount As Int64 = 0
								Dim RexNoThCount As Int64 = 0
								' The counts come from ResxCountCach when the cache setting is on,
								' and otherwise from the two counters stored in MConfig.
								If MConfig.CachSet_EnabledResxCount Then
									ResxCountCach.GetCount(RexAllCount, RexNoThCount)

								Else
									RexNoThCount = MConfig.Count_NoAllCount
									RexAllCount = MConfig.Count_ThCount
								End If

								Item.Tag = "GetResxCount"

								Dim ToolTip As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
								ToolTip.Items.Add("无线程翻译自由人数".Mu & RexNoThCount.ToString() & "人".Mu & "提示:" &
												  "总数".Mu & RexAllCount.ToString() & "人".Mu)
								Item.SuperTip = ToolTip

								' Count_DefaultShowNoThCount picks which count the tile shows,
								' formatted by GetCountName. For example, with the setting on and
								' RexNoThCount 1500, the text is the localized prefix followed by
								' GetCountName(1500).
								If MConfig.Count_DefaultShowNoThCount Then
									Item.Text = If("无线程自由人数".Mu & BaseCommon.GetCountName(RexNoThCount).ToString, String.Empty)
								Else
									Item.Text = If("总".Mu & BaseCommon.GetCountName(RexAllCount).ToString, String.Empty)
								End If
								Item.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.False

								Item.ItemSize = TileItemSize.Wide
								Item.ImageScaleMode = TileItemImageScaleMode.ZoomInside
								' A bitmap replaces the SVG so TileBar1_MouseMove can swap between
								' the skin's normal and hovered bitmaps.
								Item.ImageOptions.Image = BaseForm.ReImage.GetNormalImage
								Item.ImageOptions.SvgImage = Nothing

								Item.TextAlignment = TileItemContentAlignment.BottomCenter

								' Pointing VReImage at this tile lets the hover code restore its
								' normal image when the pointer leaves.
								VReImage.Vi = Item
							Catch ex As Exception

							End Try

						' The remaining tags are listed but change nothing here.
						Case "ProjectSet"
						Case StringDecoder.DecodedText179()
						Case "UpdateNewVersion"
						Case "CloseApp"
						Case StringDecoder.DecodeString160()
						Case "UseMent"
						Case "About"
						Case StringDecoder._1685()
					End Select
				Next
			Next
		Else
			For Each VGroup As DevExpress.XtraEditors.TileGroup In TileControl1.Groups
				For Each Item As DevExpress.XtraEditors.ITileItem In VGroup.Items
					Item.Enabled = False
				Next
			Next

			For Each VGroup As DevExpress.XtraEditors.TileGroup In TileBar1.Groups
				For Each Item As DevExpress.XtraEditors.TileItem In VGroup.Items
					If IsNothing(Item.Tag) Then Continue For

					If Item.Tag.ToString.ToLower = "ProjectSet".ToLower Then

						Item.Enabled = False
						Exit For
					End If
				Next
			Next
		End If
	End Sub
	''' <summary>
	''' 初始化界面
	''' </summary>
	Private Sub Initial()
		Try
			' With an existing project file the title gets the project name; otherwise it is just
			' MTitle.
			If IO.File.Exists(MConfigFilePath) Then
				Me.Text = MTitle & StringDecoder._1618() & StringDecoder._1619().Mu() & ":" &
						  System.IO.Path.GetFileNameWithoutExtension(MConfigFilePath)
			Else
				Me.Text = MTitle
			End If

			' The association is registered on every call. It uses the same extension the open
			' dialog uses as its default.
			ElsaNix.Qt.Computer.FileAssociation.RegisterFileAssociation(StringDecoder._1620(), New String() {StringDecoder._1621()},
																	   System.Windows.Forms.Application.StartupPath & StringDecoder._1622(),
																	   System.Windows.Forms.Application.ExecutablePath)
			' UsrAutoLong is Async Sub, so Initial returns without waiting for the login. Its
			' errors are handled inside it, not by this Catch.
			If IsNothing(MUser) Then
				UsrAutoLong()
			End If

			' MBaseFrom is this same form, set in the constructor.
			MBaseFrom.CreateOrOpenProjectSdkDownload()
		Catch ex As Exception
			Mlog.WriteLog(StringDecoder._1623(), ex, QT.Config.TextLog.ShowLogType.Normal)
		End Try
	End Sub

	''' <summary>
	''' 更新内容
	''' </summary>
	''' <param name="IsAllTr"></param>
	Private Sub WinForm_ContentTr(IsAllTr As BaseFun.LangThMode)

		If IO.File.Exists(MConfig.GetProjectConfigFilePath) = False Then
			MessageBoxHelper.Show_(StringDecoder._1676().Mu, MsgBoxStyle.OkOnly, String.Empty, Me)
			Exit Sub
		End If
		Dim Vgg As Form = Me


		' Translation starts only if the project file exists and VerificationCer passes.
		If BaseProjectSet.VerificationCer(Vgg) = False Then Exit Sub
		' Caps the process-wide thread pool at 100 worker and 100 I/O threads before the
		' translation dialog opens. The runtime rejects the call if either value is below the
		' processor count.
		System.Threading.ThreadPool.SetMaxThreads(100, 100)
		' None stops here. All and NewAdd both go on, and the mode is stored in the global
		' MOptionMode before the dialog is created.
		Select Case IsAllTr
			Case BaseFun.LangThMode.None
				Exit Sub
			Case BaseFun.LangThMode.All

			Case BaseFun.LangThMode.NewAdd
		End Select

		MOptionMode = IsAllTr

		Dim ThLang As New WinFormContentTh
		ThLang.ShowDialog(Me)
		ThLang.Dispose()
	End Sub


	''' <summary>
	''' 设置初始化样式函数
	''' </summary>
	Public Sub InitialStyle()
		' Every colour starts black, so an MSkinSet.RegRed outside 0 to 2 leaves every styled tile
		' black and the background unchanged.
		Dim Reg1 As Color = Color.Black
		Dim Reg1Selected As Color = Color.Black
		Dim Reg1Pressed As Color = Color.Black

		Dim VFontColor1 As Color = Color.Black
		Dim VFontColor2 As Color = Color.Black
		Dim VFontColor3 As Color = Color.Black
		Dim VHintBackColorGroup1 As Color = Color.Black

		Dim VBackColorGroup2 As Color = Color.Black
		Dim VSelectBackColorGroup2 As Color = Color.Black
		Dim VHintBackColorGroup2 As Color = Color.Black

		Dim VFontColor As Color = Color.Black
		Select Case MSkinSet.RegRed

			Case 0
				'Background
				Me.Appearance.BackColor = Color.White
				Reg1 = Color.FromArgb(215, 215, 215)
				Reg1Selected = Color.FromArgb(215, 215, 215)
				Reg1Pressed = Color.FromArgb(215, 215, 215)

				'Font
				VFontColor1 = Color.FromArgb(35, 35, 35)
				VFontColor2 = Color.FromArgb(35, 35, 35)
				VFontColor3 = Color.FromArgb(35, 35, 35)
				VHintBackColorGroup1 = Color.Gray

				VBackColorGroup2 = Color.FromArgb(149, 117, 205)
				VSelectBackColorGroup2 = Color.FromArgb(126, 87, 194)
				VHintBackColorGroup2 = ColorTranslator.FromHtml(StringDecoder._1624())

				VFontColor = Color.FromArgb(255, 255, 255)

			Case 1
				'Background
				Me.Appearance.BackColor = Nothing

				Reg1 = ColorTranslator.FromHtml(StringDecoder._1625())
				Reg1Selected = ColorTranslator.FromHtml(StringDecoder._1625())
				Reg1Pressed = ColorTranslator.FromHtml(StringDecoder._1625())

				'Font
				VFontColor1 = Color.Gray
				VFontColor2 = Color.Gray
				VFontColor3 = Color.Gray
				VHintBackColorGroup1 = Color.Gray

				VBackColorGroup2 = ColorTranslator.FromHtml(StringDecoder._1163())
				VSelectBackColorGroup2 = ColorTranslator.FromHtml(StringDecoder._1626())
				VHintBackColorGroup2 = ColorTranslator.FromHtml(StringDecoder._1626())


				VFontColor = Color.White


			Case 2
				'Background
				Me.Appearance.BackColor = Nothing

				Reg1 = ColorTranslator.FromHtml(StringDecoder._1627())
				Reg1Selected = ColorTranslator.FromHtml(StringDecoder._1627())
				Reg1Pressed = ColorTranslator.FromHtml(StringDecoder._1627())

				'Font
				VFontColor1 = Color.White
				VFontColor2 = Color.White
				VFontColor3 = Color.White

				VHintBackColorGroup1 = Color.Gray

				VBackColorGroup2 = Color.Black
				VSelectBackColorGroup2 = Color.Gray
				VHintBackColorGroup2 = ColorTranslator.FromHtml(StringDecoder._1628())
				VFontColor = Color.FromArgb(255, 255, 255)
		End Select

		' Top-bar tiles are transparent when idle, use the skin colour on hover, select and press,
		' and show light grey text when disabled. Untagged tiles keep their designer look.
		For Each VGroup As DevExpress.XtraEditors.TileGroup In TileBar1.Groups
			For Each Item As DevExpress.XtraEditors.TileItem In VGroup.Items
				If IsNothing(Item.Tag) Then Continue For

				Item.AppearanceItem.Normal.BackColor = Color.Transparent
				Item.AppearanceItem.Normal.ForeColor = VFontColor1
				Item.AppearanceItem.Pressed.ForeColor = VFontColor2
				Item.AppearanceItem.Selected.ForeColor = VFontColor3
				Item.AppearanceItem.Hovered.ForeColor = VHintBackColorGroup1

				Item.AppearanceItem.Hovered.BackColor = Reg1
				Item.AppearanceItem.Selected.BackColor = Reg1Selected
				Item.AppearanceItem.Pressed.BackColor = Reg1Pressed

				Item.AppearanceItem.Disabled.BackColor = Color.Transparent
				Item.AppearanceItem.Disabled.ForeColor = Color.FromArgb(200, 200, 200)
				Item.BorderVisibility = TileItemBorderVisibility.Never

				' The second element of a styled top-bar tile gets a fixed colour, and its text is
				' cleared.
				If Item.Elements.Count > 1 Then
					Item.Elements(1).Appearance.Normal.ForeColor = Color.FromArgb(179, 136, 255)
					Item.Elements(1).Text = String.Empty
				End If
			Next
		Next

		' Only content tiles that exist now are coloured, so tiles added later keep their defaults
		' until InitialStyle runs again.
		TileControl1.AppearanceGroupText.ForeColor = Color.FromArgb(186, 186, 186)
		For Each VGroup As DevExpress.XtraEditors.TileGroup In TileControl1.Groups
			For Each Item As DevExpress.XtraEditors.TileItem In VGroup.Items
				If IsNothing(Item.Tag) Then Continue For

				Item.AppearanceItem.Normal.BackColor = VBackColorGroup2
				Item.AppearanceItem.Selected.BackColor = VSelectBackColorGroup2
				Item.AppearanceItem.Hovered.BackColor = VHintBackColorGroup2
				Item.AppearanceItem.Normal.ForeColor = VFontColor
				Item.BorderVisibility = TileItemBorderVisibility.Never
			Next
		Next
	End Sub
End Class
