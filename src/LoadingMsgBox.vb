''' <summary>
''' Shows a busy indicator that stays centred on its owner form. Load centres it, starts the spinner
''' and follows the owner's moves and resizes; FormClosed stops following. Owner must be set before
''' the form loads. Clear stops the spinner and closes.
''' </summary>
Public Class LoadingMsgBox
    Inherits DALNONIXWin.SkinMain

    Private Sub LoadingMsgBox_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' For example, an owner at X = 100 with width 800 and a box of width 300 gives X = 100 +
        ' 250 = 350.
        Me.Location = New Point(CInt(Owner.Location.X + ((Owner.Width - Me.Width) / 2)), CInt(Owner.Location.Y + ((Owner.Height - Me.Height) / 2)))
        AddHandler Owner.LocationChanged, AddressOf FLocationChanged
        AddHandler Owner.Resize, AddressOf FLocationChanged
        LoadingCircle1.Active = True
    End Sub

    Private Sub LoadingMsgBox_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' However the box is closed, the owner no longer moves it.
        RemoveHandler Owner.LocationChanged, AddressOf FLocationChanged
        RemoveHandler Owner.Resize, AddressOf FLocationChanged
    End Sub

    Private Sub FLocationChanged(sender As Object, e As EventArgs)
        Try
            ' Any exception while re-centring is ignored, so the box stays where it was.
            Me.Location = New Point(CInt(Owner.Location.X + ((Owner.Width - Me.Width) / 2)), CInt(Owner.Location.Y + ((Owner.Height - Me.Height) / 2)))
        Catch ex As Exception
        End Try
    End Sub


    Private Sub BSmsgbox_GotFocus(sender As Object, e As EventArgs) Handles Me.GotFocus


    End Sub

    Public Sub SetImgAndTxt(mimg As Image, mstr As String)
        ' The label text is replaced on each call.
        Label1.Text = mstr

        If (mimg Is Nothing) Then

        Else

        End If

    End Sub


    Public Sub Clear()
        ' The spinner is stopped before the form closes.
        LoadingCircle1.Active = False
        ' Closing runs FormClosed, which removes the handlers added in Load.
        Me.Close()
    End Sub
End Class
