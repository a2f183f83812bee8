' Applies skin-dependent colors and images to DevExpress grid views, tile items and gauge brushes.
' Two separate selectors drive it: MSkinIndex picks the grid colors and progress image, while
' MSkinSet.RegRed picks the tile and gauge colors. Each routine changes the passed object in
' place. For a selector value outside 0 to 2, the object is left as it was. The progress image is
' the exception and falls back to the dark default.
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Navigation
Imports DevExpress.XtraEditors

Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGauges.Core.Drawing
Imports DevExpress.XtraGauges.Win.Gauges.Bullet

Public Class SkinCommon


    ''' <summary>
    ''' Case 0 forces a fixed purple text color on every column's cells. Cases 1 and 2 do the same
    ''' thing: they turn off the custom text color on focused, selected and inactive-selection rows
    ''' and on each column, so the skin's own colors show through. The result is always Nothing, so
    ''' only the side effect on the grid matters.
    ''' </summary>
    Public Shared Function SetGridViewCollColor(ByRef VGrid As DevExpress.XtraGrid.Views.Grid.GridView) As Image
        Select Case MSkinIndex
            Case 0
                For Each VColl As DevExpress.XtraGrid.Columns.GridColumn In VGrid.Columns
                    VColl.AppearanceCell.ForeColor =
                    Color.FromArgb(138, 104, 199)
                Next
            Case 1
                ' Clearing UseForeColor stops any color set earlier, such as case 0's purple, from
                ' being applied. The stored color value itself is not reset.
                VGrid.Appearance.FocusedCell.Options.UseForeColor = False
                VGrid.Appearance.SelectedRow.Options.UseForeColor = False
                VGrid.Appearance.FocusedRow.Options.UseForeColor = False
                VGrid.Appearance.HideSelectionRow.Options.UseForeColor = False

                For Each VColl As DevExpress.XtraGrid.Columns.GridColumn In
                    VGrid.Columns
                    VColl.AppearanceCell.Options.UseForeColor = False
                Next
            Case 2
                VGrid.Appearance.FocusedCell.Options.UseForeColor = False
                VGrid.Appearance.SelectedRow.Options.UseForeColor = False
                VGrid.Appearance.FocusedRow.Options.UseForeColor = False
                VGrid.Appearance.HideSelectionRow.Options.UseForeColor = False

                For Each VColl As DevExpress.XtraGrid.Columns.GridColumn In
                    VGrid.Columns
                    VColl.AppearanceCell.Options.UseForeColor = False
                Next
        End Select

        Return Nothing

    End Function
    ''' <summary>
    ''' Each case gives the normal, hovered and pressed states one shared fill and border color, so
    ''' hovering or pressing a tile gives no visual change. Disabled tiles get a separate shade.
    ''' </summary>
    Public Shared Sub WinFormSpeedTh_CreateTile(ByRef VTileItem As TileItem)
        Select Case MSkinSet.RegRed
            Case 0
                With VTileItem
                    .AppearanceItem.Normal.BackColor = Color.FromArgb(168, 138, 218)
                    .AppearanceItem.Normal.BorderColor = Color.FromArgb(168, 138, 218)
                    .AppearanceItem.Hovered.BackColor = Color.FromArgb(168, 138, 218)
                    .AppearanceItem.Hovered.BorderColor = Color.FromArgb(168, 138, 218)
                    .AppearanceItem.Pressed.BackColor = Color.FromArgb(168, 138, 218)
                    .AppearanceItem.Pressed.BorderColor = Color.FromArgb(168, 138, 218)
                    .AppearanceItem.Disabled.BorderColor = Color.FromArgb(206, 188, 238)
                    .AppearanceItem.Disabled.BackColor = Color.FromArgb(206, 188, 238)
                End With
            Case 1
                With VTileItem
                    ' Only this case sets a text color, white on the dark gray fill. The other
                    ' cases keep whatever text color the tile already has.
                    .AppearanceItem.Normal.BackColor = ColorTranslator.FromHtml("#3d3d3d")
                    .AppearanceItem.Normal.BorderColor = ColorTranslator.FromHtml("#3d3d3d")
                    .AppearanceItem.Hovered.BackColor = ColorTranslator.FromHtml("#3d3d3d")
                    .AppearanceItem.Hovered.BorderColor = ColorTranslator.FromHtml("#3d3d3d")
                    .AppearanceItem.Pressed.BackColor = ColorTranslator.FromHtml("#3d3d3d")
                    .AppearanceItem.Pressed.BorderColor = ColorTranslator.FromHtml("#3d3d3d")
                    .AppearanceItem.Normal.ForeColor = Color.White
                    .AppearanceItem.Disabled.BorderColor = ColorTranslator.FromHtml("#333")
                    .AppearanceItem.Disabled.BackColor = ColorTranslator.FromHtml("#333")
                End With
            Case 2
                With VTileItem
                    ' Case 2 leaves the pressed state unchanged, so a pressed tile keeps its
                    ' earlier colors.
                    .AppearanceItem.Normal.BackColor = Color.Black
                    .AppearanceItem.Normal.BorderColor = Color.Black
                    .AppearanceItem.Hovered.BackColor = Color.Black
                    .AppearanceItem.Hovered.BorderColor = Color.Black
                    .AppearanceItem.Disabled.BorderColor = ColorTranslator.FromHtml("#333333")
                    .AppearanceItem.Disabled.BackColor = ColorTranslator.FromHtml("#333333")
                End With
        End Select
    End Sub
    ''' <summary>
    ''' Unlike the other routines, this one always returns an image. Any MSkinIndex outside 0 to 2
    ''' falls through to the dark default.
    ''' </summary>
    Public Shared Function WinFormSpeedTh_GetProgressImg() As Drawing.Image
        Select Case MSkinIndex
            Case 0
                Return My.Resources.GermanImageResource
            Case 1
                Return My.Resources.Progress_1
            Case 2
                Return My.Resources.Progress_BlackDefault
        End Select
        Return My.Resources.Progress_BlackDefault

    End Function


    ''' <summary>
    ''' Start and end are set to the same color, so the gradient brush paints a flat fill. Cases 1
    ''' and 2 give the same dark gray.
    ''' </summary>
    Public Shared Sub WinFormSpeedTh_ThLine(ByRef Vlin As LinearGradientBrushObject)

        Select Case MSkinSet.RegRed
            Case 0
                Vlin.StartColor = Color.FromArgb(152, 121, 212)
                Vlin.EndColor = Color.FromArgb(152, 121, 212)
            Case 1
                Vlin.StartColor = ColorTranslator.FromHtml("#333333")
                Vlin.EndColor = ColorTranslator.FromHtml("#333333")
            Case 2
                Vlin.StartColor = ColorTranslator.FromHtml("#333333")
                Vlin.EndColor = ColorTranslator.FromHtml("#333333")
        End Select

    End Sub

    ''' <summary>
    ''' The label color is chosen per RegRed value: purple for 0, black for 1, white for 2. Any
    ''' other value leaves the brush's current color.
    ''' </summary>
    Public Shared Sub WinFormSpeedTh_ThLineLabelColor(ByRef VC As SolidBrushObject)
        Select Case MSkinSet.RegRed
            Case 0
                VC.Color = Color.FromArgb(112, 75, 180)
            Case 1
                VC.Color = Color.Black
            Case 2
                VC.Color = Color.White
        End Select

    End Sub


End Class
