' Draws a custom button-like control with an optional left icon, a text label, an optional right
' icon, optional separator lines and optional frame edges, all repainted in the single Paint
' handler from the property fields. Every property setter stores its value and calls Invalidate,
' so any change shows on the next paint. Mouse handlers keep two pieces of state: MouseIsDown,
' which shifts icons and text by one pixel while pressed, and IsJiaoDian, which switches the
' background to BSDownColor. In check-box mode a click marks this button through MouseDownClick
' and clears the highlight of every sibling of the same type in a Panel parent, so only one stays
' selected.
Imports DalnoNix.BS.CG
Imports System.Drawing.Drawing2D
Imports System.Drawing.Design
Imports DalnoNix.BS.CG.WindowUI

''' <summary>
''' The designer attributes make Click the default event and reuse the standard Button toolbox
''' bitmap; the drawing itself comes only from the Paint handler below.
''' </summary>
<System.ComponentModel.Description("百思按钮控件")> _
<System.Drawing.ToolboxBitmap(GetType(Button))> _
<Global.System.ComponentModel.DefaultEvent("Click")> _
Public Class BSButtonIcoAndTxtAndIco

    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。

    End Sub
    ''' <summary>
    ''' Text colour used when the control is not highlighted; when highlighted it is passed with
    ''' _BSTextColorX to GDIHelper.BSColorAdd instead.
    ''' </summary>
    Private _BSTextColor As Color = System.Drawing.Color.FromArgb(0, 0, 0)
    Private _BSTextColorX As Int32 = 0
    ''' <summary>
    ''' The font family name is read from YYSettings with the key shown, at size 9; it is built once
    ''' per instance when the field initialises.
    ''' </summary>
    Private _BSTextFont As Font = New Font(YYSettings("1244"), 9)
    Private _BSText As String

    Private _BSBackColor As Color = System.Drawing.Color.FromArgb(255, 255, 255)

    ''' <summary>
    ''' Background used while IsJiaoDian is True; its default equals _BSBackColor, so hovering shows
    ''' no colour change until it is set.
    ''' </summary>
    Private _BSDownColor As Color = System.Drawing.Color.FromArgb(255, 255, 255)
    ''' <summary>
    ''' Set by MouseDown and cleared by MouseUp, and in non-check-box mode also by LostFocus; while
    ''' True, Paint shifts icons and text by (1,1).
    ''' </summary>
    Private MouseIsDown As Boolean = False

    Private _BSIcoImage As Bitmap
    ''' <summary>
    ''' Icons are drawn into a rectangle of this size, so the bitmap is scaled to it whatever its
    ''' own pixel size.
    ''' </summary>
    Private _BSIcoSize As Size = New Size(16, 16)

    Private _BSIcoImageRight As Bitmap
    Private _BSIcoSizeRight As Size = New Size(16, 16)

    Private _BSSegmentingLineColor As Color = Color.FromArgb(240, 241, 245)
    Private _BSShowSegmentingLineLeft As Boolean = False
    Private _BSShowSegmentingLineRight As Boolean = False


    ''' <summary>
    ''' Percentage of the control height used by the separator lines, kept in 0 to 100 by the
    ''' property setter.
    ''' </summary>
    Private _BSShowSegmentingLineChang As Int32 = 50

    Private _BSFrameTop As Boolean = False
    Private _BSFrameButton As Boolean = False
    Private _BSFrameLeft As Boolean = False
    Private _BSFrameRight As Boolean = False

    ''' <summary>
    ''' Added to the left icon position, and its X also moves the start of the text.
    ''' </summary>
    Private _Offset As Point = New Point(0, 0)
    ''' <summary>
    ''' Added only to the right icon position.
    ''' </summary>
    Private _OffsetRight As Point = New Point(0, 0)
    ''' <summary>
    ''' Highlight state: set on hover and on a click, cleared on mouse leave and when a sibling is
    ''' selected in check-box mode.
    ''' </summary>
    Private _IsJiaoDian As Boolean = False
    Private _IsCheckBox As Boolean = False
    ''' <summary>
    ''' Marks the button chosen in check-box mode; MouseLeave keeps the highlight while it and
    ''' BSIsCheckBox are both True, and siblings reset it on selection.
    ''' </summary>
    Public MouseDownClick As Boolean = False
    Private _BSIsJianBianBK As Boolean = False
    ''' <summary>
    ''' 控件是否是单选模式
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("BS")> _
    <System.ComponentModel.DefaultValue("False")> _
   <System.ComponentModel.Description("控件是否是单选模式")> _
    <System.ComponentModel.Browsable(true)> _
    Public Property BSIsCheckBox() As Boolean
        Get
            Return _IsCheckBox
        End Get
        Set(ByVal VALUE As Boolean)
            ' Switching the mode does not touch IsJiaoDian, MouseDownClick or any sibling; it only
            ' repaints.
            _IsCheckBox = VALUE
            Invalidate()
        End Set
    End Property
    ''' <summary>
    ''' 控件是否处于焦点状态
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
   <System.ComponentModel.Description("控件是否处于焦点状态")> _
   <System.ComponentModel.Category("BS")> _
   <System.ComponentModel.Browsable(false)> _
   <System.ComponentModel.DefaultValue("False")> _
    Public Property IsJiaoDian() As Boolean
        Get
            Return _IsJiaoDian
        End Get
        Set(ByVal VALUE As Boolean)

            _IsJiaoDian = VALUE

            Invalidate()
        End Set
    End Property
    <System.ComponentModel.Description("内部的偏移量")> _
      <System.ComponentModel.DefaultValue(GetType(Point), "0,0")> _
      <System.ComponentModel.Category("BS")> _
  <System.ComponentModel.Browsable(true)> _
    Public Property BSOffset() As System.Drawing.Point
        Get
            Return _Offset
        End Get
        Set(ByVal VALUE As System.Drawing.Point)
            _Offset = VALUE
            Invalidate()
        End Set
    End Property
    <System.ComponentModel.Category("BS")> _
