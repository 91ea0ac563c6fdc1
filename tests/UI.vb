Imports System.Reflection
Imports System.Threading

' Drives the controls as the message loop would: raises their protected On* methods, pumps the
' queue so timers tick, and renders a control to read its pixels.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
Module UI
    Sub Raise(target As Control, method As String, args As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public,
                                   Nothing, {args.GetType()}, Nothing).Invoke(target, {args})
    End Sub

    Sub Click(target As Control)
        Raise(target, "OnClick", EventArgs.Empty)
    End Sub

    Function Mouse(x As Integer, y As Integer, Optional delta As Integer = 0) As MouseEventArgs
        Return New MouseEventArgs(MouseButtons.Left, 1, x, y, delta)
    End Function

    Sub Pump(ms As Integer)
        Dim until As Date = Now.AddMilliseconds(ms)
        Do
            Application.DoEvents()
            Thread.Sleep(10)
        Loop While Now < until
    End Sub

    Function Render(target As Control) As Bitmap
        Dim bmp As New Bitmap(target.Width, target.Height)
        target.DrawToBitmap(bmp, New Rectangle(Point.Empty, target.Size))
        Return bmp
    End Function

    ''' <summary>
    ''' Runs answer on the message loop once a form of type T (and of typeName, where given) is
    ''' open, as a user answering it would.
    ''' </summary>
    Sub WhenOpen(Of T As Form)(answer As Action(Of T), Optional typeName As String = Nothing)
        Dim timer As New System.Windows.Forms.Timer() With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms
                                       If TypeOf f Is T AndAlso f.Visible AndAlso (typeName Is Nothing OrElse f.GetType().Name = typeName) Then
                                           timer.Dispose()
                                           answer(DirectCast(f, T))
                                           ' A dialog that the answer did not close fails its test
                                           ' instead of hanging the run.
                                           Dim guard As New System.Windows.Forms.Timer() With {.Interval = 3000, .Enabled = True}
                                           AddHandler guard.Tick, Sub()
                                                                      guard.Dispose()
                                                                      If f.Visible Then f.DialogResult = DialogResult.Abort
                                                                  End Sub
                                           Return
                                       End If
                                   Next
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>
    ''' Presses the button labelled text (access keys aside) somewhere on the form.
    ''' </summary>
    Sub PressButton(parent As Control, text As String)
        For Each c As Control In parent.Controls
            If TypeOf c Is Button AndAlso c.Text.Replace("&", "") = text Then
                DirectCast(c, Button).PerformClick()
                Return
            End If
            PressButton(c, text)
        Next
    End Sub
End Module
