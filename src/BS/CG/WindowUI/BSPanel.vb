' Draws a panel container with its own painting: a rounded background filled from two colors, an
' optional rounded border that can be solid or dashed, an optional horizontal rule at a set
' height, an icon with a caption beside it, and separate one-pixel lines on any of the four edges.
' Every property setter stores its value in a private field and calls Invalidate, and OnPaint
' reads those fields back, so a change shows on the next repaint. The mouse-leave overrides work
' with a handler attached to each child, so that MouseLeave is raised only when the pointer leaves
' the panel's whole screen area, not when it moves onto a child.
Option Strict On
Option Explicit On
Imports System.ComponentModel

Namespace BS.CG.WindowUI
  <ToolboxItem(True), Description("容器控件"), ToolboxBitmap(GetType(BSPanel), "DalnoNix.BSPanel.bmp")> _
Public Class BSPanel
    Inherits Panel

    ''' <summary>
    ''' 圆角，默认为1，若为0则不是圆角
    ''' </summary>
    Private _CornerRadius As Integer = 1

    ''' <summary>
    ''' 边框宽度，默认为0，若为0则不显示边框
    ''' </summary>
    Private _BorderWidth As Integer = 0

    ''' <summary>
    ''' 边框颜色，默认为浅蓝色
    ''' </summary>
    Private _BorderColor As Color = Color.FromArgb(&H18, &H90, &HFF)

    ''' <summary>
    ''' 背景起始颜色
    ''' </summary>
    Private _BackBeginColor As Color = Color.White

    ''' <summary>
    ''' 背景终止颜色
    ''' </summary>
    Private _BackEndColor As Color = Color.White

    ''' <summary>
    ''' 上面分割线的颜色
    ''' </summary>
    Private _BSTopLineColor As Color = Color.FromArgb(232, 232, 232)

    ''' <summary>
    ''' Y coordinate, in client pixels, of the horizontal rule that OnPaint draws across the full
    ''' width.
    ''' </summary>
    Private _TopLineHeight As Integer = 35


    ''' <summary>
    ''' Pen width of that rule; OnPaint draws the rule only when this is above 0, so the default
    ''' hides it.
    ''' </summary>
    Private _TopLinewidth As Integer = 0

    ''' <summary>
    ''' 文字颜色
    ''' </summary>
    Private _BSTextColor As Color = Color.FromArgb(&H66, &H66, &H66)


    ''' <summary>
    ''' 字体
    ''' </summary>
    Private _BSTextFont As New Font(Localization.GetStr1118, 10, FontStyle.Bold)

    ''' <summary>
    ''' 标签
    ''' </summary>
    Private _BSText As String = ""

    ''' <summary>
    ''' 图标
    ''' </summary>
    Private _BSIcoImage As Bitmap

    ''' <summary>
    ''' 图标大小
    ''' </summary>
    Private _BSIcoSize As New Size(16, 16)

    ''' <summary>
    ''' 偏移量
    ''' </summary>
    Private _Offset As Point = New Point(15, 15)


    ''' <summary>
    ''' 单边边框颜色
    ''' </summary>
    Private _BSSegmentingLineColor As Color = Color.FromArgb(220, 220, 220)

    ''' <summary>
    ''' 顶部边框
    ''' </summary>
    Private _BSFrameTop As Boolean = False

    ''' <summary>
    ''' 底部边框
    ''' </summary>
    Private _BSFrameButton As Boolean = False


    ''' <summary>
    ''' 左边边框
    ''' </summary>
    Private _BSFrameLeft As Boolean = False

    ''' <summary>
    ''' 右边边框
    ''' </summary>
    Private _BSFrameRight As Boolean = False


    ''' <summary>
    ''' 实线和虚线控制.
    ''' </summary>
    Private _dottedline As Boolean = False

    ''' <summary>
    ''' UserPaint with AllPaintingInWmPaint and double buffering makes OnPaint the only painter and
    ''' avoids flicker, ResizeRedraw repaints the whole panel on resize because every shape depends
    ''' on Width and Height, and SupportsTransparentBackColor lets BackColor take alpha.
    ''' </summary>
    Public Sub New()
      SetStyle(ControlStyles.UserPaint, True)
      SetStyle(ControlStyles.AllPaintingInWmPaint, True)
      SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
      SetStyle(ControlStyles.DoubleBuffer, True)
      SetStyle(ControlStyles.ResizeRedraw, True)
      SetStyle(ControlStyles.SupportsTransparentBackColor, True)
      Me.UpdateStyles()
    End Sub


    ''' <summary>
    ''' Each child gets a MouseLeave handler, so leaving a child straight to the outside of the
    ''' panel can still raise the panel's own MouseLeave.
    ''' </summary>
    Protected Overrides Sub OnControlAdded(ByVal e As System.Windows.Forms.ControlEventArgs)
      Dim sc As Control = e.Control
      AddHandler sc.MouseLeave, New EventHandler(AddressOf SubControlLeave)
      MyBase.OnControlAdded(e)
    End Sub

    Protected Overrides Sub OnControlRemoved(ByVal e As System.Windows.Forms.ControlEventArgs)
      ' A child taken out of the panel no longer raises the panel's MouseLeave.
      RemoveHandler e.Control.MouseLeave, New EventHandler(AddressOf SubControlLeave)
      MyBase.OnControlRemoved(e)
    End Sub

    ''' <summary>
    ''' MousePosition is in screen coordinates, so the client rectangle is converted to screen
    ''' first; moving from the panel onto a child keeps the pointer inside that rectangle, and the
    ''' event is swallowed.
    ''' </summary>
    Protected Overrides Sub OnMouseLeave(ByVal e As System.EventArgs)
      If RectangleToScreen(ClientRectangle).Contains(MousePosition) = False Then
        MyBase.OnMouseLeave(e)
      End If
    End Sub


  ''' <summary>
  ''' Runs when the pointer leaves any child and applies the same screen-rectangle test, calling the
  ''' base MouseLeave directly so the panel reports a leave only when the pointer is really outside
  ''' it.
  ''' </summary>
  Public Sub SubControlLeave(ByVal sender As Object, ByVal e As System.EventArgs)
    If RectangleToScreen(ClientRectangle).Contains(MousePosition) = False Then
      MyBase.OnMouseLeave(e)
    End If
  End Sub

    <Description("圆角值"), Category("DALNONIX"), DefaultValue(1)> _
    Public Property CornerRadius() As Integer
        Get
            Return _CornerRadius
        End Get
        Set(ByVal value As Integer)


            ' Negative values are stored as 0, for example -3 becomes 0 while 5 stays 5.
            _CornerRadius = If(value > 0, value, 0)
            Invalidate()
        End Set
    End Property


    <Category("DALNONIX"), Description("背景色1"), DefaultValue(GetType(Color), "White")> _
    Public Property BackBeginColor() As Color
        Get
            Return _BackBeginColor
        End Get
        Set(ByVal value As Color)
            _BackBeginColor = value
            Invalidate()
        End Set
    End Property


    <Category("DALNONIX"), DefaultValue(GetType(Color), "White"), Description("背景色2")> _
    Public Property BackEndColor() As Color
        Get
            Return _BackEndColor
        End Get
        Set(ByVal value As Color)
            _BackEndColor = value
            Invalidate()
        End Set
    End Property


    <Description("边框宽度，若为0则无边框"), Category("DALNONIX"), DefaultValue(0)> _
    Public Property BorderWidth() As Integer
        Get
            Return _BorderWidth
        End Get
        Set(ByVal value As Integer)
            ' Clamped like CornerRadius, for example -2 becomes 0, which turns the border drawing
            ' in OnPaint off.
            _BorderWidth = If(value > 0, value, 0)
            Invalidate()
        End Set
    End Property


    <Category("DALNONIX"), Description("边框颜色")> _
    Public Property BorderColor() As Color
        Get
            Return _BorderColor
        End Get
        Set(ByVal value As Color)
            _BorderColor = value
            Invalidate()
        End Set
    End Property


    <Category("DALNONIX"), Description("线条高度"), Browsable(True), DefaultValue(35)> _
    Public Property BSTopLineHeight() As Integer
        Get
            Return _TopLineHeight
        End Get
        Set(ByVal value As Integer)
            ' Not clamped: a value below 0 or beyond Height puts the rule outside the visible
            ' area.
            _TopLineHeight = value
            Invalidate()
        End Set
    End Property


    <Category("DALNONIX"), Description("线条宽度"), Browsable(True), DefaultValue(0)> _
    Public Property BSTopLinewidth() As Integer
        Get
            Return _TopLinewidth
        End Get
        Set(ByVal value As Integer)
            _TopLinewidth = value
            Invalidate()
        End Set
    End Property


    <Category("DALNONIX"), Description("顶部线条颜色"), Browsable(True)> _
    Public Property BSTopLineColor() As Color
      Get
        Return _BSTopLineColor
      End Get
      Set(ByVal value As Color)
        _BSTopLineColor = value
        Invalidate()
      End Set
    End Property


    ''' <summary>
    ''' Top-left point of the icon in client pixels; the caption's position is also computed from
    ''' it.
    ''' </summary>
    <Category("DALNONIX"), DefaultValue(GetType(Point), "15,15"), Description("控件内部的偏移量"), Browsable(True)> _
    Public Property Offset() As Point
      Get
        Return _Offset
      End Get
      Set(ByVal value As Point)
        _Offset = value
        Invalidate()
      End Set
    End Property

    <Category("DALNONIX"), Description("图标")> _
    Public Property BSIcoImage() As Bitmap
        Get
            Return _BSIcoImage
        End Get
        Set(ByVal value As Bitmap)
            If value IsNot Nothing Then
                _BSIcoImage = value
            Else
                _BSIcoImage = Nothing
            End If
            Invalidate()
        End Set
    End Property

    <Category("DALNONIX"), Description("显示文字"), Browsable(True)> _
    Public Property BSText() As String
        Get
            Return _BSText
        End Get
        Set(ByVal value As String)
            _BSText = value
            Invalidate()
        End Set
    End Property

    <Category("DALNONIX"), Description("字体"), Browsable(True)> _
    Public Property BSTextFont() As Font
        Get
            Return _BSTextFont
        End Get
        Set(ByVal value As Font)
            _BSTextFont = value
            Invalidate()
        End Set
    End Property

    <Category("DALNONIX"), Description("字体颜色"), Browsable(True)> _
    Public Property BSTextColor() As Color
        Get
            Return _BSTextColor
        End Get
        Set(ByVal value As Color)
            _BSTextColor = value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' The icon is scaled to this size whatever the bitmap's own size, and its width also pushes
    ''' the caption to the right.
    ''' </summary>
    <Category("DALNONIX"), Description("图标大小")> _
    Public Property BSIcoSize() As Size
        Get
            Return _BSIcoSize
        End Get
        Set(ByVal value As Size)
            _BSIcoSize = value
            Invalidate()
        End Set
    End Property

    <Category("DALNONIX"), Browsable(True)> _
    Public Property BSFrameRight() As Boolean
        Get
            Return _BSFrameRight
        End Get
        Set(ByVal value As Boolean)
            _BSFrameRight = value
            Invalidate()
        End Set
    End Property

    <Category("DALNONIX"), Browsable(True)> _
    Public Property BSFrameLeft() As Boolean
        Get
            Return _BSFrameLeft
        End Get
        Set(ByVal value As Boolean)
            _BSFrameLeft = value
            Invalidate()
        End Set
    End Property

    <Category("DALNONIX"), Browsable(True)> _
    Public Property BSFrameButton() As Boolean
        Get
            Return _BSFrameButton
        End Get
        Set(ByVal value As Boolean)
            _BSFrameButton = value
            Invalidate()
        End Set
    End Property

    <Category("DALNONIX"), Browsable(True)> _
    Public Property BSFrameTop() As Boolean
        Get
            Return _BSFrameTop
        End Get
        Set(ByVal value As Boolean)
            _BSFrameTop = value
            Invalidate()
        End Set
    End Property

    <Category("DALNONIX"), Description("单边边框颜色"), Browsable(True)> _
    Public Property BSSegmentingLineColor() As Color
        Get
            Return _BSSegmentingLineColor
        End Get
        Set(ByVal value As Color)
            _BSSegmentingLineColor = value
            Invalidate()
        End Set
    End Property

    <Category("DALNONIX"), Description("虚线."), Browsable(True), DefaultValue(GetType(Boolean), "False")> _
    Public Property DottedLine() As Boolean
        Get
            Return _dottedline
        End Get
        Set(ByVal value As Boolean)
            _dottedline = value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Shadows the inherited property and hides it from the designer; a setting made through a
    ''' BSPanel reference goes to this new property, not to Panel's.
    ''' </summary>
    <Browsable(False)> _
    Public Shadows Property BorderStyle() As System.Windows.Forms.BorderStyle


  Protected Overrides Sub OnPaint(e As PaintEventArgs)

		' Paints in layers: background, top rule, border, icon, caption, edge lines, and then the
		' base call, so later layers cover earlier ones.
		Dim g As Graphics = e.Graphics

		GDIHelper.InitializeGraphics(g)

		Dim bc As New GradientColor(_BackBeginColor, _BackEndColor, Nothing, Nothing)
		' Width and height are one less than the control so the rounded outline ends on the last
		' visible pixel column and row instead of one pixel outside.
		Dim r As New Rectangle(0, 0, Me.Size.Width - 1, Me.Size.Height - 1)
    Dim rf As RoundRectangle = New RoundRectangle(r, New CornerRadius(_CornerRadius))
    GDIHelper.FillRectangle(g, rf, bc)

    ' The rule runs from x 0 to Width at y BSTopLineHeight, for example at y 35 with the defaults
    ' once a width is set.
    If BSTopLinewidth > 0 Then
      Dim p As New Pen(Me.BSTopLineColor, BSTopLinewidth)

      g.DrawLine(p, New Point(0, Me.BSTopLineHeight), New Point(Me.Width, Me.BSTopLineHeight))
      p.Dispose()
    End If


		' Rectangle is a structure, so the changes below leave the rectangle already given to the
		' background fill as it was.
		If _BorderWidth > 0 Then
			' Moves the outline inward so a thick pen stays inside the control, for example a
			' 100x50 panel with BorderWidth 3 turns (0,0,99,49) into (2,2,96,46).
			r.X += _BorderWidth - 1
			r.Y += _BorderWidth - 1

			r.Width -= _BorderWidth
			r.Height -= _BorderWidth

      ' DottedLine picks DrawPathBorderXuXian, otherwise DrawPathBorder draws the same rounded
      ' rectangle with the same color and width.
      If Me.DottedLine Then

        GDIHelper.DrawPathBorderXuXian(g, New RoundRectangle(r, New CornerRadius(_CornerRadius)), _BorderColor, BorderWidth)
      Else
        GDIHelper.DrawPathBorder(g, New RoundRectangle(r, New CornerRadius(_CornerRadius)), _BorderColor, BorderWidth)
      End If

		End If

		' ICO
		Dim icoSz As Size = BSIcoSize
		' No image means no icon, but the caption below still leaves room for an icon of
		' BSIcoSize.
		If _BSIcoImage IsNot Nothing Then
			Dim os As Point = Offset
			g.DrawImage(_BSIcoImage, New Rectangle(os.X, os.Y, icoSz.Width, icoSz.Height))
		End If

		' Text
		Dim h As Integer = 60
    ' A 60-pixel-high box centred on the icon: with a 16x16 icon at offset (15,15) it starts at x
    ' 16+15+10=41 and y CInt(15+8-30)=-7, so the centred text line lies at y 23, level with the
    ' icon's centre.
    Dim rTxt As Rectangle = New Rectangle(icoSz.Width + Offset.X + 10, CInt(Offset.Y + icoSz.Height / 2 - h / 2), Me.Width, h)

		Dim sf As New StringFormat()

    sf.Alignment = StringAlignment.Near  '文字水平对齐方式
    sf.LineAlignment = StringAlignment.Center  '文字行对齐方式
		Dim bsb As New SolidBrush(BSTextColor)
    g.DrawString(BSText, BSTextFont, bsb, rTxt, sf)
    bsb.Dispose()
    sf.Dispose()


    ' The edge lines use 1-pixel pens at row 0, row Height-1, column 0 or column Width-1, so each
    ' lands on the outermost visible pixel and is drawn over the background, the border and the
    ' caption.
    If BSFrameTop Then
        Dim p1 As New Point(0, 0)

        Dim p2 As Point = New Point(Me.Width - 1, 0)
      Dim pen1 As New Pen(Me.BSSegmentingLineColor, 1)

      e.Graphics.DrawLine(pen1, p1, p2)
      pen1.Dispose()

    End If


    If Me.BSFrameButton Then
      Dim p1 As New Point(0, Me.Height - 1)

      Dim p2 As Point = New Point(Me.Width - 1, Me.Height - 1)

      Dim pen1 As New Pen(Me.BSSegmentingLineColor, 1)

      e.Graphics.DrawLine(pen1, p1, p2)
      pen1.Dispose()
    End If


    If Me.BSFrameLeft Then

      Dim p1 As New Point(0, 0)

      Dim p2 As Point = New Point(0, Me.Height - 1)

      Dim pen1 As New Pen(Me.BSSegmentingLineColor, 1)

      e.Graphics.DrawLine(pen1, p1, p2)
      pen1.Dispose()
    End If


    ' Uses the same pen and color as the other three edges; any mix of the four flags may be on at
    ' once.
    If Me.BSFrameRight Then

      Dim p1 As New Point(Me.Width - 1, 0)

      Dim p2 As Point = New Point(Me.Width - 1, Me.Height - 1)

      Dim pen1 As New Pen(Me.BSSegmentingLineColor, 1)

      e.Graphics.DrawLine(pen1, p1, p2)
      pen1.Dispose()
    End If

    ' Paint handlers run last, after the panel has drawn itself, so what they draw stays on top.
    MyBase.OnPaint(e)

  End Sub

End Class



End Namespace