<System.ComponentModel.Browsable(true)> _
<System.ComponentModel.Description("内部的偏移量")> _
<System.ComponentModel.DefaultValue(GetType(Point), "0,0")> _
    Public Property BSOffsetRight() As System.Drawing.Point
        Get
            Return _OffsetRight
        End Get
        Set(ByVal VALUE As System.Drawing.Point)
            _OffsetRight = VALUE
            Invalidate()
        End Set
    End Property

    Public Property BSFrameRight() As Boolean
        Get
            Return _BSFrameRight
        End Get
        Set(ByVal VALUE As Boolean)
            _BSFrameRight = VALUE
            Invalidate()
        End Set
    End Property
    Public Property BSFrameLeft() As Boolean
        Get
            Return _BSFrameLeft
        End Get
        Set(ByVal VALUE As Boolean)
            _BSFrameLeft = VALUE
            Invalidate()
        End Set
    End Property

    Public Property BSFrameButton() As Boolean
        Get
            Return _BSFrameButton
        End Get
        Set(ByVal VALUE As Boolean)
            _BSFrameButton = VALUE
            Invalidate()
        End Set
    End Property
    Public Property BSFrameTop() As Boolean
        Get
            Return _BSFrameTop
        End Get
        Set(ByVal VALUE As Boolean)
            _BSFrameTop = VALUE
            Invalidate()
        End Set
    End Property

    Public Property BSTextColorX() As System.Int32
        Get
            Return _BSTextColorX
        End Get
        Set(ByVal VALUE As System.Int32)
            _BSTextColorX = VALUE
            Invalidate()
        End Set
    End Property

    Public Property BSShowSegmentingLineChang() As System.Int32
        Get
            Return _BSShowSegmentingLineChang
        End Get
        Set(ByVal VALUE As System.Int32)
            ' Out-of-range values are clamped rather than rejected, for example 150 becomes 100
            ' and -5 becomes 0.
            If VALUE > 100 Then VALUE = 100
            If VALUE < 0 Then VALUE = 0
            _BSShowSegmentingLineChang = VALUE
            Invalidate()
        End Set
    End Property



    Public Property BSShowSegmentingLineRight() As Boolean
        Get
            Return _BSShowSegmentingLineRight
        End Get
        Set(ByVal VALUE As Boolean)
            _BSShowSegmentingLineRight = VALUE
            Invalidate()
        End Set
    End Property

    Public Property BSShowSegmentingLineLeft() As Boolean
        Get
            Return _BSShowSegmentingLineLeft
        End Get
        Set(ByVal VALUE As Boolean)
            _BSShowSegmentingLineLeft = VALUE
            Invalidate()
        End Set
    End Property

    Public Property BSSegmentingLineColor() As System.Drawing.Color
        Get
            Return _BSSegmentingLineColor
        End Get
        Set(ByVal VALUE As System.Drawing.Color)
            _BSSegmentingLineColor = VALUE
            Invalidate()
        End Set
    End Property


    ''' <summary>
    ''' 图标
    ''' 
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Description("图标")> _
<System.ComponentModel.Category("BS")> _
    Public Property BSIcoImage() As System.Drawing.Bitmap
        Get
            Return _BSIcoImage
        End Get
        Set(ByVal VALUE As System.Drawing.Bitmap)
            ' Setting Nothing removes the icon; Paint skips drawing it and leaves the text
            ' position unchanged.
            If VALUE Is Nothing Then
                _BSIcoImage = Nothing
            Else
                _BSIcoImage = VALUE
            End If
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' 图标大小
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Description("图标大小")> _
  <System.ComponentModel.Category("BS")> _
    Public Property BSIcoSize() As System.Drawing.Size
        Get
            Return _BSIcoSize
        End Get
        Set(ByVal VALUE As System.Drawing.Size)
            _BSIcoSize = VALUE
            Invalidate()
        End Set
    End Property
    <System.ComponentModel.Category("BS")> _
    <System.ComponentModel.Description("图标")> _
   Public Property BSIcoImageRight() As System.Drawing.Bitmap
        Get
            Return _BSIcoImageRight
        End Get
        Set(ByVal VALUE As System.Drawing.Bitmap)
            If VALUE Is Nothing Then
                _BSIcoImageRight = Nothing
            Else
                _BSIcoImageRight = VALUE
            End If

            Invalidate()
        End Set
    End Property
    <System.ComponentModel.Description("图标大小")> _
  <System.ComponentModel.Category("BS")> _
    Public Property BSIcoSizeRight() As System.Drawing.Size
        Get
            Return _BSIcoSizeRight
        End Get
        Set(ByVal VALUE As System.Drawing.Size)
            _BSIcoSizeRight = VALUE
            Invalidate()
        End Set
    End Property
    Public Property BSText() As String
        Get
            Return _BSText
        End Get
        Set(ByVal VALUE As String)
            _BSText = VALUE
            Invalidate()
        End Set
    End Property
    Public Property BSTextFont() As System.Drawing.Font
        Get
            Return _BSTextFont
        End Get
        Set(ByVal VALUE As System.Drawing.Font)
            _BSTextFont = VALUE
            Invalidate()
        End Set
    End Property
    Public Property BSTextColor() As System.Drawing.Color
        Get
            Return _BSTextColor
        End Get
        Set(ByVal VALUE As System.Drawing.Color)
            _BSTextColor = VALUE

            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' 背景颜色
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("BS")> _
   <System.ComponentModel.Description("背景颜色")>  _
    Public Property BSBackColor() As System.Drawing.Color
        Get
            Return _BSBackColor
        End Get
        Set(ByVal VALUE As System.Drawing.Color)
            _BSBackColor = VALUE
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' 按下时的颜色
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Description("按下时的颜色")> _
<System.ComponentModel.Category("BS")> _
    Public Property BSDownColor() As System.Drawing.Color
        Get
            Return _BSDownColor
        End Get
        Set(ByVal VALUE As System.Drawing.Color)
            _BSDownColor = VALUE
            Invalidate()
        End Set
    End Property

    Private Sub BSNavigationButton_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub


    Private Sub BSNavigationButton_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        ' Hovering highlights the control in both modes.
        IsJiaoDian = True
        Invalidate()
    End Sub

    Private Sub BSNavigationButton_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        ' In check-box mode the selected button keeps its highlight after the pointer leaves; in
        ' normal mode MouseDownClick alone does not prevent the reset.
        If Me.BSIsCheckBox = True And Me.MouseDownClick = True Then
            Exit Sub
        End If

        IsJiaoDian = False
        Invalidate()

    End Sub

    Private Sub BSNavigationButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown

        ' Only the pressed look is set here; the selection logic runs in MouseClick.
        MouseIsDown = True
        Invalidate()

    End Sub

    Private Sub BSNavigationButton_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp

        MouseIsDown = False
        Invalidate()

    End Sub

    Private Sub BSButtonIcoAndTxtAndIco_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus

        ' In normal mode losing focus releases the pressed offset; in check-box mode MouseIsDown
        ' is left as it is.
        If Me.BSIsCheckBox = False Then

            MouseIsDown = False
            Invalidate()
        End If


    End Sub


    Private Sub BSButtonIcoAndTxtAndIco_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick

        ' The click is acted on only while MouseIsDown, set by MouseDown, is still True.
        If MouseIsDown = False Then Exit Sub

        IsJiaoDian = True
        Me.MouseDownClick = True


        ' Normal mode needs nothing more; check-box mode clears every other button of this type
        ' under the same parent.
        If Me.BSIsCheckBox = False Then
        Else
            Try
                ' If the parent is not a Panel the conversion throws, and if there is no parent
                ' Controls throws; either way the outer Catch ends the loop with no sibling
                ' changed.
                Dim mParentPanel As System.Windows.Forms.Panel = Me.Parent
                For Each ctrl As Control In mParentPanel.Controls
                    '遍历Panel上的所有控件
                    Try
                        ' Controls of other types are skipped, and this button keeps the highlight
                        ' set above.
                        If TypeOf ctrl Is BSButtonIcoAndTxtAndIco Then
                            If ctrl.Equals(Me) = False Then
                                Dim otherButton As BSButtonIcoAndTxtAndIco = CType(ctrl, BSButtonIcoAndTxtAndIco)
                                otherButton.IsJiaoDian = False
                                otherButton.MouseDownClick = False
                            Else

                            End If
                        Else

                        End If
                    Catch ex As Exception

                    End Try

                Next
            Catch ex As Exception

            End Try

        End If

    End Sub

    ''' <summary>
    ''' Public way to clear the selection of every other BSButtonIcoAndTxtAndIco under the same
    ''' Panel parent without clicking; this button's own state is left unchanged, and the same Panel
    ''' parent rules as in MouseClick apply.
    ''' </summary>
    Sub BSDelectSelect()
        Try
            Dim mParentPanel As System.Windows.Forms.Panel = Me.Parent
            For Each ctrl As Control In mParentPanel.Controls
                '遍历Panel上的所有控件
                Try
                    If TypeOf ctrl Is BSButtonIcoAndTxtAndIco Then
                        If ctrl.Equals(Me) = False Then
                            Dim otherButton As BSButtonIcoAndTxtAndIco = CType(ctrl, BSButtonIcoAndTxtAndIco)
                            otherButton.IsJiaoDian = False
                            otherButton.MouseDownClick = False
                        Else

                        End If
                    Else

                    End If
                Catch ex As Exception

                End Try

            Next
        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Layers are painted in order: background, left icon, right icon, text, separator lines, frame
    ''' edges, so later layers draw over earlier ones.
    ''' </summary>
    Private Sub BSNavigationButton_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
        e.Graphics.InterpolationMode = InterpolationMode.HighQualityBicubic
        e.Graphics.CompositingQuality = CompositingQuality.HighQuality


        Dim SizeIco As System.Drawing.Size = Me.BSIcoSize
        Dim SizeIcoRight As System.Drawing.Size = Me.BSIcoSizeRight

        ' The brush is built with equal start and end colours, so the rectangle is filled with one
        ' flat colour: BSDownColor when highlighted, BSBackColor otherwise.
        If Me.IsJiaoDian = True Then
            Dim backgroundRect As New Rectangle(0, 0, Me.Width, Me.Height)
            Dim backgroundBrush As New LinearGradientBrush(backgroundRect, Me.BSDownColor, Me.BSDownColor, LinearGradientMode.Horizontal)

            e.Graphics.FillRectangle(backgroundBrush, backgroundRect)
            backgroundBrush.Dispose()

        Else
            Dim backgroundRect As New Rectangle(0, 0, Me.Width, Me.Height)
            Dim backgroundBrush As New LinearGradientBrush(backgroundRect, Me.BSBackColor, Me.BSBackColor, LinearGradientMode.Horizontal)

            e.Graphics.FillRectangle(backgroundBrush, backgroundRect)
            backgroundBrush.Dispose()
        End If


        If Not _BSIcoImage Is Nothing Then

            ' The icon is placed 15 pixels from the left and centred vertically; with Height 40
            ' and a 16-high icon, Y is (40-16)/2 = 12.
            Dim ppIco As System.Drawing.Point = New Point(15, (Me.Height - SizeIco.Height) / 2)
            If MouseIsDown = True Then
                ppIco.Offset(1, 1)
            Else
                ppIco.Offset(0, 0)
            End If

            ' The offset is applied after the press shift, so both add up; with BSOffset (2,0) and
            ' the mouse down, X is 15+1+2 = 18.
            e.Graphics.DrawImage(_BSIcoImage, New Rectangle(ppIco.X + BSOffset.X, ppIco.Y + BSOffset.Y, SizeIco.Width, SizeIco.Height))


        End If

        If Not _BSIcoImageRight Is Nothing Then

            ' Right icon sits 15 pixels from the right edge; with Width 200 and a 16-wide icon, X
            ' is 200-15-16 = 169, ending at 185.
            Dim ppIco As System.Drawing.Point = New Point(Me.Width - 15 - SizeIcoRight.Width, (Me.Height - SizeIcoRight.Height) / 2)
            If MouseIsDown = True Then
                ppIco.Offset(1, 1)
            Else
                ppIco.Offset(0, 0)
            End If

            e.Graphics.DrawImage(_BSIcoImageRight, New Rectangle(ppIco.X + BSOffsetRight.X, ppIco.Y + BSOffsetRight.Y, SizeIcoRight.Width, SizeIcoRight.Height))


        End If


        ' Text starts 3 pixels after where the left icon ends whether or not an icon is set; with
        ' a 16-wide icon and no offset X is 34, while the rectangle width stays Me.Width, so it
        ' reaches past the right edge.
        Dim pText As System.Drawing.Rectangle = New Rectangle(18 + SizeIco.Width + BSOffset.X, 1, Me.Width, Me.Height)
        If MouseIsDown = True Then
            pText.Offset(1, 1)
        Else
            pText.Offset(0, 0)
        End If


        Dim aFormat As New StringFormat()


        aFormat.Alignment = StringAlignment.Near
        ' Text is left-aligned and centred vertically in a rectangle that starts at Y 1 with the
        ' full height, so the line sits about a pixel lower than true centre.
        aFormat.LineAlignment = StringAlignment.Center


        Dim aBrush As SolidBrush

        ' Highlighted text colour comes from GDIHelper.BSColorAdd with BSTextColorX; otherwise
        ' BSTextColor is used as is.
        If IsJiaoDian Then
            aBrush = New SolidBrush(BS.CG.WindowUI.GDIHelper.BSColorAdd(BSTextColor, Me.BSTextColorX))
        Else
            aBrush = New SolidBrush(BSTextColor)
        End If


        e.Graphics.DrawString(BSText, BSTextFont, aBrush, pText, aFormat)
        aBrush.Dispose()
        aFormat.Dispose()


        If BSShowSegmentingLineLeft = True Then
            ' Line length is the set percentage of the height, converted to Int32; with Height 40
            ' and 50 it is 20, drawn from Y 10 to Y 30, centred.
            Dim aH As System.Int32 = (Me.Height * (BSShowSegmentingLineChang / 100))
            ' A percentage of 0, or one so small that it rounds to 0, draws no line; the setter's
            ' clamp keeps the upper bound at or below the height.
            If (aH > 0) And (aH <= Me.Height) Then
                Dim pp5 As System.Drawing.Point = New Point(0, (Me.Height - aH) / 2)
                Dim pp6 As System.Drawing.Point = New Point(0, (Me.Height - aH) / 2 + aH)


                Dim myPen2 As Pen = New Pen(Me.BSSegmentingLineColor, 1)
                e.Graphics.DrawLine(myPen2, pp5, pp6)
                myPen2.Dispose()

            End If


        End If

        ' The right separator is drawn at Width-1 so it falls on the last visible pixel column.
        If Me.BSShowSegmentingLineRight = True Then

            Dim aH As System.Int32 = (Me.Height * (BSShowSegmentingLineChang / 100))
            If (aH > 0) And (aH <= Me.Height) Then
                Dim pp5 As System.Drawing.Point = New Point(Me.Width - 1, (Me.Height - aH) / 2)
                Dim pp6 As System.Drawing.Point = New Point(Me.Width - 1, (Me.Height - aH) / 2 + aH)


                Dim myPen2 As Pen = New Pen(Me.BSSegmentingLineColor, 1)
                e.Graphics.DrawLine(myPen2, pp5, pp6)
                myPen2.Dispose()

            End If

        End If

        ' The frame edges use the separator colour, and bottom and right lines are drawn at
        ' Height-1 and Width-1 so they stay inside the client area.
        If BSFrameTop Then
            Dim pp5 As System.Drawing.Point = New Point(0, 0)
            Dim pp6 As System.Drawing.Point = New Point(Me.Width - 1, 0)


            Dim myPen2 As Pen = New Pen(Me.BSSegmentingLineColor, 1)
            e.Graphics.DrawLine(myPen2, pp5, pp6)
            myPen2.Dispose()
        End If

        If BSFrameButton Then
            Dim pp5 As System.Drawing.Point = New Point(0, Me.Height - 1)
            Dim pp6 As System.Drawing.Point = New Point(Me.Width - 1, Me.Height - 1)


            Dim myPen2 As Pen = New Pen(Me.BSSegmentingLineColor, 1)
            e.Graphics.DrawLine(myPen2, pp5, pp6)
            myPen2.Dispose()
        End If

        If BSFrameLeft Then

            Dim pp5 As System.Drawing.Point = New Point(0, 0)
            Dim pp6 As System.Drawing.Point = New Point(0, Me.Height - 1)


            Dim myPen2 As Pen = New Pen(Me.BSSegmentingLineColor, 1)
            e.Graphics.DrawLine(myPen2, pp5, pp6)
            myPen2.Dispose()

        End If


        If BSFrameRight Then
            Dim pp5 As System.Drawing.Point = New Point(Me.Width - 1, 0)
            Dim pp6 As System.Drawing.Point = New Point(Me.Width - 1, Me.Height - 1)


            Dim myPen2 As Pen = New Pen(Me.BSSegmentingLineColor, 1)
            e.Graphics.DrawLine(myPen2, pp5, pp6)
            myPen2.Dispose()


        End If


    End Sub

End Class
