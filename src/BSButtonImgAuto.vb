Imports System.ComponentModel
Imports System.Drawing.Imaging

''' <summary>
''' An image button: BSIcoImageLeft is drawn centred at BSIcoSizeLeft and moved by BSOffset, at
''' BSpacity while the mouse is away and fully opaque while it is over the button, when a 1-pixel
''' border in HeightLightBolorColor is drawn too.
''' </summary>
<ToolboxBitmap(GetType(Button)), DefaultEvent("Click"), Description("图片按钮控件")> _
Public Class BSButtonImgAuto
    Inherits Control

    ''' <summary>
    ''' With no image, OnPaint draws only the hover border.
    ''' </summary>
    Private _BSIcoImageLeft As Bitmap
    Private _BSIcoSizeLeft As Size = New Size(16, 16)
    Private _BSIsJiaoDian As Boolean = False
    Private _BSOffset As Point = New Point(0, 0)
    ''' <summary>
    ''' BSpacity scales the icon's alpha while the mouse is away: 1 draws it fully opaque and 0
    ''' hides it.
    ''' </summary>
    Private _BSpacity As Double = 1
    ''' <summary>
    ''' Transparent by default, so the hover border cannot be seen until a colour is set.
    ''' </summary>
    Private _HeightLightBolorColor As Color = Color.Transparent

    ''' <summary>
    ''' ResizeRedraw repaints the whole control on resize, so the centred icon is placed again;
    ''' SupportsTransparentBackColor allows a Transparent BackColor.
    ''' </summary>
    Public Sub New()
        SetStyle(ControlStyles.UserPaint, True)
        SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        SetStyle(ControlStyles.ResizeRedraw, True)
    End Sub

    Public Sub New(ByVal container As IContainer)
        ' MyClass.New runs this class's parameterless constructor, so the paint styles are set
        ' before the control joins the container.
        MyClass.New()
        ' Adding to the container lets the designer's container dispose this control.
        If container IsNot Nothing Then
            container.Add(Me)
        End If
    End Sub

    <Category("BS"), Description("图标")> _
    Public Property BSIcoImageLeft() As Bitmap
        Get
            Return _BSIcoImageLeft
        End Get
        Set(ByVal value As Bitmap)
            _BSIcoImageLeft = value
            Invalidate()
        End Set
    End Property

    <Category("BS"), Description("图标大小")> _
    Public Property BSIcoSizeLeft() As Size
        Get
            Return _BSIcoSizeLeft
        End Get
        Set(ByVal value As Size)
            _BSIcoSizeLeft = value
            Invalidate()
        End Set
    End Property

    <Category("BS"), Description("鼠标是否在按钮上"), DefaultValue(False)> _
    Public Property BSIsJiaoDian() As Boolean
        Get
            Return _BSIsJiaoDian
        End Get
        Set(ByVal value As Boolean)
            _BSIsJiaoDian = value
            Invalidate()
        End Set
    End Property

    <Category("BS"), Description("内部的偏移量"), DefaultValue(GetType(Point), "0,0")> _
    Public Property BSOffset() As Point
        Get
            Return _BSOffset
        End Get
        Set(ByVal value As Point)
            _BSOffset = value
            Invalidate()
        End Set
    End Property

    <Category("BS"), Description("鼠标不在按钮上时图标的不透明度")> _
    Public Property BSpacity() As Double
        Get
            Return _BSpacity
        End Get
        Set(ByVal value As Double)
            _BSpacity = value
            Invalidate()
        End Set
    End Property

    <Category("BS"), Description("鼠标在按钮上时的边框颜色")> _
    Public Property HeightLightBolorColor() As Color
        Get
            Return _HeightLightBolorColor
        End Get
        Set(ByVal value As Color)
            _HeightLightBolorColor = value
            Invalidate()
        End Set
    End Property

    Private Sub BSButtonImgAuto_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles Me.MouseEnter
        ' The handlers set the property, not the field, so the change also invalidates; code can
        ' set BSIsJiaoDian itself to show the hover look without the mouse.
        BSIsJiaoDian = True
    End Sub

    Private Sub BSButtonImgAuto_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles Me.MouseLeave
        BSIsJiaoDian = False
    End Sub

    ''' <summary>
    ''' As on a Button, the second of two quick clicks is a Click too.
    ''' </summary>
    Protected Overrides Sub OnDoubleClick(ByVal e As EventArgs)
        ' OnClick runs before the base call, so Click handlers run first and DoubleClick is still
        ' raised afterwards.
        OnClick(e)
        MyBase.OnDoubleClick(e)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        If _BSIcoImageLeft IsNot Nothing Then
            ' The icon is centred with integer division and then shifted. Example: in a 40 by 30
            ' control, a 16 by 16 icon with BSOffset (2, 0) goes to x = 24 \ 2 + 2 = 14 and y = 14
            ' \ 2 = 7.
            Dim r As New Rectangle((Width - BSIcoSizeLeft.Width) \ 2 + BSOffset.X, (Height - BSIcoSizeLeft.Height) \ 2 + BSOffset.Y, BSIcoSizeLeft.Width, BSIcoSizeLeft.Height)
            BS.CG.WindowUI.GDIHelper.InitializeGraphics(e.Graphics)
            Using attributes As New ImageAttributes()
                ' A new ColorMatrix is the identity, so only Matrix33, the alpha scale, changes.
                ' For example, a BSpacity of 0.5 halves each pixel's alpha while the mouse is
                ' away.
                attributes.SetColorMatrix(New ColorMatrix() With {.Matrix33 = CSng(If(BSIsJiaoDian, 1, BSpacity))})
                ' The whole source bitmap is scaled into r, whatever its own size.
                e.Graphics.DrawImage(_BSIcoImageLeft, r, 0, 0, _BSIcoImageLeft.Width, _BSIcoImageLeft.Height, GraphicsUnit.Pixel, attributes)
            End Using
        End If
        If BSIsJiaoDian Then
            Using pen As New Pen(HeightLightBolorColor, 1)
                ' Width - 1 and Height - 1 keep the 1-pixel border inside the control.
                e.Graphics.DrawRectangle(pen, 0, 0, Width - 1, Height - 1)
            End Using
        End If
        ' The base call comes after the icon and border, so Paint handlers draw on top of them.
        MyBase.OnPaint(e)
    End Sub
End Class
