Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Namespace BSLoadingCircle
    ''' <summary>
    ''' A spinner: NumberSpoke spokes from InnerCircleRadius to OuterCircleRadius around the centre,
    ''' whose alpha fades along the ring behind the brightest one. While Active, the brightest spoke
    ''' moves on by one every RotationSpeed milliseconds.
    ''' </summary>
    <ToolboxBitmap(GetType(ProgressBar)), Description("加载动画")> _
    Public Class LoadingCircle
        Inherits Control

        ''' <summary>
        ''' MacOSX is the only preset.
        ''' </summary>
        Public Enum StylePresets
            MacOSX
        End Enum

        ''' <summary>
        ''' WithEvents lets SpinTimer_Tick attach through Handles. The timer belongs to this control
        ''' and is disposed with it.
        ''' </summary>
        Private WithEvents SpinTimer As New Timer()
        ''' <summary>
        ''' Drawing.Color is written out in full because, inside this class, Color names the Color
        ''' property.
        ''' </summary>
        Private _Color As Color = Drawing.Color.DarkGray
        Private _InnerCircleRadius As Integer = 5
        Private _OuterCircleRadius As Integer = 11
        Private _NumberSpoke As Integer = 12
        Private _SpokeThickness As Integer = 2
        Private _StylePreset As StylePresets = StylePresets.MacOSX

        ''' <summary>
        ''' The index of the brightest spoke.
        ''' </summary>
        Private brightest As Integer = 0

        Public Sub New()
            SetStyle(ControlStyles.UserPaint, True)
            SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            SetStyle(ControlStyles.ResizeRedraw, True)
            ' This sets only the timer's interval; the timer stays disabled, so the circle is
            ' still until Active is set to True.
            RotationSpeed = 100
        End Sub

        <Category("LoadingCircle"), DefaultValue(False)> _
        Public Property Active() As Boolean
            Get
                ' Active has no field of its own: it is the timer's Enabled state.
                Return SpinTimer.Enabled
            End Get
            Set(ByVal value As Boolean)
                SpinTimer.Enabled = value
                ' The repaint lets the circle show its current state at once when it starts or
                ' stops.
                Invalidate()
            End Set
        End Property

        <Category("LoadingCircle")> _
        Public Property Color() As Color
            Get
                Return _Color
            End Get
            Set(ByVal value As Color)
                _Color = value
                Invalidate()
            End Set
        End Property

        <Category("LoadingCircle")> _
        Public Property InnerCircleRadius() As Integer
            Get
                Return _InnerCircleRadius
            End Get
            Set(ByVal value As Integer)
                _InnerCircleRadius = value
                Invalidate()
            End Set
        End Property

        <Category("LoadingCircle")> _
        Public Property OuterCircleRadius() As Integer
            Get
                Return _OuterCircleRadius
            End Get
            Set(ByVal value As Integer)
                _OuterCircleRadius = value
                Invalidate()
            End Set
        End Property

        <Category("LoadingCircle")> _
        Public Property NumberSpoke() As Integer
            Get
                Return _NumberSpoke
            End Get
            Set(ByVal value As Integer)
                _NumberSpoke = value
                ' Resetting brightest to 0 keeps it within the new spoke count.
                brightest = 0
                Invalidate()
            End Set
        End Property

        <Category("LoadingCircle")> _
        Public Property SpokeThickness() As Integer
            Get
                Return _SpokeThickness
            End Get
            Set(ByVal value As Integer)
                _SpokeThickness = value
                Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' Milliseconds between two steps of the brightest spoke.
        ''' </summary>
        <Category("LoadingCircle")> _
        Public Property RotationSpeed() As Integer
            Get
                Return SpinTimer.Interval
            End Get
            Set(ByVal value As Integer)
                ' The value goes straight to the timer, so the range the timer accepts for
                ' Interval applies here too.
                SpinTimer.Interval = value
            End Set
        End Property

        ''' <summary>
        ''' MacOSX sets inner radius 5, outer radius 11, 12 spokes and thickness 2.
        ''' </summary>
        <Category("LoadingCircle")> _
        Public Property StylePreset() As StylePresets
            Get
                Return _StylePreset
            End Get
            Set(ByVal value As StylePresets)
                _StylePreset = value
                ' Each value goes through its property, so every one invalidates and NumberSpoke
                ' also resets brightest; the chosen preset does not change the values.
                InnerCircleRadius = 5
                OuterCircleRadius = 11
                NumberSpoke = 12
                SpokeThickness = 2
            End Set
        End Property

        Private Sub SpinTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles SpinTimer.Tick
            ' Math.Max avoids Mod by zero when NumberSpoke is 0. With 12 spokes, brightest counts
            ' 0 to 11 and then wraps to 0.
            brightest = (brightest + 1) Mod Math.Max(NumberSpoke, 1)
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            g.SmoothingMode = SmoothingMode.AntiAlias
            Dim cx As Single = Width / 2.0F
            Dim cy As Single = Height / 2.0F
            ' With NumberSpoke at 0 or below, the loop does not run, so the Mod and divisions by
            ' NumberSpoke inside it are never reached.
            For i As Integer = 0 To NumberSpoke - 1
                ' Spokes further behind the brightest one, going round, are fainter.
                Dim behind As Integer = (brightest - i + NumberSpoke) Mod NumberSpoke
                ' Taking π/2 away puts spoke 0 straight up; because screen y grows downward, the
                ' spokes go round clockwise, 30 degrees apart when there are 12.
                Dim angle As Double = Math.PI * 2 * i / NumberSpoke - Math.PI / 2
                ' The alpha is 255 * (N - behind) \ N, which replaces Color's own alpha. With 12
                ' spokes it is 255 at 0 behind, 233 at 1 behind and 21 at 11 behind, so it never
                ' reaches 0.
                Using pen As New Pen(Drawing.Color.FromArgb(255 * (NumberSpoke - behind) \ NumberSpoke, Color), SpokeThickness)
                    pen.StartCap = LineCap.Round
                    pen.EndCap = LineCap.Round
                    ' Each spoke runs along its angle from the inner circle to the outer circle
                    ' around the control's centre.
                    g.DrawLine(pen, CSng(cx + InnerCircleRadius * Math.Cos(angle)), CSng(cy + InnerCircleRadius * Math.Sin(angle)),
                               CSng(cx + OuterCircleRadius * Math.Cos(angle)), CSng(cy + OuterCircleRadius * Math.Sin(angle)))
                End Using
            Next
            MyBase.OnPaint(e)
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            ' Disposing the timer stops its ticks once the control is disposed.
            If disposing Then SpinTimer.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class
End Namespace
