Imports DalnoNix.BS.CG.WindowUI

''' <summary>
''' Opens dialogs modally and answers them through WhenOpen, which runs on the message loop while
''' ShowDialog blocks. The answer inspects the form and presses a button, and the returned
''' DialogResult is compared. Other checks show a dialog modelessly to read its buttons' colours and
''' to try resizing from its edge.
''' </summary>
Public Class DialogTests
    <Fact>
    Sub ErrPaintsItsIconAndTextAndAcknowledgeClosesWithOK()
        Dim d As New DBoxERR("错误", "消息")
        ' Armed before ShowDialog, which does not return until the answer closes the form.
        WhenOpen(Of DBoxERR)(Sub(f)
                                 Using bmp As Bitmap = Render(f)
                                     Assert.Equal(FormBorderStyle.None, f.FormBorderStyle)
                                     Assert.Equal(128, bmp.GetPixel(32, 32).R)
                                     ' A dark pixel on row 36 between x 50 and 109 stands for the
                                     ' message text.
                                     Assert.True(Enumerable.Range(50, 60).Any(Function(x) bmp.GetPixel(x, 36).R < 200))
                                 End Using
                                 f.BsButton1.PerformClick()
                             End Sub)
        Assert.Equal(DialogResult.OK, d.ShowDialog())
    End Sub

    <Fact>
    Sub GoClosesWithOKOnConfirmAndNoOnCancel()
        WhenOpen(Of DBoxGO)(Sub(f) f.BsButton1.PerformClick())
        Assert.Equal(DialogResult.OK, New DBoxGO().ShowDialog())
        WhenOpen(Of DBoxGO)(Sub(f) f.BsButton2.PerformClick())
        Assert.Equal(DialogResult.No, New DBoxGO().ShowDialog())
    End Sub

    <Fact>
    Sub ButtonsDrawTheirStateInTheirPalette()
        Using d As New DBoxGO()
            d.Show()
            Dim ok As BSButton = d.BsButton1
            Assert.Equal(Color.FromArgb(24, 144, 255).ToArgb(), Render(ok).GetPixel(5, 5).ToArgb())
            ' Hover and press each give their own shade; after release and leave the rest shade
            ' returns.
            Raise(ok, "OnMouseEnter", EventArgs.Empty)
            Assert.Equal(Color.FromArgb(64, 169, 255).ToArgb(), Render(ok).GetPixel(5, 5).ToArgb())
            Raise(ok, "OnMouseDown", Mouse(5, 5))
            Assert.Equal(Color.FromArgb(9, 109, 207).ToArgb(), Render(ok).GetPixel(5, 5).ToArgb())
            Raise(ok, "OnMouseUp", Mouse(5, 5))
            Raise(ok, "OnMouseLeave", EventArgs.Empty)
            Assert.Equal(Color.FromArgb(24, 144, 255).ToArgb(), Render(ok).GetPixel(5, 5).ToArgb())
            Using cancel As Bitmap = Render(d.BsButton2)
                Assert.Equal(Color.White.ToArgb(), cancel.GetPixel(5, 5).ToArgb())
                ' White inside with a grey edge in column 0.
                Assert.Equal(Color.FromArgb(217, 217, 217).ToArgb(), cancel.GetPixel(0, 5).ToArgb())
            End Using
        End Using
    End Sub

    <Fact>
    Sub EdgesDoNothingWithoutBSSkinSize()
        Using d As New DBoxGO()
            d.Show()
            Dim size As Size = d.Size
            ' A press on the bottom-right pixel and a move 50 pixels past it must leave the size
            ' unchanged.
            Raise(d, "OnMouseDown", Mouse(d.Width - 1, d.Height - 1))
            Raise(d, "OnMouseMove", Mouse(d.Width + 50, d.Height + 50))
            Assert.Equal(size, d.Size)
        End Using
    End Sub
End Class
