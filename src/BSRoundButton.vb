' Draws a round, animated button on a Panel. The layers are a gradient ring, seven translucent
' spots, an inner solid disc, an optional centred image and a caption, all painted by
' SurroundingSub from the Paint event. Entering or pressing the mouse resets the spots through
' intload and starts Timer1 and Timer2. Timer1 eases SideWidth between 20 and 14 to grow or shrink
' the ring, while Timer2 first bounces the spots and then fades them. Both timers steer by the
' shared flag fangxiang, Timer2 also by the shared counter jishu, and every tick ends in
' Invalidate so the next paint shows the new state.
Option Explicit On
Option Strict On

Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Text
Imports System.ComponentModel
Imports DalnoNix.BS.CG.WindowUI

 
''' <summary>
''' Inherits Panel, so it can host child controls; OnControlAdded routes their MouseLeave back into
''' this control.
''' </summary>
<ToolboxBitmap(GetType(System.Windows.Forms.Button)), _
DefaultEvent("Click"), _
Description("示例按钮控件"), _
ToolboxItem(True)> _
Public Class BSRoundButton
    Inherits System.Windows.Forms.Panel

    ''' <summary>
    ''' Margin of the outer gradient disc: its top is SideWidth and its diameter is Height -
    ''' 2*SideWidth. Timer1 moves it one pixel per tick between 14 and 20, so a smaller value means
    ''' a larger ring.
    ''' </summary>
    Dim SideWidth As Single = 20
    Dim mSideWidth As Single = 20
    ''' <summary>
    ''' Fixed margin that sizes the inner disc and centres the image; on the default 180x180 control
    ''' it gives a disc 116 pixels wide.
    ''' </summary>
    Dim OffSideWidth As Single = 32
    ''' <summary>
    ''' Shared by both timers. True makes Timer1 shrink SideWidth and Timer2 move the spots; False
    ''' makes Timer1 grow SideWidth back and Timer2 fade the spots. MouseEnter and MouseDown set it
    ''' True; MouseLeave and the bounce count in Timer2 set it False.
    ''' </summary>
    Dim fangxiang As Boolean = True
    ''' <summary>
    ''' State of one spot: weizhi is its top-left corner, x and y its movement per tick, msize its
    ''' size and mtouming the alpha it is drawn with, kept from 0 to 255.
    ''' </summary>
    Structure SpotList
        Dim qidian As PointF
        Dim weizhi As PointF
        Dim x, y As Single
        Dim msize As Size
        Dim mtouming As Integer
    End Structure

