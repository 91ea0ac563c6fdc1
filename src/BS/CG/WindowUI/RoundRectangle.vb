Option Strict On
Option Explicit On
Imports System.Drawing.Drawing2D

Namespace BS.CG.WindowUI
    ''' <summary>
    ''' 圆角半径：四个角相同
    ''' </summary>
    Public Structure CornerRadius
        ''' <summary>
        ''' Radius is not checked; a value of 0 or less gives square corners, because ToGraphicsPath
        ''' then adds a plain rectangle.
        ''' </summary>
        Public ReadOnly Radius As Integer

        Public Sub New(ByVal radius As Integer)
            Me.Radius = radius
        End Sub
    End Structure

    ''' <summary>
    ''' A rectangle with rounded corners. A radius of 0 gives square corners.
    ''' </summary>
    Public Class RoundRectangle
        Public ReadOnly Rect As Rectangle
        Public ReadOnly CornerRadius As CornerRadius

        Public Sub New(ByVal rect As Rectangle, ByVal cornerRadius As CornerRadius)
            Me.Rect = rect
            Me.CornerRadius = cornerRadius
        End Sub

        ''' <summary>
        ''' The outline as a closed path; the caller disposes it.
        ''' </summary>
        Public Function ToGraphicsPath() As GraphicsPath
            Dim path As New GraphicsPath()
            ' d is the corner arc's diameter: twice the radius, but no more than the shorter side.
            ' Example: for a 100 by 20 rectangle with radius 15, 30 becomes 20, and the two short
            ' ends become half circles.
            Dim d As Integer = Math.Min(CornerRadius.Radius * 2, Math.Min(Rect.Width, Rect.Height))
            ' An empty rectangle also gives d <= 0 and so takes the plain-rectangle branch.
            If d <= 0 Then
                path.AddRectangle(Rect)
                Return path
            End If
            ' The arcs run clockwise, starting at the top-left corner; AddArc joins each arc to
            ' the last with a straight edge, and CloseFigure adds the final left edge.
            path.AddArc(Rect.X, Rect.Y, d, d, 180, 90)
            path.AddArc(Rect.Right - d, Rect.Y, d, d, 270, 90)
            path.AddArc(Rect.Right - d, Rect.Bottom - d, d, d, 0, 90)
            path.AddArc(Rect.X, Rect.Bottom - d, d, d, 90, 90)
            path.CloseFigure()
            Return path
        End Function
    End Class

    ''' <summary>
    ''' 渐变色：起始颜色、终止颜色，以及可选的混合系数和位置
    ''' </summary>
    Public Class GradientColor
        Public ReadOnly First As Color
        Public ReadOnly Second As Color
        ''' <summary>
        ''' GDIHelper applies a blend only when both Factors and Positions are set, and it sizes the
        ''' blend by the length of Factors.
        ''' </summary>
        Public ReadOnly Factors As Single()
        Public ReadOnly Positions As Single()

        Public Sub New(ByVal first As Color, ByVal second As Color, ByVal factors As Single(), ByVal positions As Single())
            Me.First = first
            Me.Second = second
            Me.Factors = factors
            Me.Positions = positions
        End Sub
    End Class
End Namespace
