' Asks the user to confirm before going on, in a skinned modal dialog with two outcomes. The
' constructor stores a heading and a message, and the Paint handler draws an icon, the heading in
' gray bold and the message in red. BsButton1 closes with OK and BsButton2 closes with No, so the
' caller decides from DialogResult whether to proceed.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text

Public Class DBoxGO
    Inherits DALNONIXWin.SkinMain

    ''' <summary>
    ''' The field initializers declared below run before this body, so the assignments here are not
    ''' overwritten by them.
    ''' </summary>
    Sub New(Optional name As String = "确认提示", Optional txt As String = "用户须知的信息!")

        ' 此调用是设计器所必需的。
        InitializeComponent()

        bsname = name
        bstxt = txt
        ' 在 InitializeComponent() 调用之后添加任何初始化。

    End Sub
    Dim bsname As String = ""
    Dim bstxt As String = ""
    Private Sub BsButton1_Click(sender As Object, e As EventArgs) Handles BsButton1.Click
        ' OK means the user chose to continue.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub 确认继续通知_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        Dim MainColorBrush As SolidBrush = New SolidBrush(Color.FromArgb(100, 100, 100))
        ' The message is drawn in red while the heading stays gray, unlike the error dialog where
        ' both are gray.
        Dim MainTipColorBrush As SolidBrush = New SolidBrush(Color.FromArgb(240, 65, 52))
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

            ' Same 25 by 25 box at (20, 20) as the error dialog, with a different bitmap.
            .DrawImage(My.Resources.Resources.DialogBoxJiXu, New Rectangle(MainPoint.X, MainPoint.Y, 25, 25))

            ' The heading lands at (50, 27) and the message at (50, 77), matching the error
            ' dialog's layout.
            MainPoint.Offset(30, 7)
            Using headFont As New Font("微软雅黑", 10, FontStyle.Bold)
                .DrawString(bsname, headFont, MainColorBrush, MainPoint)
            End Using

            MainPoint.Offset(0, 50)
            Using txtFont As New Font("微软雅黑", 10)
                .DrawString(bstxt, txtFont, MainTipColorBrush, MainPoint)
            End Using

        End With
        MainColorBrush.Dispose()
        MainTipColorBrush.Dispose()
    End Sub

    Private Sub BsButton2_Click(sender As Object, e As EventArgs) Handles BsButton2.Click
        ' Declining returns No rather than Cancel, so a caller testing for Cancel will not see
        ' this button's choice.
        Me.DialogResult = Windows.Forms.DialogResult.No
        Me.Close()

    End Sub

    ''' <summary>
    ''' No load-time work; the text is drawn by the Paint handler.
    ''' </summary>
    Private Sub 确认继续通知_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub
End Class