#Region "属性"
    ''' <summary>
    ''' Colour of the inner disc; SurroundingSub uses it for both the centre and the edge of the
    ''' brush, so the disc comes out in one colour.
    ''' </summary>
    <System.ComponentModel.Category("图片设置"), _
        Description("圆形颜色."), DefaultValue(GetType(Color), "255,255,255,255"), Browsable(True)> _
    Public Property BSBackColor() As Color

        Get
            Return _backcolor
        End Get
        Set(ByVal value As Color)
            ' Invalidate only queues a repaint, so the value stored on the next line is in place
            ' before Paint reads it.
            If _backcolor <> value Then
                Me.Invalidate()
            End If
            _backcolor = value
        End Set
    End Property
    ''' <summary>
    ''' The outer ring fades from this colour fully opaque at its centre to fully transparent at its
    ''' edge, and each spot uses its RGB with the spot's own alpha.
    ''' </summary>
    <Browsable(True),
       DefaultValue(GetType(Color), "255,255,255,255"),
       Description("背景渐变颜色."),
       Category("图片设置")>
    Public Property BSBackSmoothColor() As Color
        Get
            Return _backSmoothcolor
        End Get
        Set(ByVal value As Color)
            If _backSmoothcolor <> value Then '如果值改变
                Me.Invalidate()
            End If
            _backSmoothcolor = value
        End Set
    End Property
    ''' <summary>
    ''' Drawn over the inner disc; when it is Nothing the image step is skipped. The repaint is
    ''' requested even when the same image is set again.
    ''' </summary>
    <System.ComponentModel.Category("图片设置"), _
        Description("图片"), Browsable(True)> _
    Public Property BSImage() As Image
        Get
            Return _Image
        End Get
        Set(ByVal value As Image)
            Me.Invalidate()
            _Image = value
        End Set
    End Property
    ''' <summary>
    ''' Reads and writes its own field rather than the Panel's layout, and selects how
    ''' SurroundingSub places and sizes BSImage.
    ''' </summary>
    <System.ComponentModel.Description("图像布局"), _
      System.ComponentModel.Category("图片设置"), _
      Browsable(True)> _
    Public Property BackgroundImageLayout() As System.Windows.Forms.ImageLayout
        Get
            Return Me._BackgroundImageLayout
        End Get
        Set(ByVal value As System.Windows.Forms.ImageLayout)
            Me.Invalidate()
            Me._BackgroundImageLayout = value
        End Set
    End Property
    ''' <summary>
    ''' SurroundingSub overwrites this on every paint while an image is set, so a value set from
    ''' outside does not last. Because the setter invalidates on change, a recomputed position
    ''' queues one more repaint, and once the value is equal no further repaint follows.
    ''' </summary>
    <System.ComponentModel.Description("位置."), _
         Browsable(True), _
         System.ComponentModel.Category("图片设置"), _
         System.ComponentModel.DefaultValue(GetType(Point), "0,0")> _
    Public Property BSPosition() As PointF
        Get
            Return _position
        End Get
        Set(ByVal value As PointF)
            If _position <> value Then
                Me.Invalidate()
            End If
            _position = value
        End Set
    End Property
    ''' <summary>
    ''' Used to centre and draw the image only for the None and Tile layouts; the other layouts use
    ''' the image's own size.
    ''' </summary>
    <System.ComponentModel.Description("大小."), _
       Browsable(True), _
       System.ComponentModel.Category("图片设置"), _
      System.ComponentModel.DefaultValue(GetType(Size), "120,45")> _
    Public Property BSSize() As Size
        Get
            Return _size
        End Get
        Set(ByVal value As Size)
            If _size <> value Then
                Me.Invalidate()
            End If
            _size = value
        End Set
    End Property
    <System.ComponentModel.Description("字体."), _
     System.ComponentModel.Category("文本设置"), _
     System.ComponentModel.DefaultValue(GetType(Drawing.Font), "宋体"), _
     Browsable(True)> _
    Public Property BSFont() As Drawing.Font
        Get
            Return _font
        End Get
        Set(ByVal value As Drawing.Font)
            Me.Invalidate()
            _font = value
        End Set
    End Property
    <System.ComponentModel.Category("文本设置"), _
     System.ComponentModel.DefaultValue(GetType(Boolean), "255, 0, 0, 0"), _
     Description("字体颜色."), _
     Browsable(True)> _
    Public Property BSFontColor() As Color
        Get
            Return _FontColor
        End Get
        Set(ByVal value As Color)
            If _FontColor <> value Then
                Me.Invalidate() '重绘
            End If
            _FontColor = value
        End Set
    End Property
    ''' <summary>
    ''' Unlike most setters here, this one stores the value first and requests the repaint only when
    ''' the value changes.
    ''' </summary>
    <System.ComponentModel.Category("文本设置"), _
    Description("水平对齐方式."), _
    System.ComponentModel.DefaultValue(GetType(StringAlignment), "Center"), _
    Browsable(True)> _
    Public Property BSAlignment() As StringAlignment
        Get
            Return _Alignment
        End Get
        Set(ByVal value As StringAlignment)
            If _Alignment <> value Then
                _Alignment = value
                Me.Invalidate()
            End If
        End Set
    End Property
    <System.ComponentModel.Category("文本设置"), _
        Description("垂直对齐方式."), _
         System.ComponentModel.DefaultValue(GetType(StringAlignment), "Center"), _
           Browsable(True)> _
    Public Property BSLineAlignment() As StringAlignment
        Get
            Return _LineAlignment
        End Get
        Set(ByVal value As StringAlignment)
            If _LineAlignment <> value Then
                _LineAlignment = value
                Me.Invalidate()
            End If
        End Set
    End Property
    ''' <summary>
    ''' Drawn over the whole client rectangle, on top of the discs and the image.
    ''' </summary>
    <System.ComponentModel.Description("固定文本."), _
    System.ComponentModel.DefaultValue(GetType(String), "输入文本"), _
    Browsable(True), _
    System.ComponentModel.Category("文本设置")> _
    Public Property BSTxt() As String
        Get
            Return _Txt
        End Get
        Set(ByVal value As String)
            If _Txt <> value Then
                Me.Invalidate() '重绘
            End If
           _Txt = value
        End Set
    End Property
    ''' <summary>
    ''' intload turns this into each spot's x and y, so a new value takes effect only at the next
    ''' MouseEnter or MouseDown and not on spots already moving.
    ''' </summary>
    <Description("速度."), Category("图片设置"), DefaultValue(GetType(Single), "2"), Browsable(True)> _
    Public Property BSSpeed() As Single
        Get
            Return _speed
        End Get
        Set(ByVal value As Single)
            If _speed <> value Then
                Me.Invalidate()
            End If
            _speed = value
        End Set
    End Property
