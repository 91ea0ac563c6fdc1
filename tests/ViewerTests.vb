Imports System.Drawing.Printing

''' <summary>
''' Opens 显示图片 on a 60 by 20 picture, red on its left half and blue on its right. Checks read pixels
''' rendered from MyPanel3 around its centre and the text of Label1. Title, zoom, rotate, save and
''' print buttons are pressed through Click, and edges are dragged through raised mouse handlers.
''' The save and print dialogs, and the DBoxOK that follows a save, are answered by WhenOpen. Each
''' test opens its own viewer, so zoom and rotation start fresh.
''' </summary>
Public Class ViewerTests
    ''' <summary>
    ''' The panel colour around the picture, expected wherever a sample falls outside it.
    ''' </summary>
    Private ReadOnly Background As Color = Color.FromArgb(245, 245, 245)

    ''' <summary>
    ''' A 60x20 PNG, red on its left half and blue on its right, opened as a file is.
    ''' </summary>
    Private Function Picture() As Image
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".png")
        Using pic As New Bitmap(60, 20), g As Graphics = Graphics.FromImage(pic)
            g.Clear(Color.Red)
            g.FillRectangle(Brushes.Blue, 30, 0, 30, 20)
            pic.Save(path, Imaging.ImageFormat.Png)
        End Using
        Return Image.FromFile(path)
    End Function

    Private Function Open() As 显示图片
        ' Pumping lets the form lay out and paint before sizes and pixels are read.
        Dim v As New 显示图片("单号1", Picture())
        v.Show()
        Pump(100)
        Return v
    End Function

    ''' <summary>
    ''' The pixel at dx, dy from the centre of the rendered picture panel.
    ''' </summary>
    Private Function AtCentre(v As 显示图片, dx As Integer, dy As Integer) As Color
        ' Offsets from the panel's centre address the picture at any zoom, since it is drawn
        ' centred there.
        Using bmp As Bitmap = Render(v.MyPanel3)
            Return bmp.GetPixel(v.MyPanel3.Width \ 2 + dx, v.MyPanel3.Height \ 2 + dy)
        End Using
    End Function

    Private Sub AssertColor(expected As Color, actual As Color)
        Assert.Equal(expected.ToArgb(), actual.ToArgb())
    End Sub

    ''' <summary>
    ''' The label follows the zoom when the picture panel paints.
    ''' </summary>
    Private Sub AssertZoom(v As 显示图片, percent As String)
        AtCentre(v, 0, 0)
        Assert.EndsWith("缩放：" & percent, v.Label1.Text)
    End Sub

    <Fact>
    Sub OpensCentredBorderlessWithItsLabelAndThePictureInTheMiddle()
        Using v As 显示图片 = Open()
            Dim area As Rectangle = Screen.PrimaryScreen.WorkingArea
            Assert.Equal(FormBorderStyle.None, v.FormBorderStyle)
            ' Halving an odd width may leave the two centres one pixel apart.
            Assert.InRange(v.Left + v.Width \ 2 - (area.Left + area.Width \ 2), -1, 1)
            Assert.Equal(area.Size, v.MaximumSize)
            ' At 100% the picture reaches 30 pixels each side of centre and 10 above and below. So
            ' 15 left and right fall in red and blue, while 15 up and 35 left fall outside.
            AssertColor(Color.Red, AtCentre(v, -15, 0))
            AssertColor(Color.Blue, AtCentre(v, 15, 0))
            AssertColor(Background, AtCentre(v, 0, -15))
            AssertColor(Background, AtCentre(v, -35, 0))
            ' The first constructor argument leads, followed by the width 60, the height 20 and
            ' the zoom.
            Assert.Equal("单号1   尺寸：长60,宽20 缩放：100%", v.Label1.Text)
        End Using
    End Sub

    <Fact>
    Sub ZoomButtonsAndWheelStepByATenthAndFitReturnsTo100()
        Using v As 显示图片 = Open()
            Assert.InRange(v.BsImgAutoButton11.Left, 0, v.Panel1.Width - v.BsImgAutoButton11.Width)
            Click(v.BsImgAutoButton5)
            ' At 110% the picture is 66 wide, so 32 left of centre is still red. Back at 100% the
            ' half width is 30 and the same point is background.
            AssertColor(Color.Red, AtCentre(v, -32, 0))
            AssertZoom(v, "110%")
            Raise(v.BsImgAutoButton5, "OnDoubleClick", EventArgs.Empty)
            AssertZoom(v, "120%")
            Click(v.BsImgAutoButton11)
            AssertColor(Background, AtCentre(v, -32, 0))
            AssertZoom(v, "100%")
            Click(v.BsImgAutoButton6)
            ' At 90% the half width is 27, so 28 left of centre is background.
            AssertColor(Background, AtCentre(v, -28, 0))
            AssertZoom(v, "90%")
            Raise(v, "OnMouseWheel", Mouse(0, 0, 120))
            AssertZoom(v, "100%")
            ' A delta of 0 counts as a step out.
            Raise(v, "OnMouseWheel", Mouse(0, 0, 0))
            AssertZoom(v, "90%")
        End Using
    End Sub

    <Fact>
    Sub ZoomStopsAtItsLimits()
        Using v As 显示图片 = Open()
            ' 300 steps of a tenth would pass 3000%; the extra wheel step checks that the cap
            ' holds.
            For i As Integer = 1 To 300
                Click(v.BsImgAutoButton5)
            Next
            Raise(v, "OnMouseWheel", Mouse(0, 0, 120))
            AssertZoom(v, "3000%")
            Click(v.BsImgAutoButton11)
            ' From 100%, nine steps reach 10%; the three extra clicks and the wheel step must not
            ' go lower.
            For i As Integer = 1 To 12
                Click(v.BsImgAutoButton6)
            Next
            Raise(v, "OnMouseWheel", Mouse(0, 0, -120))
            AssertZoom(v, "10%")
        End Using
    End Sub

    <Fact>
    Sub RotateButtonsTurnThePictureAboutTheCentre()
        Using v As 显示图片 = Open()
            ' One turn moves the red left half to the top, leaving the picture 20 wide, so the
            ' point 15 left of centre is background.
            Click(v.BsImgAutoButton8)
            AssertColor(Color.Red, AtCentre(v, 0, -15))
            AssertColor(Color.Blue, AtCentre(v, 0, 15))
            AssertColor(Background, AtCentre(v, -15, 0))
            ' Two turns of button 7 give a half turn from there, putting blue on top.
            Click(v.BsImgAutoButton7)
            Click(v.BsImgAutoButton7)
            AssertColor(Color.Blue, AtCentre(v, 0, -15))
            AssertColor(Color.Red, AtCentre(v, 0, 15))
        End Using
    End Sub

    <Fact>
    Sub TitleButtonsMaximiseRestoreMinimiseAndClose()
        Dim v As 显示图片 = Open()
        Dim normal As Rectangle = v.Bounds
        ' Maximising fills the working area and switches the tooltip; restoring brings back the
        ' exact earlier bounds.
        Click(v.BsImgAutoButton2)
        Pump(300)
        Assert.Equal(FormWindowState.Maximized, v.WindowState)
        Assert.Equal(Screen.PrimaryScreen.WorkingArea, v.Bounds)
        Assert.Equal("恢复", v.ToolTip1.GetToolTip(v.BsImgAutoButton2))
        Click(v.BsImgAutoButton2)
        Pump(300)
        Assert.Equal(FormWindowState.Normal, v.WindowState)
        Assert.Equal(normal, v.Bounds)
        Assert.Equal("最大化", v.ToolTip1.GetToolTip(v.BsImgAutoButton2))
        Click(v.BsImgAutoButton3)
        Pump(300)
        Assert.Equal(FormWindowState.Minimized, v.WindowState)
        ' Closing disposes the form, so it is not held in Using.
        Click(v.BsImgAutoButton1)
        Assert.True(v.IsDisposed)
    End Sub

    <Fact>
    Sub ImageButtonIconIsFaintUntilTheMouseIsOverIt()
        Using v As 显示图片 = Open()
            Dim b As BSButtonImgAuto = v.BsImgAutoButton5
            ' Sampled before hover, to compare with the red of 128 drawn while hovered.
            Dim before As Color = Render(b).GetPixel(b.Width \ 2, b.Height \ 2)
            Raise(b, "OnMouseEnter", EventArgs.Empty)
            Assert.True(b.BSIsJiaoDian)
            Assert.Equal(128, Render(b).GetPixel(b.Width \ 2, b.Height \ 2).R)
            Assert.InRange(CInt(before.R), 145, 158)
            Raise(b, "OnMouseLeave", EventArgs.Empty)
            Assert.False(b.BSIsJiaoDian)
        End Using
    End Sub

    <Fact>
    Sub DraggingTheEdgesResizesWithinTheLimits()
        Using v As 显示图片 = Open()
            Dim start As Rectangle = v.Bounds
            Dim panelWidth As Integer = v.MyPanel3.Width
            ' A press on the right edge and a move 50 pixels out widen both the form and the
            ' picture panel by 50.
            Raise(v, "OnMouseDown", Mouse(v.Width - 1, 300))
            Raise(v, "OnMouseMove", Mouse(v.Width + 49, 300))
            Raise(v, "OnMouseUp", Mouse(v.Width - 1, 300))
            Assert.Equal(start.Width + 50, v.Width)
            Assert.Equal(panelWidth + 50, v.MyPanel3.Width)
            Raise(v, "OnMouseDown", Mouse(300, v.Height - 1))
            Raise(v, "OnMouseMove", Mouse(300, v.Height + 39))
            Raise(v, "OnMouseUp", Mouse(300, v.Height + 39))
            Assert.Equal(start.Height + 40, v.Height)
            ' Past the minimum from the left edge: the right edge stays where it was.
            Dim right As Integer = v.Right
            ' Dragging the left edge 5000 pixels right stops at MinimumSize, with the right edge
            ' held still.
            Raise(v, "OnMouseDown", Mouse(0, 300))
            Raise(v, "OnMouseMove", Mouse(5000, 300))
            Raise(v, "OnMouseUp", Mouse(5000, 300))
            Assert.Equal(v.MinimumSize.Width, v.Width)
            Assert.Equal(right, v.Right)
            ' A huge outward drag stops at MaximumSize, the working area size.
            Raise(v, "OnMouseDown", Mouse(v.Width - 1, 300))
            Raise(v, "OnMouseMove", Mouse(v.Width + 10000, 300))
            Assert.Equal(v.MaximumSize.Width, v.Width)
            ' Inside the form, away from the edges, a press resizes nothing.
            Raise(v, "OnMouseUp", Mouse(0, 0))
            Dim size As Size = v.Size
            Raise(v, "OnMouseDown", Mouse(100, 100))
            Raise(v, "OnMouseMove", Mouse(200, 200))
            Assert.Equal(size, v.Size)
        End Using
    End Sub

    <Fact>
    Sub SaveWritesThePictureThenShowsDBoxOK()
        Using v As 显示图片 = Open()
            Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".png")
            Dim told As DBoxOK = Nothing
            ' Preset so that pressing Save writes to a known path.
            v.SaveFileDialog.FileName = path
            ' Both answers are armed before the click, which blocks first in the save dialog and
            ' then in DBoxOK; the save dialog is matched by its class name DialogForm.
            WhenOpen(Of Form)(Sub(f) PressButton(f, "Save"), "DialogForm")
            WhenOpen(Of DBoxOK)(Sub(ok)
                                    told = ok
                                    ok.BsButton1.PerformClick()
                                End Sub)
            Click(v.BsImgAutoButton10)
            Assert.NotNull(told)
            Assert.Equal(DialogResult.OK, told.DialogResult)
            Using saved As New Bitmap(path)
                Assert.Equal(New Size(60, 20), saved.Size)
                AssertColor(Color.Red, saved.GetPixel(5, 5))
                AssertColor(Color.Blue, saved.GetPixel(55, 15))
            End Using
        End Using
    End Sub

    <Fact>
    Sub PrintDrawsThePictureFromThePageTopLeft()
        Using v As 显示图片 = Open()
            Dim preview As New PreviewPrintController()
            ' The preview controller renders pages to images instead of sending them to a printer.
            v.PrintDocument1.PrintController = preview
            WhenOpen(Of Form)(Sub(f) PressButton(f, "OK"), "DialogForm")
            Click(v.BsImgAutoButton9)
            Dim page As PreviewPageInfo = Assert.Single(preview.GetPreviewPageInfo())
            Using bmp As New Bitmap(page.Image)
                ' Red near the page's corner and white at 200, 200, beyond the 60 by 20 picture,
                ' show it is drawn from the top-left.
                AssertColor(Color.Red, bmp.GetPixel(2, 2))
                AssertColor(Color.White, bmp.GetPixel(200, 200))
            End Using
        End Using
    End Sub
End Class
