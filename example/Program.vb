Imports DalnoNix
Imports DalnoNix.BS.CG.WindowUI

' The README's example: one window with a BSPanel holding two radio-mode buttons, a
' BSRoundButton, and buttons that open the viewer, the dialogs and the loading box.
Module Program
    Sub Main(args As String())
        Dim form As New Form() With {.Text = "DalnoNix", .ClientSize = New Size(560, 300), .BackColor = Color.White}
        Dim panel As New BSPanel() With {.Location = New Point(10, 10), .Size = New Size(220, 130), .CornerRadius = 8, .BorderWidth = 1, .BSText = "BSPanel"}
        ' The loop runs for i = 0 and 1, so the two buttons sit at y 45 and 85 inside the panel
        ' and are labelled with i + 1.
        For i As Integer = 0 To 1
            panel.Controls.Add(New BSButtonIcoAndTxtAndIco() With {.Location = New Point(10, 45 + i * 40), .Size = New Size(200, 37),
                               .BSIsCheckBox = True, .BSText = "选项 " & (i + 1), .BSDownColor = Color.FromArgb(230, 244, 255)})
        Next
        form.Controls.Add(panel)
        form.Controls.Add(New BSRoundButton() With {.Location = New Point(240, 10), .BSBackColor = Color.FromArgb(24, 144, 255),
                          .BSBackSmoothColor = Color.FromArgb(64, 169, 255), .BSTxt = "BSRoundButton", .BSFontColor = Color.White})
        ' open makes a 120 by 40 BSButton at x on the row at y 220, adds it to the form and runs
        ' job on each Click; the four calls below space the buttons 135 apart, from x 10 to 415.
        Dim open As Action(Of String, Integer, Action) =
            Sub(text, x, job)
                Dim b As New BSButton() With {.Text = text, .Location = New Point(x, 220), .Size = New Size(120, 40)}
                AddHandler b.Click, Sub() job()
                form.Controls.Add(b)
            End Sub
        ' args(0) must name an image file, which is read only when this button is clicked; its
        ' file name becomes the first argument.
        open("显示图片", 10, Sub() Call New 显示图片(IO.Path.GetFileName(args(0)), Image.FromFile(args(0))).Show())
        open("DBoxGO", 145, Sub() Call New DBoxGO().ShowDialog(form))
        open("DBoxERR", 280, Sub() Call New DBoxERR().ShowDialog(form))
        open("LoadingMsgBox", 415,
             Sub()
                 Dim box As New LoadingMsgBox()
                 box.Show(form)
                 ' The handler disposes the timer before calling box.Clear, so it ticks once,
                 ' about 3000 ms after the box opens.
                 Dim t As New Timer() With {.Interval = 3000, .Enabled = True}
                 AddHandler t.Tick, Sub()
                                        t.Dispose()
                                        box.Clear()
                                    End Sub
             End Sub)
        ' Application.Run shows the form and returns only when it closes.
        Application.Run(form)
    End Sub
End Module
