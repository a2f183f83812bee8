' Shared helpers that reshape images with GDI+: a 32-pixel circular thumbnail with a white ring,
' rounded corners, and thumbnails that are scaled or center-cropped. Each method opens a Graphics
' on the output bitmap, sets quality modes, draws, and disposes the Graphics. CreateRoundedCorner
' calls CreateRoundRectanglePath once per corner, paints each corner white, and then turns white
' transparent. The class holds no state between calls.
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Namespace QT.Image_
Public Class ImageClass

    ''' <summary>
    ''' Output is always 32x32. The source is stretched into the circle without keeping its aspect
    ''' ratio.
    ''' </summary>
    Public Shared Function CreateCircularThumbnailWithWhiteBorder(srcImage As Image) As Image
        Dim size As Integer = 32 ' 目标缩略图的直径
        Dim borderWidth As Single = 2F ' 白色边框的宽度

        ' 创建输出位图
        Dim roundedImage As New Bitmap(size, size, PixelFormat.Format32bppArgb)
        Using g As Graphics = Graphics.FromImage(roundedImage)
            ' 设置高质量图像绘制的选项
            g.SmoothingMode = SmoothingMode.AntiAlias
            g.InterpolationMode = InterpolationMode.HighQualityBicubic
            g.PixelOffsetMode = PixelOffsetMode.HighQuality

            ' 清除背景，确保透明
            g.Clear(Color.Transparent)

            ' 定义圆形区域的位置和大小
            Dim rect As New RectangleF(borderWidth / 2, borderWidth / 2, size - borderWidth, size - borderWidth)

            ' 创建圆形路径
            Using path As New GraphicsPath()
                path.AddEllipse(rect)
                ' The clip confines DrawImage to the ellipse. ResetClip follows so that the ring
                ' can also draw outside the ellipse.
                g.SetClip(path)

                ' 绘制原始图像
                g.DrawImage(srcImage, rect)

                ' 重置剪切区域，准备绘制边框
                g.ResetClip()
            End Using

            ' 绘制白色边框
            Using borderPen As New Pen(Color.White, borderWidth)
                borderPen.Alignment = PenAlignment.Center
                g.DrawEllipse(borderPen, rect)
            End Using
        End Using

        Return roundedImage
    End Function


    ''' <summary>
    ''' Builds the region between one image corner and a quarter arc. Filling it masks that corner.
    ''' An unknown sPosition returns an empty path.
    ''' </summary>
    Private Shared Function CreateRoundRectanglePath(rect As Rectangle, radius As Integer, ByVal sPosition As String) As GraphicsPath
        Dim path As New GraphicsPath()
        '这是为了避免设置成圆角后，图片有外围有个小小的白边
        rect.X -= 1
        rect.Y -= 1
        rect.Width += 1
        rect.Height += 1

        Select Case sPosition
            Case "Left_TOP"
                ' The arc runs from 180 to 270 degrees. The line then starts at the corner point,
                ' and the figure joins the arc end to it, enclosing the corner wedge.
                path.AddArc(rect.Left, rect.Top, radius * 2, radius * 2, 180, 90)
                path.AddLine(rect.Left, rect.Top, rect.Left, rect.Top + radius)
            Case "Right_TOP"
                path.AddArc(rect.Right - radius * 2, rect.Top, radius * 2, radius * 2, 270, 90)
                path.AddLine(rect.Right, rect.Top, rect.Right - radius, rect.Top)
            Case "Left_BOTTOM"
                path.AddArc(rect.Left, rect.Bottom - radius * 2, radius * 2, radius * 2, 90, 90)
                path.AddLine(rect.Left, rect.Bottom - radius, rect.Left, rect.Bottom)
            Case "Right_BOTTOM"
                path.AddArc(rect.Right - radius * 2, rect.Bottom - radius * 2, radius * 2, radius * 2, 0, 90)
                path.AddLine(rect.Right - radius, rect.Bottom, rect.Right, rect.Bottom)
        End Select

        Return path
    End Function

    ''' <summary>
    ''' Draws on the passed bitmap itself and returns that same instance, so the caller's image is
    ''' changed.
    ''' </summary>
    Public Shared Function CreateRoundedCorner(ByRef VSourcesImage As Bitmap) As Bitmap
        Dim roundedImage As Bitmap = VSourcesImage
        Dim g As Graphics = Graphics.FromImage(roundedImage)
        g.SmoothingMode = SmoothingMode.HighQuality
        g.InterpolationMode = InterpolationMode.HighQualityBicubic
        g.CompositingQuality = CompositingQuality.HighQuality

        Dim rect As New Rectangle(0, 0, roundedImage.Width, roundedImage.Height)
        ' The radius is Width\2 for every corner. On a square image such as 64x64, each 64x64 arc
        ' box spans the whole image and the four arcs form a circle. Height is not used.
        Dim path As GraphicsPath = CreateRoundRectanglePath(rect, roundedImage.Width \ 2, "Left_TOP")
        Dim whiteBrush As Brush = New SolidBrush(Color.White)
        Dim whitePen As New Pen(whiteBrush)
        g.DrawPath(whitePen, path)
        g.FillPath(whiteBrush, path)
        path.Dispose()

        path = CreateRoundRectanglePath(rect, roundedImage.Width \ 2, "Right_TOP")
        g.DrawPath(whitePen, path)
        g.FillPath(whiteBrush, path)
        path.Dispose()

        path = CreateRoundRectanglePath(rect, roundedImage.Width \ 2, "Left_BOTTOM")
        g.DrawPath(whitePen, path)
        g.FillPath(whiteBrush, path)
        path.Dispose()

        path = CreateRoundRectanglePath(rect, roundedImage.Width \ 2, "Right_BOTTOM")
        g.DrawPath(whitePen, path)
        g.FillPath(whiteBrush, path)
        path.Dispose()

        whitePen.Dispose()
        whiteBrush.Dispose()
        g.Dispose()
        ' Every pure white pixel becomes transparent, including the white corners painted above.
        roundedImage.MakeTransparent(Color.White)

        Return roundedImage
    End Function

    ''' <summary>
    ''' Mode "HW" or any unknown mode uses width by height as given. "W" keeps the aspect ratio from
    ''' width, so 800x600 with width 200 gives a height of 150. "H" keeps it from height. "Cut"
    ''' crops a centered source region of the target aspect.
    ''' </summary>
    Public Shared Function MakeThumbnail(ByVal originalImagePath As Bitmap, ByVal width As Integer,
                                        ByVal height As Integer, ByVal mode As String) As Bitmap


        Dim originalImage As Image = originalImagePath
        Dim newwidth As Integer = width
        Dim newheight As Integer = height

        Dim x As Integer = 0
        Dim y As Integer = 0
        Dim ow As Integer = originalImage.Width
        Dim oh As Integer = originalImage.Height


        Select Case mode
            Case "HW" '指定高宽缩放（可能变形）

            Case "W" '指定宽，高按比例

                ' The Double quotient is rounded when it is stored in the Integer.
                newheight = originalImage.Height * width / originalImage.Width
            Case "H" '指定高，宽按比例
                newwidth = originalImage.Width * height / originalImage.Height
            Case "Cut" '指定高宽裁减（不变形）
                ' For example, 800x600 into 100x100: 1.33 > 1, so oh=600, ow=600*100\100=600, and
                ' x=(800-600)/2=100. That trims 100 pixels from each side.
                If originalImage.Width / originalImage.Height > newwidth / newheight Then
                    oh = originalImage.Height
                    ow = originalImage.Height * newwidth \ newheight
                    y = 0
                    x = (originalImage.Width - ow) / 2
                Else

                    ow = originalImage.Width
                    oh = originalImage.Width * height \ newwidth
                    x = 0
                    y = (originalImage.Height - oh) / 2
                End If
                Exit Select
            Case Else
                Exit Select
        End Select
        '新建一个bmp图片
        Dim thumbBitmap As New Bitmap(newwidth, newheight)
        '新建一个画板
        Dim g As Graphics = Graphics.FromImage(thumbBitmap)
        '设置高质量插值法
        g.InterpolationMode = InterpolationMode.High
        '设置高质量,低速度呈现平滑程度
        g.SmoothingMode = SmoothingMode.HighQuality
        '清空画布并以透明背景色填充
        g.Clear(Color.Transparent)
        '在指定位置并且按指定大小绘制原图片的指定部分
        g.DrawImage(originalImage, New Rectangle(0, 0, newwidth, newheight),
                    New Rectangle(x, y, ow, oh),
                    GraphicsUnit.Pixel)
        ' The Finally disposes only the Graphics. The source bitmap stays usable here, unlike in
        ' the other overload.
        Try
            Return CType(thumbBitmap, Bitmap)
        Catch ex As Exception
            Throw ex
        Finally
            g.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Always applies the "Cut" center-crop logic from the four-argument overload.
    ''' </summary>
    Public Shared Function MakeThumbnail(ByVal originalImagePath As Image, ByVal width As Integer,
                                        ByVal height As Integer) As Image


        Dim originalImage As Image = originalImagePath
        Dim newwidth As Integer = width
        Dim newheight As Integer = height

        Dim x As Integer = 0
        Dim y As Integer = 0
        Dim ow As Integer = originalImage.Width
        Dim oh As Integer = originalImage.Height

        If originalImage.Width / originalImage.Height > newwidth / newheight Then
            oh = originalImage.Height
            ow = originalImage.Height * newwidth \ newheight
            y = 0
            x = (originalImage.Width - ow) / 2
        Else

            ow = originalImage.Width
            ' Uses height, which equals newheight here.
            oh = originalImage.Width * height \ newwidth
            x = 0
            y = (originalImage.Height - oh) / 2
        End If
        '新建一个bmp图片
        Dim thumbImage As Image = New Bitmap(newwidth, newheight)
        '新建一个画板
        Dim g As Graphics = Graphics.FromImage(thumbImage)
        '设置高质量插值法
        g.InterpolationMode = InterpolationMode.High
        '设置高质量,低速度呈现平滑程度
        g.SmoothingMode = SmoothingMode.HighQuality
        '清空画布并以透明背景色填充
        g.Clear(Color.Transparent)
        '在指定位置并且按指定大小绘制原图片的指定部分
        g.DrawImage(originalImage, New Rectangle(0, 0, newwidth, newheight),
                    New Rectangle(x, y, ow, oh),
                    GraphicsUnit.Pixel)

        Try
            Return thumbImage
        Catch ex As Exception

        Finally
            ' Disposes the caller's image, so the caller must not use it after this call.
            originalImage.Dispose()
            g.Dispose()
        End Try
        Return Nothing
    End Function


End Class
End Namespace
