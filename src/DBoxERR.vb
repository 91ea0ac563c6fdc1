' Shows an error notice as a skinned modal dialog. The constructor stores a heading and a message,
' and the Paint handler draws them each time the form repaints. The Paint handler draws the icon
' from the overridable BSIcon property, then the heading in bold and the message in regular type,
' at fixed pixel offsets. The single button closes the dialog with an OK result.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Public Class DBoxERR
    Inherits DALNONIXWin.SkinMain
    ''' <summary>
    ''' Heading text drawn in bold beside the icon; it is set once by the constructor and read on
    ''' every repaint.
    ''' </summary>
    Dim bsname As String = ""
    ''' <summary>
    ''' Message text, drawn 50 pixels below the heading.
    ''' </summary>
    Dim bstxt As String = ""

    ''' <summary>
    ''' Arguments are stored after InitializeComponent, and the text only appears when Paint runs,
    ''' so the values given here show on the first repaint.
    ''' </summary>
    Sub New(Optional name As String = "错误通知", Optional txt As String = "错误内容!")

        ' 此调用是设计器所必需的。
        InitializeComponent()

        bsname = name
        bstxt = txt
        ' 在 InitializeComponent() 调用之后添加任何初始化。

    End Sub

    Private Sub BsButton1_Click(sender As Object, e As EventArgs) Handles BsButton1.Click
        ' A caller using ShowDialog reads OK as the outcome; Close then dismisses the form.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' The icon painted left of the heading; DBoxOK paints its own.
    ''' </summary>
    Protected Overridable ReadOnly Property BSIcon As Bitmap
        Get
            Return My.Resources.Resources.DialogBoxErr
        End Get
    End Property

    Private Sub 错误通知信息_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        ' Both brushes use the same gray, so heading and message share one colour; they are
        ' disposed by hand at the end because they are not in Using blocks.
        Dim MainColorBrush As SolidBrush = New SolidBrush(Color.FromArgb(100, 100, 100))
        Dim MainTipColorBrush As SolidBrush = New SolidBrush(Color.FromArgb(100, 100, 100))
        Dim MainPoint As Point = New Point(20, 20)
        With e.Graphics

            ' 高质量
            .CompositingMode = Drawing2D.CompositingMode.SourceOver
            .CompositingQuality = Drawing2D.CompositingQuality.HighQuality

            ' 高质量
            .InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic

            ' 调整像素，进行高速模式处理。（我们赌上了显卡性能！）
            .PixelOffsetMode = Drawing2D.PixelOffsetMode.HighSpeed

            ' 对象边缘的平滑度
            .SmoothingMode = Drawing2D.SmoothingMode.HighQuality

            ' 文字的渲染质量
            .TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit

            ' The icon is scaled into a 25 by 25 box at (20, 20) whatever its source size, which
            ' the bicubic interpolation above smooths.
            .DrawImage(BSIcon, New Rectangle(MainPoint.X, MainPoint.Y, 25, 25))

            ' Offsets are relative: from (20, 20) the heading starts at (50, 27), 30 pixels right
            ' to clear the icon and 7 down to sit beside it.
            MainPoint.Offset(30, 7)
            Using headFont As New Font("微软雅黑", 10, FontStyle.Bold)
                .DrawString(bsname, headFont, MainColorBrush, MainPoint)
            End Using

            ' The message moves from (50, 27) to (50, 77); DrawString gets a point and not a
            ' rectangle, so long text is not wrapped.
            MainPoint.Offset(0, 50)
            Using txtFont As New Font("微软雅黑", 10)
                .DrawString(bstxt, txtFont, MainTipColorBrush, MainPoint)
            End Using

        End With
        ' These brushes are created on every repaint, so each pass releases its own.
        MainColorBrush.Dispose()
        MainTipColorBrush.Dispose()
    End Sub

    ''' <summary>
    ''' No load-time work; content comes from the constructor fields and the Paint handler.
    ''' </summary>
    Private Sub 错误通知信息_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub
End Class
