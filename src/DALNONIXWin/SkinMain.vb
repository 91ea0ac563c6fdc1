Imports System.ComponentModel

Namespace DALNONIXWin
    ''' <summary>
    ''' The skinned base form of the library's windows. It has no frame: each form paints its own
    ''' heading or docks its own title bar. With BSSkinSize the user resizes it by dragging the
    ''' edges and corners of the form's own surface, within MinimumSize and MaximumSize.
    ''' </summary>
    Public Class SkinMain
        Inherits Form

        ''' <summary>
        ''' How far in from each edge a press starts a resize.
        ''' </summary>
        Private Const Grip As Integer = 5

        ''' <summary>
        ''' The edges being dragged, None while no resize runs, with the pointer's screen position
        ''' and the form's bounds when it began.
        ''' </summary>
        Private sizingEdges As AnchorStyles = AnchorStyles.None
        Private startMouse As Point
        Private startBounds As Rectangle

        Public Sub New()
            Me.FormBorderStyle = FormBorderStyle.None
        End Sub

        <Category("DALNONIX"), Description("拖动边缘改变窗体大小"), DefaultValue(False)> _
        Public Property BSSkinSize As Boolean

        Private ReadOnly onMono As Boolean = Type.GetType("Mono.Runtime") IsNot Nothing

        ''' <summary>
        ''' The bounds to restore while the form is maximised under Mono; empty otherwise.
        ''' </summary>
        Private normalBounds As Rectangle = Rectangle.Empty

        ''' <summary>
        ''' Mono on 64-bit X11 never reads Maximized back from the window manager, so it cannot
        ''' restore a form that it maximised. Under Mono the form is therefore maximised to the
        ''' working area by its bounds, and restored to the bounds it had.
        ''' </summary>
        Public Shadows Property WindowState As FormWindowState
            Get
                If normalBounds.IsEmpty Or MyBase.WindowState = FormWindowState.Minimized Then Return MyBase.WindowState
                Return FormWindowState.Maximized
            End Get
            Set(ByVal value As FormWindowState)
                If onMono And value <> FormWindowState.Minimized Then
                    If MyBase.WindowState = FormWindowState.Minimized Then MyBase.WindowState = FormWindowState.Normal
                    If value = FormWindowState.Maximized And normalBounds.IsEmpty Then
                        normalBounds = Bounds
                        Bounds = Screen.FromControl(Me).WorkingArea
                    ElseIf value = FormWindowState.Normal And Not normalBounds.IsEmpty Then
                        Bounds = normalBounds
                        normalBounds = Rectangle.Empty
                    End If
                Else
                    MyBase.WindowState = value
                End If
            End Set
        End Property

        Private Function EdgesAt(ByVal p As Point) As AnchorStyles
            Dim edges As AnchorStyles = AnchorStyles.None
            If p.X < Grip Then edges = edges Or AnchorStyles.Left
            If p.X >= Width - Grip Then edges = edges Or AnchorStyles.Right
            If p.Y < Grip Then edges = edges Or AnchorStyles.Top
            If p.Y >= Height - Grip Then edges = edges Or AnchorStyles.Bottom
            Return edges
        End Function

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            If BSSkinSize And e.Button = MouseButtons.Left Then
                sizingEdges = EdgesAt(e.Location)
                ' A borderless form's client area starts at its Location, so this is the pointer on
                ' screen; it stays right while a left or top drag moves the form.
                startMouse = New Point(Left + e.X, Top + e.Y)
                startBounds = Bounds
            End If
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            If BSSkinSize And sizingEdges = AnchorStyles.None Then
                Dim edges As AnchorStyles = EdgesAt(e.Location)
                If edges = (AnchorStyles.Left Or AnchorStyles.Top) Or edges = (AnchorStyles.Right Or AnchorStyles.Bottom) Then
                    Cursor = Cursors.SizeNWSE
                ElseIf edges = (AnchorStyles.Right Or AnchorStyles.Top) Or edges = (AnchorStyles.Left Or AnchorStyles.Bottom) Then
                    Cursor = Cursors.SizeNESW
                ElseIf edges = AnchorStyles.Left Or edges = AnchorStyles.Right Then
                    Cursor = Cursors.SizeWE
                ElseIf edges <> AnchorStyles.None Then
                    Cursor = Cursors.SizeNS
                Else
                    Cursor = Cursors.Default
                End If
            ElseIf sizingEdges <> AnchorStyles.None Then
                Dim dx As Integer = Left + e.X - startMouse.X
                Dim dy As Integer = Top + e.Y - startMouse.Y
                Dim r As Rectangle = startBounds
                If (sizingEdges And AnchorStyles.Right) <> 0 Then r.Width = Fit(startBounds.Width + dx, MinimumSize.Width, MaximumSize.Width)
                If (sizingEdges And AnchorStyles.Bottom) <> 0 Then r.Height = Fit(startBounds.Height + dy, MinimumSize.Height, MaximumSize.Height)
                If (sizingEdges And AnchorStyles.Left) <> 0 Then
                    r.Width = Fit(startBounds.Width - dx, MinimumSize.Width, MaximumSize.Width)
                    r.X = startBounds.Right - r.Width
                End If
                If (sizingEdges And AnchorStyles.Top) <> 0 Then
                    r.Height = Fit(startBounds.Height - dy, MinimumSize.Height, MaximumSize.Height)
                    r.Y = startBounds.Bottom - r.Height
                End If
                Bounds = r
            End If
            MyBase.OnMouseMove(e)
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            sizingEdges = AnchorStyles.None
            MyBase.OnMouseUp(e)
        End Sub

        ''' <summary>
        ''' .NET scales a TableLayoutPanel's fixed columns and rows with the form; Mono scales only
        ''' the controls, so under Mono this scales those styles by the same factor.
        ''' </summary>
        Protected Overrides Sub ScaleControl(ByVal factor As SizeF, ByVal specified As BoundsSpecified)
            MyBase.ScaleControl(factor, specified)
            If Not onMono Then Return
            Dim pending As New Stack(Of Control)(Controls.Cast(Of Control)())
            While pending.Count > 0
                Dim c As Control = pending.Pop()
                Dim table As TableLayoutPanel = TryCast(c, TableLayoutPanel)
                If table IsNot Nothing Then
                    For Each column As ColumnStyle In table.ColumnStyles
                        If column.SizeType = SizeType.Absolute Then column.Width *= factor.Width
                    Next
                    For Each row As RowStyle In table.RowStyles
                        If row.SizeType = SizeType.Absolute Then row.Height *= factor.Height
                    Next
                End If
                For Each child As Control In c.Controls
                    pending.Push(child)
                Next
            End While
        End Sub

        ''' <summary>
        ''' Keeps a length within the minimum and, where one is set (not 0), the maximum.
        ''' </summary>
        Private Shared Function Fit(ByVal length As Integer, ByVal min As Integer, ByVal max As Integer) As Integer
            If max > 0 Then length = Math.Min(length, max)
            Return Math.Max(length, Math.Max(min, 1))
        End Function
    End Class
End Namespace
