''' <summary>
''' Shows one image in a draggable window where it can be zoomed, rotated, saved and printed. The
''' constructor stores a caption prefix and the image. Zoom and rotation live in the beishu and
''' jiaodu properties, whose setters invalidate MyPanel3, so every change flows through its Paint
''' handler, which redraws the image and refreshes Label1. Buttons and the mouse wheel only adjust
''' those properties. Saving writes a copy of the stored image, and printing draws it unscaled and
''' unrotated at the page origin.
''' </summary>
Public Class 显示图片
    Inherits DalnoNix.DALNONIXWin.SkinMain

    ''' <summary>
    ''' Text shown at the start of the caption in Label1. It is set once by the constructor.
    ''' </summary>
    Private mydanhao As String = ""
    Private myimg As Image
    ''' <summary>
    ''' Backing fields hold the rotation in degrees (0 is upright) and the zoom factor (1 is 100%).
    ''' Change them through the properties so the panel repaints.
    ''' </summary>
    Private _jiaodu As Single = 0
    Private _beishu As Single = 1

    Declare Function ReleaseCapture Lib "user32.dll" Alias "ReleaseCapture" () As Boolean
    Declare Function SendMessage Lib "user32.dll" Alias "SendMessage" (ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

    Public Sub New(ByVal danhao As String, ByVal img As Image)
        ' 此调用是设计器所必需的。
        InitializeComponent()
        mydanhao = danhao
        myimg = img
        ' 在 InitializeComponent() 调用之后添加任何初始化。
    End Sub

    Private Sub 显示图片_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.KeyPreview = True
        ' Caps the window size, including when maximized, at the screen's working area, which
        ' excludes the taskbar.
        Me.MaximumSize = New Size(My.Computer.Screen.WorkingArea.Width, My.Computer.Screen.WorkingArea.Height)
        ' Caption example: an 800x600 image at factor 1.5 shows 长800,宽600 缩放：150%, because
        ' CInt(1.5 * 100) = 150.
        Label1.Text = mydanhao & "   尺寸：长" & myimg.Width.ToString & ",宽" & myimg.Height.ToString & " 缩放：" & CInt(beishu * 100).ToString & "%"
    End Sub

    Private Sub MyPanel1_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles MyPanel1.MouseDown, Label1.MouseDown, BsImgAutoButton4.MouseDown
        ' Dragging starts only for the left button and never while maximized. The same handler
        ' serves the panel, the label and one button.
        If e.Button = Windows.Forms.MouseButtons.Left And (Not Me.WindowState = FormWindowState.Maximized) Then
            MoveForm()
        End If
    End Sub

    Private Sub MoveForm()
        ' Releasing capture and then sending WM_NCLBUTTONDOWN (&HA1) with HTCAPTION (2) makes
        ' Windows treat the press as a title-bar press. Windows then runs its own move loop, so
        ' the form follows the mouse.
        ReleaseCapture()
        SendMessage(Me.Handle, &HA1, 2, 0)
    End Sub

    Private Sub BsImgAutoButton1_Click(sender As Object, e As EventArgs) Handles BsImgAutoButton1.Click
        Me.Close()
    End Sub

    Private Sub BsImgAutoButton3_Click(sender As Object, e As EventArgs) Handles BsImgAutoButton3.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub BsImgAutoButton2_Click(sender As Object, e As EventArgs) Handles BsImgAutoButton2.Click
        If Me.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Normal
            ' The tooltip names the action the next click will perform.
            ToolTip1.SetToolTip(BsImgAutoButton2, "最大化")
        Else
            Me.WindowState = FormWindowState.Maximized
            ToolTip1.SetToolTip(BsImgAutoButton2, "恢复")
        End If
    End Sub

    Private Sub MyPanel3_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles MyPanel3.Paint
        BS.CG.WindowUI.GDIHelper.InitializeGraphics(e.Graphics)
        Dim spv2 As Rectangle = New Rectangle(New Point(0, 0), MyPanel3.Size)
        Dim spath2 As BS.CG.WindowUI.RoundRectangle = New BS.CG.WindowUI.RoundRectangle(spv2, New BS.CG.WindowUI.CornerRadius(0))
        BS.CG.WindowUI.GDIHelper.FillRectangle(e.Graphics, spath2, Color.FromArgb(255, 245, 245, 245))
        ' The origin moves to the panel centre and rotation is applied about it, so the image
        ' turns in place around its own centre. Example: an 800x600 image at factor 0.5 is drawn
        ' at (-200,-150) with size 400x300.
        e.Graphics.TranslateTransform(MyPanel3.Size.Width / 2, MyPanel3.Size.Height / 2)
        e.Graphics.RotateTransform(jiaodu)
        e.Graphics.DrawImage(myimg, New RectangleF(New PointF(-(myimg.Size.Width * beishu) / 2, -(myimg.Size.Height * beishu) / 2), New SizeF(myimg.Size.Width * beishu, myimg.Size.Height * beishu)), New RectangleF(New PointF(0, 0), New SizeF(myimg.Size.Width, myimg.Size.Height)), GraphicsUnit.Pixel)
        ' Each property setter triggers this repaint, so refreshing the caption here keeps the
        ' zoom percentage current.
        Label1.Text = mydanhao & "   尺寸：长" & myimg.Width.ToString & ",宽" & myimg.Height.ToString & " 缩放：" & CInt(beishu * 100).ToString & "%"
    End Sub

    Public Property jiaodu As Single
        Get
            Return _jiaodu
        End Get
        Set(value As Single)
            _jiaodu = value
            ' Invalidate only queues a repaint. The Paint handler reads the new value when it
            ' runs.
            MyPanel3.Invalidate()
        End Set
    End Property

    Public Property beishu As Single
        Get
            Return _beishu
        End Get
        Set(value As Single)
            _beishu = value
            MyPanel3.Invalidate()
        End Set
    End Property

    Private Sub BsImgAutoButton5_Click(sender As Object, e As EventArgs) Handles BsImgAutoButton5.Click
        ' Zooms in by 0.1 per click, and growth stops once the factor reaches 30.
        If beishu < 30 Then beishu += 0.1
    End Sub

    Private Sub BsImgAutoButton6_Click(sender As Object, e As EventArgs) Handles BsImgAutoButton6.Click
        If beishu > 0.1 Then beishu -= 0.1
    End Sub

    Private Sub BsImgAutoButton7_Click(sender As Object, e As EventArgs) Handles BsImgAutoButton7.Click
        ' Positive RotateTransform angles turn clockwise, so this is a quarter turn anticlockwise.
        ' The angle is not wrapped and keeps accumulating.
        jiaodu -= 90
    End Sub

    Private Sub BsImgAutoButton8_Click(sender As Object, e As EventArgs) Handles BsImgAutoButton8.Click
        jiaodu += 90
    End Sub

    Private Sub 显示图片_MouseWheel(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseWheel
        ' Wheel up (positive Delta) zooms in and wheel down zooms out, using the same step and
        ' bounds as the zoom buttons.
        Select Case e.Delta > 0
            Case True
                If beishu < 30 Then beishu += 0.1
            Case False
                If beishu > 0.1 Then beishu -= 0.1
        End Select
    End Sub

    Private Sub BsImgAutoButton11_Click(sender As Object, e As EventArgs) Handles BsImgAutoButton11.Click
        ' Resets the zoom to 100% and leaves the rotation unchanged.
        beishu = 1
    End Sub

    Private Sub BsImgAutoButton10_Click(sender As Object, e As EventArgs) Handles BsImgAutoButton10.Click
        SaveFileDialog.Title = "保存图片"
        SaveFileDialog.Filter = "JPG图片|*.jpg|BMP图片|*.bmp|GIF图片|*.gif|PNG图片|*.png|所有文件(*.*)|*.*"
        SaveFileDialog.FilterIndex = 1
        SaveFileDialog.RestoreDirectory = True
        If Not (myimg Is Nothing) Then
            If SaveFileDialog.ShowDialog() = DialogResult.OK Then
                Dim filepath As String = SaveFileDialog.FileName
                ' The copy is saved with the source image's RawFormat, so the encoding follows the
                ' original image rather than the chosen filter or extension.
                Dim bmpTemp As New Bitmap(myimg)
                Try
                    bmpTemp.Save(filepath, myimg.RawFormat)
                Catch
                    Dim d As New DBoxERR("错误", "图片保存失败！")
                    d.ShowDialog()
                    Exit Sub
                Finally
                    ' Finally disposes the copy on both paths, including before the Exit Sub in
                    ' Catch. The success box appears only when Save did not throw.
                    bmpTemp.Dispose()
                End Try
                Dim b As New DBoxOK("信息", "图片成功保存！")
                b.ShowDialog()
                Exit Sub
            End If
        Else
            Dim d As New DBoxERR("错误", "图片不存在，不能执行保存！")
            d.ShowDialog()
            Exit Sub
        End If
    End Sub

    Private Sub BsImgAutoButton9_Click(sender As Object, e As EventArgs) Handles BsImgAutoButton9.Click
        Dim PrintDialog1 As New PrintDialog
        PrintDialog1.Document = PrintDocument1
        If PrintDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Try
                PrintDocument1.Print()
            Catch
                PrintDocument1.PrintController.OnEndPrint(PrintDocument1, New System.Drawing.Printing.PrintEventArgs())
                Dim d As New DBoxERR("错误", "打印失败！")
                d.ShowDialog()
            End Try
        End If
    End Sub

    Private Sub PrintDocument1_PrintPage_1(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Draws at the page origin at the image's own size, ignoring zoom and rotation.
        ' HasMorePages stays false, so one page prints.
        e.Graphics.DrawImage(myimg, 0, 0)

    End Sub
End Class
