' Builds a small transparent gauge control with a circular ring and two empty text labels, and
' sets the given title as its tooltip title. The ring is a full-circle range bar. The label named
' objValue uses large text, and the label named objName uses smaller text, so other code can find
' each label by name and fill it in. Any exception is logged and Nothing is returned, so callers
' must check for a null result.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGauges.Core.Base
Imports DevExpress.XtraGauges.Core.Drawing
Imports DevExpress.XtraGauges.Core.Model
Imports DevExpress.XtraGauges.Win
Imports DevExpress.XtraGauges.Win.Base
Imports DevExpress.XtraGauges.Win.Gauges.Circular
Imports ElsaNix.Qt.Config
Imports ElsaNix.Qt.Sys
Imports ElsaNix.Qt.Sys.Min

Partial Public Class WinFormContentThSpeed
    Inherits XtraForm

    Private Function ProjectTh_GetGuItem(ByVal vtitle As String) As GaugeControl
        Try
            Dim rtncontrol As New GaugeControl With {
            .Size = New System.Drawing.Size(100, 100),
            .BorderStyle = BorderStyles.NoBorder,
            .BackColor = Color.Transparent,
            .Margin = New System.Windows.Forms.Padding(2, 0, 2, 0),
            .ShowToolTips = True
        }

            Dim circularGauge1 As CircularGauge = rtncontrol.AddCircularGauge()
            With circularGauge1
                .AutoSize = DefaultBoolean.True
                ' The bounds come from the 100 by 100 size set just above, so the gauge covers the
                ' whole control.
                .Bounds = New System.Drawing.Rectangle(0, 0, rtncontrol.Width, rtncontrol.Height)
                .OptionsToolTip.TooltipTitle = vtitle
                .OptionsToolTip.TooltipTitleFormat = String.Empty
                .OptionsToolTip.TooltipFormat = String.Empty
            End With
            Dim rangebar1 = circularGauge1.AddRangeBar()
            With rangebar1
                .ZOrder = 1
                Dim solidBrush As New SolidBrushObject
                solidBrush.Color = Color.FromArgb(228, 219, 243)
                .Appearance.ContentBrush = solidBrush
                ' A new brush is made for the bar fill, and its color is set only when MSkinIndex
                ' is 0; for any other skin it keeps the brush's default color.
                solidBrush = New SolidBrushObject
                If MSkinIndex = 0 Then
                    solidBrush.Color = Color.FromArgb(173, 150, 217)
                End If
                .AppearanceRangeBar.ContentBrush = solidBrush
                .RoundedCaps = True
                .ShowBackground = True
                .StartOffset = 84
                .EndOffset = 0
                ' Angles 0 to 360 close the bar into a full ring rather than an arc.
                .StartAngle = 0
                .EndAngle = 360
                ' Value 1 against AnchorValue 0 gives the bar a span from 0 to 1.
                .Value = 1
                .AnchorValue = 0
            End With
            Dim dlabel1 = circularGauge1.AddLabel()
            dlabel1.Name = "objValue"
            dlabel1.Size = New SizeF(140, 60)
            ' X 0.5 centres the label, and Y 22 places it below the name label, which sits at Y
            ' -15.
            dlabel1.Position = New PointF2D(0.5F, 22)
            dlabel1.ZOrder = 0
            dlabel1.Text = String.Empty
            Dim solidBrush1 As New SolidBrushObject
            SkinCommon.WinFormSpeedTh_ThLineLabelColor(solidBrush1)
            dlabel1.AppearanceText.TextBrush = solidBrush1
            dlabel1.AppearanceText.Font = New Font("Microsoft Sans Serif", 25)
            dlabel1 = circularGauge1.AddLabel()
            dlabel1.Name = "objName"
            dlabel1.Size = New SizeF(180, 60)
            dlabel1.Position = New PointF2D(0.5F, -15)
            dlabel1.ZOrder = 1
            dlabel1.Text = String.Empty
            ' Each label gets its own brush object instead of sharing one.
            solidBrush1 = New SolidBrushObject
            SkinCommon.WinFormSpeedTh_ThLineLabelColor(solidBrush1)
            dlabel1.AppearanceText.TextBrush = solidBrush1
            dlabel1.AppearanceText.Font = New Font("Microsoft Sans Serif", 18, FontStyle.Regular)
            Return rtncontrol
        Catch ex As Exception
            Mlog.WriteLog("ProjectTh_GetGuItem", ex, TextLog.ShowLogType.Normal)
            Return Nothing
        End Try
    End Function
End Class
