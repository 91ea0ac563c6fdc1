Imports DalnoNix.BSLoadingCircle

''' <summary>
''' Checks that LoadingMsgBox centres on the form it is shown over and stays centred as that form
''' moves or resizes. It also checks that LoadingCircle changes its drawing only while Active.
''' </summary>
Public Class LoadingTests
    <Fact>
    Sub CentresOnItsOwnerFollowsItAndClears()
        Using owner As New Form() With {.StartPosition = FormStartPosition.Manual, .Location = New Point(100, 100), .Size = New Size(800, 600)}
            owner.Show()
            Dim box As New LoadingMsgBox() With {.Size = New Size(250, 70)}
            box.Show(owner)
            Pump(100)
            Assert.Equal(FormBorderStyle.None, box.FormBorderStyle)
            ' Worked from the owner: 100 + (800 - 250) / 2 = 375 and 100 + (600 - 70) / 2 = 365.
            Assert.Equal(New Point(375, 365), box.Location)
            owner.Location = New Point(200, 150)
            ' The box follows at once, without pumping.
            Assert.Equal(New Point(475, 415), box.Location)
            owner.Size = New Size(600, 400)
            ' The smaller owner recentres it: 200 + 175 = 375 and 150 + 165 = 315.
            Assert.Equal(New Point(375, 315), box.Location)
            box.SetImgAndTxt(Nothing, "读取中")
            Assert.Equal("读取中", box.Label1.Text)
            Assert.True(box.LoadingCircle1.Active)
            box.Clear()
            Assert.False(box.LoadingCircle1.Active)
            Assert.True(box.IsDisposed)
            ' Moving the owner after the box is disposed must not throw.
            owner.Location = New Point(300, 300)
        End Using
    End Sub

    <Fact>
    Sub CircleTurnsWhileActiveOnly()
        Using f As New Form()
            Dim circle As New LoadingCircle() With {.Size = New Size(44, 42), .Color = Color.OrangeRed, .RotationSpeed = 50}
            f.Controls.Add(circle)
            f.Show()
            circle.Active = True
            Dim before As Bitmap = Render(circle)
            Pump(200)
            Dim after As Bitmap = Render(circle)
            Assert.NotEqual(Pixels(before), Pixels(after))
            circle.Active = False
            before = Render(circle)
            Pump(200)
            Assert.Equal(Pixels(before), Pixels(Render(circle)))
        End Using
    End Sub

    ''' <summary>
    ''' Joins every pixel's ARGB value row by row, so two renders compare as whole images.
    ''' </summary>
    Private Function Pixels(bmp As Bitmap) As String
        Return String.Join(",", From y In Enumerable.Range(0, bmp.Height) From x In Enumerable.Range(0, bmp.Width) Select bmp.GetPixel(x, y).ToArgb())
    End Function
End Class
