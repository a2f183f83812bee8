' Builds language pickers on four kinds of control (a WinForms ComboBox, a DevExpress
' ImageComboBoxEdit, a LookUpEdit and a ToolStripMenuItem) from a list of culture names, and
' reports the user's choice through the ChangedLang event. Each AddLangShow overload resolves
' every entry with CultureInfo and silently skips entries that fail. It then adds one item per
' culture, preselects the item matching the current thread culture, and only then attaches a
' private handler. Each handler reads the language code back from the item and raises ChangedLang.
' GetImage supplies a small badge with the code drawn on it for the three overloads that show
' images.
Imports System.Globalization
Imports System.Threading
Imports MultiLangDll.QtLang
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports System.IO
Imports ElsaNix.Qt.Config.TextLog
Public Class AddLangSelect
	''' <summary>
	''' Row type bound to the LookUpEdit, so its property names must match the field names "Vimage",
	''' "VTitle" and "VLang" given as strings in that overload.
	''' </summary>
	Public Class listdata
		Public Sub New(Vimage_ As Image, VTitle_ As String, Vvalue As String)
			Vimage = Vimage_
			VTitle = VTitle_
			VLang = Vvalue
		End Sub
		Public Property Vimage As Image = Nothing
		Public Property VTitle As String = String.Empty
		Public Property VLang As String = String.Empty
	End Class
	''' <summary>
	''' 新增語系下拉式選單-共用版本
	''' </summary>
	''' <param name="VControl"></param>
	''' <param name="AddLang"></param>
	Public Sub AddLangShow(ByRef VControl As ComboBox, AddLang() As String)
		Try
			' Starts from the full culture name (e.g. "zh-TW") and falls back to the two-letter
			' code ("zh") when GetLangName does not contain the full name.
			Dim thisculture As CultureInfo = Thread.CurrentThread.CurrentCulture
			Dim CultureName_ = thisculture.Name
			''若有提供語系名單就匹對內建有哪些語系要支援，否則就塞空值
			If Not GetLangName.Contains(thisculture.Name) Then
				''再次匹對只有語系部分
				CultureName_ = thisculture.TwoLetterISOLanguageName
			End If
			''設定為下拉式選單
			VControl.DropDownStyle = ComboBoxStyle.DropDownList
			''------------------------
			Dim iLangCont As Integer = 0
			''------------------------
			For Each Vi In AddLang
				Try
					Dim getculture = System.Globalization.CultureInfo.GetCultureInfo(Vi)
					' Items are two-letter codes, so "zh-TW" and "zh-CN" each add a separate "zh"
					' item.
					VControl.Items.Add(getculture.TwoLetterISOLanguageName)
					iLangCont += 1
				Catch ex As Exception
				End Try
			Next
			VControl.SelectedItem = CultureName_
			' The handler is attached after the preselection, so filling the control does not
			' raise ChangedLang.
			AddHandler VControl.SelectedIndexChanged, AddressOf ComboBoxEdit_SelectedIndexChanged
			'------------------------
		Catch ex As Exception
			Mlog.WriteLog(NameOf(AddLangShow), ex, ShowLogType.Normal)
		End Try
	End Sub
	Private Sub ImageComboBoxEdit1_SelectedIndexChanged(sender As Object, e As EventArgs)
		Try
			' Requires an ImageComboBoxItem to be selected; with none, the cast throws, the
			' exception is swallowed and no event is raised.
			Dim str = CStr(DirectCast(DirectCast(sender, ImageComboBoxEdit).SelectedItem, ImageComboBoxItem).Value)
			RaiseEvent ChangedLang(str)
		Catch ex As Exception
		End Try
	End Sub
	''' <summary>
	''' 新增語系下拉式選單-共用版本
	''' </summary>
	''' <param name="VControl"></param>
	''' <param name="AddLang"></param>
	Public Sub AddLangShow(ByRef VControl As ImageComboBoxEdit, ParamArray AddLang() As String)
		Try
			' One image collection feeds both the small and large image lists; item ImageIndex
			' values point into it.
			Dim imgc = New ImageCollection() With {.ImageSize = New Size(22, 14)}

			Dim thisculture As CultureInfo = System.Threading.Thread.CurrentThread.CurrentCulture
			Dim CultureName_ = thisculture.TwoLetterISOLanguageName
			''若有提供語系名單就匹對內建有哪些語系要支援，否則就塞空值
			If Not GetLangName.Contains(thisculture.TwoLetterISOLanguageName) Then
				''再次匹對只有語系部分
				CultureName_ = thisculture.TwoLetterISOLanguageName
			End If
			''清除選項
			VControl.Properties.Items.Clear()
			VControl.Properties.SmallImages = imgc
			VControl.Properties.LargeImages = imgc
			Dim Langcbo As ImageComboBoxItem = Nothing
			Dim iLangCont As Integer = 0
			''先抓取有哪些語系檔，以AddLang為優先，有再加入，否則以內建預設值為主
			For Each Vi In AddLang
				Try
					Dim getculture = System.Globalization.CultureInfo.GetCultureInfo(Vi)
					' The image is added in the same iteration as its item, so iLangCont stays
					' equal to that image's index; an entry that fails in GetCultureInfo adds
					' neither.
					imgc.AddImage(GetImage(Vi))
					Langcbo = New ImageComboBoxItem With {
					 .Value = getculture.TwoLetterISOLanguageName,
					 .ImageIndex = iLangCont,
					 .Description = getculture.NativeName & "/" & getculture.EnglishName
				 }
					VControl.Properties.Items.Add(Langcbo)
					iLangCont += 1
				Catch ex As Exception
				End Try
			Next
			' Selects the first item whose Value equals the current two-letter code; if none
			' match, the selection is left as it was.
			For Each itm As ImageComboBoxItem In VControl.Properties.Items
				If itm.Value = CultureName_ Then
					VControl.SelectedItem = itm
					Exit For
				End If
			Next

			AddHandler VControl.SelectedIndexChanged, AddressOf ImageComboBoxEdit1_SelectedIndexChanged

		Catch ex As Exception
			Mlog.WriteLog(NameOf(AddLangShow), ex, ShowLogType.Normal)
		End Try
	End Sub
	Public Sub AddLangShow(ByRef VControl As LookUpEdit, AddLang() As String)
		Try
			Dim listdata As List(Of listdata) = Nothing
			VControl.Properties.ShowHeader = False
			VControl.Properties.ShowFooter = False
			VControl.Properties.ShowLines = False
			VControl.Properties.Columns.Clear()
			VControl.Properties.PopupWidthMode = DevExpress.XtraEditors.PopupWidthMode.UseEditorWidth
			VControl.Properties.BestFitWidth = VControl.Width
			VControl.Properties.PopupWidth = VControl.Width
			' An image column 22 wide, plus a title column filling the rest of the editor width.
			VControl.Properties.Columns.Add(New LookUpColumnInfo("Vimage", String.Empty, 22, FormatType.None, String.Empty, True, HorzAlignment.Center))
			VControl.Properties.Columns.Add(New LookUpColumnInfo("VTitle", String.Empty, VControl.Width - 22, FormatType.None, String.Empty, True, HorzAlignment.Near))
			VControl.Properties.DisplayMember = "VTitle"
			VControl.Properties.KeyMember = "VLang"
			VControl.Properties.ValueMember = "VLang"
			listdata = New List(Of listdata)()
			Dim thisculture As CultureInfo = System.Threading.Thread.CurrentThread.CurrentCulture
			Dim CultureName_ = thisculture.TwoLetterISOLanguageName
			''若有提供語系名單就匹對內建有哪些語系要支援，否則就塞空值
			If Not GetLangName.Contains(thisculture.TwoLetterISOLanguageName) Then
				''再次匹對只有語系部分
				CultureName_ = thisculture.TwoLetterISOLanguageName
			End If
			Dim iLangCont As Integer = 0
			''先抓取有哪些語系檔，以AddLang為優先，有再加入，否則以內建預設值為主
			For Each Lang In AddLang
				''不允許空白
				If String.IsNullOrWhiteSpace(Lang) Then
					Continue For
				End If
				Try
					' Names that CultureInfo cannot resolve throw and are skipped. VLang keeps the
					' caller's string as given (e.g. "en-US"), whereas the other overloads store
					' the two-letter code.
					Dim getVTitle As String = New System.Globalization.CultureInfo(Lang, True).EnglishName
					listdata.Add(New listdata(GetImage(Lang), getVTitle, Lang))
				Catch ex As Exception
				End Try
			Next
			For Each itm In listdata
				''不區分大小寫
				If itm.VLang.ToLower = CultureName_.ToLower Then
					' EditValue and the side image are set before DataSource and before the
					' handler is attached, so the initial choice raises no ChangedLang.
					VControl.Text = itm.VTitle
					VControl.EditValue = itm.VLang
					VControl.Properties.ContextImageOptions.Image = itm.Vimage
					Exit For
				End If
			Next
			VControl.Properties.DataSource = listdata
			AddHandler VControl.EditValueChanged, AddressOf LookUpEdit1_EditValueChanged
		Catch ex As Exception
			Mlog.WriteLog(NameOf(AddLangShow), ex, ShowLogType.Normal)
		End Try
	End Sub
	Private Sub LookUpEdit1_EditValueChanged(sender As Object, e As EventArgs)
		Try
			' GetSelectedDataRow returns the bound listdata row; its image replaces the side image
			' and its VLang is reported.
			DirectCast(sender, LookUpEdit).Properties.ContextImageOptions.Image = DirectCast(DirectCast(sender, LookUpEdit).GetSelectedDataRow, listdata).Vimage
			RaiseEvent ChangedLang(DirectCast(DirectCast(sender, LookUpEdit).GetSelectedDataRow, listdata).VLang)
		Catch ex As Exception
		End Try
	End Sub
	''' <summary>
	'''  新增語系-下拉式選單-共用版本(Winform-ToolStripMenuItem) 
	''' </summary>
	''' <param name="VControl"></param>
	''' <param name="AddLang"></param>
	Public Sub AddLangShow(ByRef VControl As ToolStripMenuItem, AddLang() As String)
		Try
			' An empty list leaves the existing menu items untouched.
			If AddLang.Count <= 0 Then Exit Sub
			Dim thisculture As CultureInfo = System.Threading.Thread.CurrentThread.CurrentCulture
			Dim CultureName_ = thisculture.TwoLetterISOLanguageName
			''若有提供語系名單就匹對內建有哪些語系要支援，否則就塞空值
			If Not GetLangName.Contains(thisculture.TwoLetterISOLanguageName) Then
				''再次匹對只有語系部分
				CultureName_ = thisculture.TwoLetterISOLanguageName
			End If
			''清除選項
			VControl.DropDownItems.Clear()
			Dim Langcbo As ToolStripMenuItem = Nothing
			''先抓取有哪些語系檔，以AddLang為優先，有再加入，否則以內建預設值為主
			For Each Vi In AddLang
				Try
					Dim getculture = System.Globalization.CultureInfo.GetCultureInfo(Vi)
					Langcbo = New ToolStripMenuItem
					Langcbo.Image = GetImage(Vi)
					Langcbo.Text = getculture.EnglishName
					Langcbo.Tag = getculture.TwoLetterISOLanguageName
					' Exact, case-sensitive comparison with the two-letter code, so only entries
					' given as two-letter codes in matching case get the check mark.
					If Vi = CultureName_ Then Langcbo.Checked = True
					AddHandler Langcbo.Click, AddressOf AddShowLangSelectClick
					VControl.DropDownItems.Add(Langcbo)
				Catch ex As Exception
				End Try
			Next
		Catch ex As Exception
			Mlog.WriteLog(NameOf(AddLangShow), ex, ShowLogType.Normal)
		End Try
	End Sub

	Private Sub AddShowLangSelectClick(sender As Object, e As EventArgs)
		Try
			Dim Value = DirectCast(sender, ToolStripMenuItem)
			If IsNothing(Value) Then Exit Sub
			' Tag holds the two-letter code set when the item was built.
			RaiseEvent ChangedLang(Value.Tag.ToString)
		Catch ex As Exception
		End Try
	End Sub

	Private Sub ComboBoxEdit_SelectedIndexChanged(sender As Object, e As EventArgs)
		Try
			Dim Value = DirectCast(sender, ComboBox)
			If IsNothing(Value) Then Exit Sub
			' Reports the selected item's text, which is the two-letter code.
			RaiseEvent ChangedLang(Value.SelectedItem.ToString)
		Catch ex As Exception
		End Try
	End Sub
	''' <summary>
	''' 依照語系轉換成小圖示
	''' </summary>
	''' <param name="vStr"></param>
	''' <returns></returns>
	Private Function GetImage(vStr As String) As Image
		Try
			' A new Image is decoded on each call, so every item gets its own bitmap to draw on.
			Dim bits() = Convert.FromBase64String("iVBORw0KGgoAAAANSUhEUgAAABYAAAAOCAIAAABzabtoAAAAA3NCSVQICAjb4U/gAAAAOElEQVQ4je3KsQ0AQAgDwSfvvzOzSBQ06e7eAx9SMubDKWd/eBZNwqJJWDQJiyZh0STs/+ECfroNW/CjB1kAAAAASUVORK5CYII=")
			Dim img As Image = Image.FromStream(New MemoryStream(bits))
			Using g As Graphics = Graphics.FromImage(img), f As New Font("tahoma", 8), b As New SolidBrush(Color.White)
				' Draws the upper-cased code in white 8-point Tahoma at (5, 2); "en" becomes "EN".
				g.DrawString(vStr.ToUpper, f, b, New PointF(5.0F, 2.0F))
			End Using
			Return img
		Catch ex As Exception
			Mlog.WriteLog(NameOf(GetImage), ex, ShowLogType.Normal)
		End Try
		' Reached after a failure is logged; callers then get Nothing as the image.
		Return Nothing
	End Function
	''' <summary>
	''' Carries the language code of the chosen item.
	''' </summary>
	Public Event ChangedLang(Lang As String)
End Class