#End Region
#Region "私有变量"
    Private _backcolor As Color = Color.FromArgb(255, 255, 255, 255) '背景颜色
    Private _backSmoothcolor As Color = Color.FromArgb(255, 255, 255, 255) '背景颜色
    Private _Image As Image '控件图片
    Private _BackgroundImageLayout As ImageLayout = ImageLayout.Center
    Private _position As PointF  '位置
    Private _size As Size '大小
    Private _font As Drawing.Font = New Drawing.Font("微软雅黑", 9)  '字体
    Private _FontColor As Color = Color.FromArgb(255, 0, 0, 0) '字体颜色
    Private _Alignment As StringAlignment = StringAlignment.Center  '水平对齐方式
    Private _LineAlignment As StringAlignment = StringAlignment.Center '垂直对齐方式
    Private _Txt As String = "输入文本" '固定文本
    ''' <summary>
    ''' Spot speed per tick; at 8, a spot heading at 15 degrees moves about 7.73 pixels right and
    ''' 2.07 pixels down each tick.
    ''' </summary>
    Private _speed As Single = 8

    ''' <summary>
    ''' The upper bound is 6, so there are seven spots. Timer2_Tick counts up to this length.
    ''' </summary>
    Dim mySpotList(6) As SpotList
#End Region

    ''' <summary>
    ''' MyClass.New runs this class's parameterless constructor first, so styles, size and spots are
    ''' set up before the control joins the container.
    ''' </summary>
    <DebuggerNonUserCode()>
    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        MyClass.New()

        'Required for Windows.Forms Class Composition Designer support
        If (container IsNot Nothing) Then
            container.Add(Me)
        End If

    End Sub

    '======
    '控件事件
    '=====

    Protected Overrides Sub OnControlAdded(ByVal e As System.Windows.Forms.ControlEventArgs)

        ' Each child's MouseLeave goes to SubControlLeave, so moving from a child straight to the
        ' outside still raises this control's MouseLeave.
        With e.Control
            AddHandler .MouseLeave, AddressOf SubControlLeave
        End With

        MyBase.OnControlAdded(e)
    End Sub

    Protected Overrides Sub OnControlRemoved(ByVal e As System.Windows.Forms.ControlEventArgs)
        ' A child taken out of the control no longer forwards its leave here.
        RemoveHandler e.Control.MouseLeave, AddressOf SubControlLeave
        MyBase.OnControlRemoved(e)
    End Sub

    ''' <summary>
    ''' The base raises MouseLeave only when the cursor is outside this control's screen rectangle.
    ''' Moving from the panel onto one of its children is not passed on, so the leave animation does
    ''' not start.
    ''' </summary>
    Protected Overrides Sub OnMouseLeave(ByVal e As System.EventArgs)
        If Me.RectangleToScreen(Me.ClientRectangle).Contains(Control.MousePosition) = False Then
            MyBase.OnMouseLeave(e)
        End If
    End Sub

    ''' <summary>
    ''' Applies the same test as OnMouseLeave when a child reports its leave, then calls the base
    ''' directly, which raises this control's MouseLeave and runs BSRoundButton_MouseLeave.
    ''' </summary>
    Public Sub SubControlLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.RectangleToScreen(Me.ClientRectangle).Contains(Control.MousePosition) = False Then
            MyBase.OnMouseLeave(e)
        End If
    End Sub

    ''' <summary>
    ''' Centres each spot by its own size; an 18x18 spot on a 180x180 control goes to (81,81).
    ''' Velocity and alpha are left unchanged.
    ''' </summary>
    Private Sub BSRoundButton_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Dim moveint As Integer = 0
        For moveint = 0 To mySpotList.Length - 1
            mySpotList(moveint).weizhi = New PointF(CSng(Me.Width / 2 - mySpotList(moveint).msize.Width / 2), _
                                                    CSng(Me.Height / 2 - mySpotList(moveint).msize.Height / 2))
        Next
        Me.Invalidate()

    End Sub

    Private Sub BSRoundButton_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        SurroundingSub(e.Graphics) 'hint:图片半径渐变
    End Sub

    ''' <summary>
    ''' Paints in layers, each later one on top: the fading outer disc, the spots, the inner disc,
    ''' the image, then the caption.
    ''' </summary>
    Private Sub SurroundingSub(ByVal g As Graphics)
        ' Nothing is drawn, not even the caption, unless both dimensions exceed twice SideWidth;
        ' at SideWidth 20, a 40x40 control stays blank.
        If Me.Width > SideWidth * 2 And Me.Height > SideWidth * 2 Then
        Else
            Exit Sub
        End If
        '设定平滑模式
        g.SmoothingMode = SmoothingMode.AntiAlias
        '设定插补模式
        g.InterpolationMode = InterpolationMode.HighQualityBicubic
        '设定合成品质
        g.CompositingQuality = CompositingQuality.HighQuality

        Dim iColorBlend As Color()
        Dim path As New GraphicsPath() '路径
        ' The outer disc is a circle of diameter Height - 2*SideWidth, centred horizontally and
        ' SideWidth from the top. On 180x180, SideWidth 20 gives a 140-pixel circle at (20,20) and
        ' SideWidth 14 gives a 152-pixel circle at (14,14).
        path.AddEllipse((Me.Width - (Me.Height - SideWidth * 2)) / 2, SideWidth, Me.Height - SideWidth * 2, Me.Height - SideWidth * 2) '添加椭圆
        Dim pgb As PathGradientBrush = New PathGradientBrush(path)
        ' The centre is opaque and the only surround colour has alpha 0, so the ring fades out
        ' toward its edge.
        pgb.CenterColor = Color.FromArgb(255, Me.BSBackSmoothColor.R, Me.BSBackSmoothColor.G, Me.BSBackSmoothColor.B)
        iColorBlend = New Color() {Color.FromArgb(0, Me.BSBackSmoothColor.R, Me.BSBackSmoothColor.G, Me.BSBackSmoothColor.B)}
        pgb.SurroundColors = iColorBlend


        g.FillEllipse(pgb, (Me.Width - (Me.Height - SideWidth * 2)) / 2, SideWidth, Me.Height - SideWidth * 2, Me.Height - SideWidth * 2) '渐变

        Dim moveint As Integer = 0
        For moveint = 0 To mySpotList.Length - 1
            ' Each spot's rectangle is passed with a colour whose alpha is its mtouming. The inner
            ' disc is painted afterwards, so it covers any spot lying over it.
            GDIHelper.FillEllipse(g, New RectangleF(mySpotList(moveint).weizhi, mySpotList(moveint).msize), _
                                                          Color.FromArgb(mySpotList(moveint).mtouming, Me.BSBackSmoothColor.R, Me.BSBackSmoothColor.G, Me.BSBackSmoothColor.B))
        Next

        '画内圆
        pgb.CenterColor = Me.BSBackColor
        ' The same brush is reused with centre and edge both set to BSBackColor, which gives the
        ' inner disc a single colour.
        iColorBlend = New Color() {Me.BSBackColor}

        pgb.SurroundColors = iColorBlend

        ' The inner disc has diameter Height - 2*OffSideWidth and its top at SideWidth, so its
        ' size stays fixed while its top follows the ring. On 180x180 it is 116 wide at x 32.
        g.FillEllipse(pgb, (Me.Width - (Me.Height - OffSideWidth * 2)) / 2, SideWidth, Me.Height - OffSideWidth * 2, Me.Height - OffSideWidth * 2) '渐变
        pgb.Dispose()
        path.Dispose()

        If Me.BSImage Is Nothing Then

        Else
            ' Every layout centres the image over the inner disc: x = disc left + (diameter -
            ' width) / 2 and y = SideWidth + (diameter - height) / 2. On 180x180 at SideWidth 20,
            ' a 32x32 image in Center goes to (74,62).
            Select Case Me.BackgroundImageLayout
                Case ImageLayout.None
                    ' None and Tile centre by BSSize instead of the image's size and pass BSSize
                    ' on as the drawn size.
                    BSPosition = New PointF(CSng((Me.Width - (Me.Height - OffSideWidth * 2)) / 2 + (CInt(Me.Height - OffSideWidth * 2) - BSSize.Width) / 2), SideWidth + CInt((CInt(Me.Height - OffSideWidth * 2) - BSSize.Height) / 2))

                    GDIHelper.DrawImage(g, New Rectangle(New Point(CInt(BSPosition.X), CInt(BSPosition.Y)), Me.BSImage.Size), Me.BSImage, Me.BSSize)
                Case ImageLayout.Tile
                    BSPosition = New PointF(CSng((Me.Width - (Me.Height - OffSideWidth * 2)) / 2 + (CInt(Me.Height - OffSideWidth * 2) - BSSize.Width) / 2), SideWidth + CInt((CInt(Me.Height - OffSideWidth * 2) - BSSize.Height) / 2))
                    GDIHelper.DrawImage(g, New Rectangle(New Point(CInt(BSPosition.X), CInt(BSPosition.Y)), Me.BSImage.Size), Me.BSImage, BSSize)
                Case ImageLayout.Center
                    BSPosition = New PointF(CSng((Me.Width - (Me.Height - OffSideWidth * 2)) / 2 + (CInt(Me.Height - OffSideWidth * 2) - BSImage.Size.Width) / 2), SideWidth + CInt((CInt(Me.Height - OffSideWidth * 2) - BSImage.Size.Height) / 2))

                    GDIHelper.DrawImage(g, New Rectangle(New Point(CInt(BSPosition.X), CInt(BSPosition.Y)), Me.BSImage.Size), Me.BSImage, Me.BSImage.Size)
                Case ImageLayout.Stretch
                    BSPosition = New PointF(CSng((Me.Width - (Me.Height - OffSideWidth * 2)) / 2 + (CInt(Me.Height - OffSideWidth * 2) - BSImage.Size.Width) / 2), SideWidth + CInt((CInt(Me.Height - OffSideWidth * 2) - BSImage.Size.Height) / 2))

                    GDIHelper.DrawImage(g, New Rectangle(New Point(CInt(BSPosition.X), CInt(BSPosition.Y)), Me.BSImage.Size), Me.BSImage, Me.BSImage.Size)
                Case ImageLayout.Zoom
                    BSPosition = New PointF(CSng((Me.Width - (Me.Height - OffSideWidth * 2)) / 2 + (CInt(Me.Height - OffSideWidth * 2) - BSImage.Size.Width) / 2), SideWidth + CInt((CInt(Me.Height - OffSideWidth * 2) - BSImage.Size.Height) / 2))

                    ' Zoom uses the overload that takes no target size.
                    GDIHelper.DrawImage(g, New Rectangle(New Point(CInt(BSPosition.X), CInt(BSPosition.Y)), Me.BSImage.Size), Me.BSImage)
            End Select

        End If

        '文本
        Dim r As New Rectangle(New Point(0, 0), Me.Size)
        ' The caption is laid out against the whole client rectangle, not the disc, using the two
        ' alignment properties.
        Dim sf As New StringFormat()
        sf.Alignment = BSAlignment '水平对齐方式
        sf.LineAlignment = BSLineAlignment '垂直对齐方式
        Dim frc As New SolidBrush(Me.BSFontColor) '字体颜色
        g.DrawString(Me.BSTxt, Me.BSFont, frc, r, sf)
        frc.Dispose()
        sf.Dispose()
    End Sub



    ''' <summary>
    ''' Restarts Timer1 with the flag False so the ring shrinks back. A running Timer2 switches to
    ''' fading the spots; the count is reset only on that switch, so faded spots stay counted.
    ''' </summary>
    Private Sub BSRoundButton_MouseLeave(sender As Object, e As EventArgs) Handles Me.MouseLeave
        If fangxiang Then jishu = 0
        Timer1.Start()
        fangxiang = False
    End Sub

    ''' <summary>
    ''' Restarts the whole effect. jishu is cleared, the spots go back to the centre with their
    ''' starting alpha and fresh velocities from BSSpeed, and both timers start with the flag True
    ''' so the ring grows and the spots move.
    ''' </summary>
    Private Sub BSRoundButton_MouseEnter(sender As Object, e As EventArgs) Handles Me.MouseEnter
        jishu = 0
        intload()
        Timer1.Start()
        Timer2.Start()
        fangxiang = True
    End Sub

    ''' <summary>
    ''' Moves SideWidth one pixel per tick, toward 14 while the flag is True and toward 20
    ''' otherwise, then clamps and stops at the bound; going from 20 to 14 takes six ticks.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

        If fangxiang Then

            SideWidth -= 1
            If SideWidth <= 14 Then
                SideWidth = 14
                Timer1.Stop()
            End If
            Invalidate()
        Else
            SideWidth += 1
            If SideWidth >= 20 Then
                SideWidth = 20
                Timer1.Stop()
            End If
            Invalidate()
        End If

    End Sub

    Sub New()
        MyBase.New()

        ' 此调用是组件设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetStyle(ControlStyles.DoubleBuffer, True)   '双缓冲（消除无聊的闪烁）
        ' Each timer tick invalidates the whole control, and buffered painting shows each finished
        ' frame at once.
        SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        SetStyle(ControlStyles.AllPaintingInWmPaint, True)   ' 禁止擦除背景. 
        SetStyle(ControlStyles.UserPaint, True)
        ' The size is set before intload, so the spots start from the centre of a 180x180 control
        ' at (90,90).
        Me.Size = New System.Drawing.Size(180, 180)
        Me.Cursor = System.Windows.Forms.Cursors.Hand

        Me.UpdateStyles()
        '初始化粒子数据
        intload()
    End Sub

    ''' <summary>
    ''' Places each spot's top-left corner, not its middle, at the control's centre and gives it a
    ''' size, a starting alpha and a velocity. The velocity is BSSpeed along a fixed angle, x =
    ''' speed*cos and y = speed*sin; screen y grows downward, so 15 degrees moves right and slightly
    ''' down and 240 degrees moves left and up.
    ''' </summary>
    Private Sub intload()
        mySpotList(0).weizhi = New PointF(CSng(Me.Width / 2), CSng(Me.Height / 2))
        mySpotList(0).msize = New Size(18, 18)
        mySpotList(0).mtouming = 80
        mySpotList(0).x = CType(BSSpeed * Math.Cos(Math.PI * 15 / 180), Single)
        mySpotList(0).y = CType(BSSpeed * Math.Sin(Math.PI * 15 / 180), Single)

        mySpotList(1).weizhi = New PointF(CSng(Me.Width / 2), CSng(Me.Height / 2))
        mySpotList(1).msize = New Size(13, 13)
        mySpotList(1).mtouming = 180
        mySpotList(1).x = CType(BSSpeed * Math.Cos(Math.PI * 145 / 180), Single)
        mySpotList(1).y = CType(BSSpeed * Math.Sin(Math.PI * 145 / 180), Single)

        mySpotList(2).weizhi = New PointF(CSng(Me.Width / 2), CSng(Me.Height / 2))
        mySpotList(2).msize = New Size(8, 8)
        mySpotList(2).mtouming = 160
        mySpotList(2).x = CType(BSSpeed * Math.Cos(Math.PI * 160 / 180), Single)
        mySpotList(2).y = CType(BSSpeed * Math.Sin(Math.PI * 160 / 180), Single)

        mySpotList(3).weizhi = New PointF(CSng(Me.Width / 2), CSng(Me.Height / 2))
        mySpotList(3).msize = New Size(15, 15)
        mySpotList(3).mtouming = 50
        mySpotList(3).x = CType(BSSpeed * Math.Cos(Math.PI * 240 / 180), Single)
        mySpotList(3).y = CType(BSSpeed * Math.Sin(Math.PI * 240 / 180), Single)

        mySpotList(4).weizhi = New PointF(CSng(Me.Width / 2), CSng(Me.Height / 2))
        mySpotList(4).msize = New Size(6, 6)
        mySpotList(4).mtouming = 180
        mySpotList(4).x = CType(BSSpeed * Math.Cos(Math.PI * 285 / 180), Single)
        mySpotList(4).y = CType(BSSpeed * Math.Sin(Math.PI * 285 / 180), Single)

        mySpotList(5).weizhi = New PointF(CSng(Me.Width / 2), CSng(Me.Height / 2))
        mySpotList(5).msize = New Size(11, 11)
        mySpotList(5).mtouming = 150
        mySpotList(5).x = CType(BSSpeed * Math.Cos(Math.PI * 300 / 180), Single)
        mySpotList(5).y = CType(BSSpeed * Math.Sin(Math.PI * 300 / 180), Single)

        mySpotList(6).weizhi = New PointF(CSng(Me.Width / 2), CSng(Me.Height / 2))
        mySpotList(6).msize = New Size(9, 9)
        mySpotList(6).mtouming = 100
        mySpotList(6).x = CType(BSSpeed * Math.Cos(Math.PI * 315 / 180), Single)
        mySpotList(6).y = CType(BSSpeed * Math.Sin(Math.PI * 315 / 180), Single)
    End Sub

    ''' <summary>
    ''' Shared by both Timer2 phases: it counts bounces while the spots move and spots that reached
    ''' alpha 0 while they fade. MouseEnter, MouseDown, the switch to fading, and MouseLeave while
    ''' the flag is still True all clear it.
    ''' </summary>
    Dim jishu As Integer = 0
    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick

        If fangxiang Then
            Dim moveint As Integer = 0
            For moveint = 0 To mySpotList.Length - 1
                mySpotList(moveint).weizhi.X += mySpotList(moveint).x
                mySpotList(moveint).weizhi.Y += mySpotList(moveint).y

                ' A spot leaving the horizontal range, or otherwise the vertical range, reverses
                ' both velocity parts, so it heads back along its own path, and takes one step
                ' back inside. On a 180-wide control, an 18-wide spot at x 170 is past 162 and
                ' turns round.
                If mySpotList(moveint).weizhi.X <= 0 Or mySpotList(moveint).weizhi.X > Me.Size.Width - mySpotList(moveint).msize.Width Then
                    mySpotList(moveint).x = mySpotList(moveint).x * -1
                    mySpotList(moveint).y = mySpotList(moveint).y * -1
                    jishu += 1
                    mySpotList(moveint).weizhi.X += mySpotList(moveint).x
                    mySpotList(moveint).weizhi.Y += mySpotList(moveint).y
                ElseIf mySpotList(moveint).weizhi.Y <= 0 Or mySpotList(moveint).weizhi.Y >= Me.Size.Height - mySpotList(moveint).msize.Height Then
                    mySpotList(moveint).y = mySpotList(moveint).y * -1
                    mySpotList(moveint).x = mySpotList(moveint).x * -1
                    jishu += 1
                    mySpotList(moveint).weizhi.X += mySpotList(moveint).x
                    mySpotList(moveint).weizhi.Y += mySpotList(moveint).y

                End If

            Next
            ' In the moving phase jishu counts bounces across all seven spots, not one per spot.
            ' After as many bounces as there are spots they switch to fading. The same flag steers
            ' Timer1, so if Timer1 is still running the ring starts easing back.
            If jishu >= mySpotList.Length Then
                fangxiang = False
                jishu = 0
            End If
        Else
            Dim moveint As Integer = 0
            For moveint = 0 To mySpotList.Length - 1
                ' Spots already at 0 are skipped, so each adds to jishu only once. Alpha falls by
                ' 20 per tick and is clamped at 0: 80 takes four ticks, and 50 goes to 30, then
                ' 10, then is clamped on the third tick.
                If mySpotList(moveint).mtouming <> 0 Then
                    mySpotList(moveint).mtouming -= 20
                    If mySpotList(moveint).mtouming <= 0 Then
                        jishu += 1
                        mySpotList(moveint).mtouming = 0

                    End If
                End If
            Next

            ' Timer2 stops only once every spot has faded out.
            If jishu >= mySpotList.Length Then
                Timer2.Stop()
            End If
        End If


        ' Repaints after every tick of either phase, including the tick that stops Timer2.
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' A press restarts the effect exactly as MouseEnter does, even while it is still running.
    ''' </summary>
    Private Sub BSRoundButton_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown
        jishu = 0
        intload()
        Timer1.Start()
        Timer2.Start()
        fangxiang = True
    End Sub
End Class
