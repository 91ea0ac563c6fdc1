Imports DalnoNix.BS.CG.WindowUI

''' <summary>
''' Checks the owner-drawn controls by calling their protected handlers through Raise and reading
''' pixels back through Render. It covers the panel's layers and the order it paints them, the
''' check-box buttons' single selection, the plain button's hover and press states, and the round
''' button's timed animation. Private state is read by reflection. Timers tick only inside Pump.
''' </summary>
Public Class ControlTests
    ''' <summary>
    ''' Returns a new bitmap of one colour, so any sample inside the icon's drawn area must equal
    ''' that colour exactly.
    ''' </summary>
    Private Function Solid(c As Color, w As Integer, h As Integer) As Bitmap
        Dim bmp As New Bitmap(w, h)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.Clear(c)
        End Using
        Return bmp
    End Function

    <Fact>
    Sub PanelDrawsItsPartsThenTheCallersPaint()
        Using p As New BSPanel() With {.Size = New Size(200, 120), .CornerRadius = 8, .BorderWidth = 2, .BorderColor = Color.Red,
                                       .BSTopLinewidth = 1, .BSTopLineColor = Color.Lime, .BSIcoImage = Solid(Color.Blue, 16, 16),
                                       .BSText = "文字", .BackBeginColor = Color.White, .BackEndColor = Color.Yellow, .BSFrameButton = True,
                                       .BSSegmentingLineColor = Color.Black}
            ' The caller's square lies where the gradient also draws, so its centre reads magenta
            ' only if Paint handlers run after the panel's own drawing.
            AddHandler p.Paint, Sub(s, e) e.Graphics.FillRectangle(Brushes.Magenta, 100, 60, 20, 20)
            Using bmp As Bitmap = Render(p)
                Assert.Equal(Color.Magenta.ToArgb(), bmp.GetPixel(110, 70).ToArgb())
                Assert.Equal(Color.Blue.ToArgb(), bmp.GetPixel(22, 22).ToArgb())
                ' The only lime source is the top line of width 1.
                Assert.Equal(Color.Lime.ToArgb(), bmp.GetPixel(150, 35).ToArgb())
                ' Column 1 lies inside the 2 pixel red border.
                Assert.Equal(Color.Red.ToArgb(), bmp.GetPixel(1, 60).ToArgb())
                Assert.Equal(Color.Black.ToArgb(), bmp.GetPixel(100, 119).ToArgb())
                ' White has blue 255 and yellow has blue 0, so a lower blue channel further down
                ' shows the fill runs top to bottom.
                Assert.True(bmp.GetPixel(100, 100).B < bmp.GetPixel(100, 45).B, "the fill runs from white to yellow")
                ' Both fill colours have red 255, so a pixel on row 23 between x 40 and 79 with
                ' red under 150 must be text.
                Assert.True(Enumerable.Range(40, 40).Any(Function(x) bmp.GetPixel(x, 23).R < 150), "text drawn")
                Dim solidRun As Integer = Enumerable.Range(10, 100).Count(Function(y) bmp.GetPixel(1, y).ToArgb() = Color.Red.ToArgb())
                p.DottedLine = True
                Using dotted As Bitmap = Render(p)
                    ' The dotted border must keep at least one red pixel but lose at least ten
                    ' from the solid run counted above.
                    Assert.InRange(Enumerable.Range(10, 100).Count(Function(y) dotted.GetPixel(1, y).ToArgb() = Color.Red.ToArgb()), 1, solidRun - 10)
                End Using
            End Using
        End Using
        ' A corner radius of 8 and a border of 1 differ from the panel's defaults, so the designer
        ' must write them.
        Using q As New BSPanel() With {.CornerRadius = 8, .BorderWidth = 1}
            Dim props As ComponentModel.PropertyDescriptorCollection = ComponentModel.TypeDescriptor.GetProperties(q)
            Assert.True(props("CornerRadius").ShouldSerializeValue(q))
            Assert.True(props("BorderWidth").ShouldSerializeValue(q))
        End Using
    End Sub

    ''' <summary>
    ''' Calls the down, click and up handlers in that order at one point; OnClick itself is not
    ''' raised.
    ''' </summary>
    Private Sub Press(b As BSButtonIcoAndTxtAndIco)
        Raise(b, "OnMouseDown", Mouse(5, 5))
        Raise(b, "OnMouseClick", Mouse(5, 5))
        Raise(b, "OnMouseUp", Mouse(5, 5))
    End Sub

    <Fact>
    Sub RadioButtonsKeepExactlyOneSelected()
        Using p As New Panel()
            ' The three buttons are siblings under one parent, so pressing one can clear the
            ' others.
            Dim buttons As BSButtonIcoAndTxtAndIco() = Enumerable.Range(0, 3).Select(Function(i) New BSButtonIcoAndTxtAndIco() With {.BSIsCheckBox = True}).ToArray()
            p.Controls.AddRange(buttons)
            Press(buttons(0))
            Press(buttons(2))
            ' Unlike the plain button, a checked one stays lit after the mouse leaves.
            Raise(buttons(2), "OnMouseLeave", EventArgs.Empty)
            Assert.Equal({False, False, True}, buttons.Select(Function(b) b.IsJiaoDian).ToArray())
            Assert.Equal({False, False, True}, buttons.Select(Function(b) b.MouseDownClick).ToArray())
            buttons(1).IsJiaoDian = True
            ' Setting the flag by hand and then calling BSDelectSelect clears the sibling selected
            ' before.
            buttons(1).BSDelectSelect()
            Assert.Equal({False, True, False}, buttons.Select(Function(b) b.IsJiaoDian).ToArray())
        End Using
    End Sub

    <Fact>
    Sub PlainButtonLightsOnlyWhileHoveredAndShiftsWhilePressed()
        Using b As New BSButtonIcoAndTxtAndIco() With {.BSIcoImage = Solid(Color.Blue, 16, 16), .BSDownColor = Color.Yellow}
            Raise(b, "OnMouseEnter", EventArgs.Empty)
            Assert.Equal(Color.Yellow.ToArgb(), Render(b).GetPixel(5, 5).ToArgb())
            Raise(b, "OnMouseDown", Mouse(5, 5))
            ' The row where a centred 16 pixel icon starts. For a height of 30 it is 7, so top +
            ' 16 is the first row below the icon at rest.
            Dim top As Integer = (b.Height - 16) \ 2
            ' While pressed the icon is drawn lower, so that row turns blue.
            Assert.Equal(Color.Blue.ToArgb(), Render(b).GetPixel(31, top + 16).ToArgb())
            Raise(b, "OnMouseUp", Mouse(5, 5))
            Assert.Equal(Color.Yellow.ToArgb(), Render(b).GetPixel(31, top + 16).ToArgb())
            Raise(b, "OnMouseLeave", EventArgs.Empty)
            Assert.False(b.IsJiaoDian)
            ' Leaving clears the hover flag and the background returns to white.
            Assert.Equal(Color.White.ToArgb(), Render(b).GetPixel(5, 5).ToArgb())
        End Using
    End Sub

    <Fact>
    Sub RoundButtonPulsesWhileHoveredAndEasesBack()
        Using f As New Form()
            Dim b As New BSRoundButton()
            f.Controls.Add(b)
            ' Showing the form gives the button a handle, so its timers tick while Pump runs the
            ' loop.
            f.Show()
            Dim sideWidth As Reflection.FieldInfo = GetType(BSRoundButton).GetField("SideWidth", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
            Raise(b, "OnMouseEnter", EventArgs.Empty)
            Pump(400)
            ' After 400 ms of hover SideWidth has settled at 14; after leaving, it returns to 20.
            Assert.Equal(14.0F, CSng(sideWidth.GetValue(b)))
            Raise(b, "OnMouseLeave", EventArgs.Empty)
            Pump(400)
            Assert.Equal(20.0F, CSng(sideWidth.GetValue(b)))
            ' A second leave while the spots fade keeps the count of those already gone, so the
            ' spot timer still stops.
            Dim jishu As Reflection.FieldInfo = GetType(BSRoundButton).GetField("jishu", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
            Raise(b, "OnMouseEnter", EventArgs.Empty)
            Raise(b, "OnMouseLeave", EventArgs.Empty)
            ' Pumps in short steps, up to 100 times, until jishu turns positive, so that the next
            ' leave lands mid-fade.
            For i As Integer = 1 To 100
                Pump(10)
                If CInt(jishu.GetValue(b)) > 0 Then Exit For
            Next
            Raise(b, "OnMouseLeave", EventArgs.Empty)
            Pump(600)
            Assert.False(DirectCast(GetType(BSRoundButton).GetProperty("Timer2", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(b), Timer).Enabled)
        End Using
    End Sub
End Class
