Option Strict On
Option Explicit On
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

Namespace BS.CG.WindowUI
    ''' <summary>
    ''' Drawing helpers shared by the BS controls: quality settings, rounded fills and borders,
    ''' ellipses, images and colour shifts.
    ''' </summary>
    Public NotInheritable Class GDIHelper

        Private Sub New()
        End Sub

        ''' <summary>
        ''' 高质量绘图：平滑、插值和合成都设为高质量
        ''' </summary>
        Public Shared Sub InitializeGraphics(ByVal g As Graphics)
            g.SmoothingMode = SmoothingMode.AntiAlias
            g.InterpolationMode = InterpolationMode.HighQualityBicubic
            g.CompositingQuality = CompositingQuality.HighQuality
        End Sub

        Public Shared Sub FillRectangle(ByVal g As Graphics, ByVal roundRect As RoundRectangle, ByVal color As Color)
            Using path As GraphicsPath = roundRect.ToGraphicsPath(), brush As New SolidBrush(color)
                g.FillPath(brush, path)
            End Using
        End Sub

        ''' <summary>
        ''' Fills from the begin colour at the top to the end colour at the bottom. Factors and
        ''' positions, when both are given, shape the blend.
        ''' </summary>
        Public Shared Sub FillRectangle(ByVal g As Graphics, ByVal roundRect As RoundRectangle, ByVal color As GradientColor)
            Using path As GraphicsPath = roundRect.ToGraphicsPath(),
                  brush As New LinearGradientBrush(roundRect.Rect, color.First, color.Second, LinearGradientMode.Vertical)
                If color.Factors IsNot Nothing AndAlso color.Positions IsNot Nothing Then
                    Dim blend As New Blend(color.Factors.Length)
                    blend.Factors = color.Factors
                    blend.Positions = color.Positions
                    brush.Blend = blend
                End If
                g.FillPath(brush, path)
            End Using
        End Sub

        Public Shared Sub DrawPathBorder(ByVal g As Graphics, ByVal roundRect As RoundRectangle, ByVal color As Color, ByVal borderWidth As Integer)
            Using path As GraphicsPath = roundRect.ToGraphicsPath(), pen As New Pen(color, borderWidth)
                g.DrawPath(pen, path)
            End Using
        End Sub

        ''' <summary>
        ''' 虚线边框：与 DrawPathBorder 相同的轮廓，画成虚线
        ''' </summary>
        Public Shared Sub DrawPathBorderXuXian(ByVal g As Graphics, ByVal roundRect As RoundRectangle, ByVal color As Color, ByVal borderWidth As Integer)
            Using path As GraphicsPath = roundRect.ToGraphicsPath(), pen As New Pen(color, borderWidth)
                pen.DashStyle = DashStyle.Dash
                g.DrawPath(pen, path)
            End Using
        End Sub

        Public Shared Sub FillEllipse(ByVal g As Graphics, ByVal rect As RectangleF, ByVal color As Color)
            Using brush As New SolidBrush(color)
                g.FillEllipse(brush, rect)
            End Using
        End Sub

        ''' <summary>
        ''' Draws the image at the rectangle's location, scaled to imgSize.
        ''' </summary>
        Public Shared Sub DrawImage(ByVal g As Graphics, ByVal rect As Rectangle, ByVal img As Image, ByVal imgSize As Size)
            g.DrawImage(img, New Rectangle(rect.Location, imgSize))
        End Sub

        Public Shared Sub DrawImage(ByVal g As Graphics, ByVal rect As Rectangle, ByVal img As Image)
            g.DrawImage(img, rect)
        End Sub

        ''' <summary>
        ''' Adds value to R, G and B, each kept within 0 to 255; the alpha stays.
        ''' </summary>
        Public Shared Function BSColorAdd(ByVal baseColor As Color, ByVal value As Integer) As Color
            Return Color.FromArgb(baseColor.A, Channel(baseColor.R + value), Channel(baseColor.G + value), Channel(baseColor.B + value))
        End Function

        Private Shared Function Channel(ByVal value As Integer) As Integer
            Return Math.Max(0, Math.Min(255, value))
        End Function

    End Class
End Namespace
