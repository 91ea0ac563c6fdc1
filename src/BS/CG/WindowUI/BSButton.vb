Imports System.ComponentModel

Namespace BS.CG.WindowUI
    ''' <summary>
    ''' A flat button drawn in the colours of its state: Default at rest, HeightLight while the
    ''' mouse is over it, Focused while it is pressed. Each state has a fill, a text colour and a
    ''' 1-pixel line around the button. BSColorMode picks a palette.
    ''' </summary>
    <ToolboxBitmap(GetType(Button)), Description("百思按钮")> _
    Public Class BSButton
        Inherits Button

        ''' <summary>
        ''' None: the blue palette, also the default. QUXIAO (取消): the white cancel palette.
        ''' </summary>
        Public Enum BSCOLORTYPR
            None
            QUXIAO
        End Enum

        ''' <summary>
        ''' The constructor assigns BSColorMode, so _colors is filled before the first paint.
        ''' </summary>
        Private _BSColorMode As BSCOLORTYPR = BSCOLORTYPR.None

        ''' <summary>
        ''' Fill, text and line for Default (0 to 2), HeightLight (3 to 5) and Focused (6 to 8).
        ''' </summary>
        Private _colors(8) As Color
        ''' <summary>
        ''' mouseOver follows enter and leave, and mousePressed follows a left press; OnPaint turns
        ''' the two flags into a palette index.
        ''' </summary>
        Private mouseOver As Boolean = False
        Private mousePressed As Boolean = False

        Public Sub New()
            SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
            ' Assigning the property rather than the field runs its setter, which fills _colors;
            ' without that, the nine slots would keep Color's default of Color.Empty.
            BSColorMode = BSCOLORTYPR.None
        End Sub

        <Category("DALNONIX"), Description("配色方案"), DefaultValue(GetType(BSCOLORTYPR), "None")> _
        Public Property BSColorMode() As BSCOLORTYPR
            Get
                Return _BSColorMode
            End Get
            Set(ByVal value As BSCOLORTYPR)
                ' Setting the mode replaces all nine colours, so colours set one by one through
                ' the properties below are lost if BSColorMode is set after them.
                _BSColorMode = value
                Dim blue As Color = Color.FromArgb(24, 144, 255)
                Dim lightBlue As Color = Color.FromArgb(64, 169, 255)
                Dim darkBlue As Color = Color.FromArgb(9, 109, 207)
                ' QUXIAO has a white fill in every state, with grey text and a light grey line at
                ' rest and blue text and line when hovered or pressed; the other palette fills
                ' blue with white text, lighter on hover and darker when pressed.
                If value = BSCOLORTYPR.QUXIAO Then
                    _colors = New Color() {Color.White, Color.FromArgb(95, 95, 95), Color.FromArgb(217, 217, 217),
                                           Color.White, lightBlue, lightBlue, Color.White, darkBlue, darkBlue}
                Else
                    _colors = New Color() {blue, Color.White, blue, lightBlue, Color.White, lightBlue, darkBlue, Color.White, darkBlue}
                End If
                Invalidate()
            End Set
        End Property

        <Category("DALNONIX"), Description("默认背景色")> _
        Public Property BSDefaultControlColor() As Color
            Get
                ' Each colour property reads and writes one slot: the state base (0, 3 or 6) plus
                ' 0 for the fill, 1 for the text or 2 for the line.
                Return _colors(0)
            End Get
            Set(ByVal value As Color)
                _colors(0) = value
                Invalidate()
            End Set
        End Property

        <Category("DALNONIX"), Description("默认文字颜色")> _
        Public Property BSDefaultTxtColor() As Color
            Get
                Return _colors(1)
            End Get
            Set(ByVal value As Color)
                _colors(1) = value
                Invalidate()
            End Set
        End Property

        <Category("DALNONIX"), Description("默认边框颜色")> _
        Public Property BSLine_DefaultControlColor() As Color
            Get
                Return _colors(2)
            End Get
            Set(ByVal value As Color)
                _colors(2) = value
                Invalidate()
            End Set
        End Property

        <Category("DALNONIX"), Description("高亮背景色")> _
        Public Property BSHeightLightControlColor() As Color
            Get
                Return _colors(3)
            End Get
            Set(ByVal value As Color)
                _colors(3) = value
                Invalidate()
            End Set
        End Property

        <Category("DALNONIX"), Description("高亮文字颜色")> _
        Public Property BSHeightLightTxtColor() As Color
            Get
                Return _colors(4)
            End Get
            Set(ByVal value As Color)
                _colors(4) = value
                Invalidate()
            End Set
        End Property

        <Category("DALNONIX"), Description("高亮边框颜色")> _
        Public Property BSLine_HeightLightControlColor() As Color
            Get
                Return _colors(5)
            End Get
            Set(ByVal value As Color)
                _colors(5) = value
                Invalidate()
            End Set
        End Property

        <Category("DALNONIX"), Description("按下背景色")> _
        Public Property BSFocusedControlColor() As Color
            Get
                Return _colors(6)
            End Get
            Set(ByVal value As Color)
                _colors(6) = value
                Invalidate()
            End Set
        End Property

        <Category("DALNONIX"), Description("按下文字颜色")> _
        Public Property BSFocusedTxtColor() As Color
            Get
                Return _colors(7)
            End Get
            Set(ByVal value As Color)
                _colors(7) = value
                Invalidate()
            End Set
        End Property

        <Category("DALNONIX"), Description("按下边框颜色")> _
        Public Property BSLine_FocusedControlColor() As Color
            Get
                Return _colors(8)
            End Get
            Set(ByVal value As Color)
                _colors(8) = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
            mouseOver = True
            Invalidate()
            MyBase.OnMouseEnter(e)
        End Sub

        Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
            mouseOver = False
            Invalidate()
            MyBase.OnMouseLeave(e)
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal mevent As MouseEventArgs)
            ' Only the left button counts as a press; a press with any other button clears the
            ' flag.
            mousePressed = mevent.Button = MouseButtons.Left
            Invalidate()
            MyBase.OnMouseDown(mevent)
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal mevent As MouseEventArgs)
            ' Any button's release ends the pressed look.
            mousePressed = False
            Invalidate()
            MyBase.OnMouseUp(mevent)
        End Sub

        ''' <summary>
        ''' Draws the whole button in the state's colours; the base Button is not drawn.
        ''' </summary>
        Protected Overrides Sub OnPaint(ByVal pevent As PaintEventArgs)
            ' A press wins over hover. Example: hovering with no press gives i = 3, so the fill is
            ' _colors(3), the text _colors(4) and the line _colors(5).
            Dim i As Integer = If(mousePressed, 6, If(mouseOver, 3, 0))
            Dim g As Graphics = pevent.Graphics
            ' g.Clear fills the whole control surface, so the base Button's own look never shows.
            g.Clear(_colors(i))
            Using pen As New Pen(_colors(i + 2), 1), brush As New SolidBrush(_colors(i + 1)), sf As New StringFormat()
                ' Width - 1 and Height - 1 keep the right and bottom lines inside the control; a
                ' rectangle of the full size would put them one pixel past the edge.
                g.DrawRectangle(pen, 0, 0, Width - 1, Height - 1)
                sf.Alignment = StringAlignment.Center
                sf.LineAlignment = StringAlignment.Center
                ' The text is centred both ways in the full client rectangle, in the control's
                ' Font.
                g.DrawString(Text, Font, brush, New RectangleF(0, 0, Width, Height), sf)
            End Using
        End Sub
    End Class
End Namespace
