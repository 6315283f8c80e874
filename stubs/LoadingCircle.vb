' Stand-in for the MRG.Controls.UI.LoadingCircle control, which no package registry serves: while Active a
' timer steps the highlighted spoke round the circle; the spokes fade behind it.
Imports System.Drawing.Drawing2D

Namespace MRG.Controls.UI

    Public Class LoadingCircle
        Inherits Control

        ''' <summary>The spoke layouts the designers name; each sets the same spoke count, radii and thickness beside it.</summary>
        Public Enum StylePresets
            MacOSX
            IE7
        End Enum

        Private ReadOnly _timer As Timer
        Private _active As Boolean
        Private _position As Integer

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
            _timer = New Timer()
            _timer.Interval = 80
            AddHandler _timer.Tick, AddressOf OnTimerTick
        End Sub

        Public Property Active() As Boolean
            Get
                Return _active
            End Get
            Set(ByVal value As Boolean)
                _active = value
                _timer.Enabled = value
                Invalidate()
            End Set
        End Property

        ' Set before the circle spins; the next step draws them.
        Public Property Color() As Color = System.Drawing.Color.DarkGray
        Public Property InnerCircleRadius() As Integer = 8
        Public Property OuterCircleRadius() As Integer = 10
        Public Property NumberSpoke() As Integer = 10
        Public Property SpokeThickness() As Integer = 4
        ''' <summary>
        ''' Setting StylePreset changes nothing in this stub. In the MRG LoadingCircle, setting it
        ''' also sets NumberSpoke, SpokeThickness and both circle radii to the preset's values.
        ''' </summary>
        Public Property StylePreset() As StylePresets

        ''' <summary>Milliseconds between steps of the rotation.</summary>
        Public Property RotationSpeed() As Integer
            Get
                Return _timer.Interval
            End Get
            Set(ByVal value As Integer)
                _timer.Interval = value
            End Set
        End Property

        Private Sub OnTimerTick(ByVal sender As Object, ByVal e As EventArgs)
            _position = (_position + 1) Mod NumberSpoke
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            g.SmoothingMode = SmoothingMode.AntiAlias
            Dim cx As Single = ClientSize.Width / 2.0F
            Dim cy As Single = ClientSize.Height / 2.0F
            Dim inner As Single = Math.Min(InnerCircleRadius, OuterCircleRadius)
            Dim outer As Single = Math.Max(InnerCircleRadius, OuterCircleRadius)
            If outer - inner < 1 Then
                outer = inner + 1
            End If
            For i As Integer = 0 To NumberSpoke - 1
                ' The spoke at _position is the brightest; those behind it fade out.
                Dim alpha As Integer = 90
                If _active Then
                    Dim age As Integer = (_position - i + NumberSpoke) Mod NumberSpoke
                    alpha = CInt(255 - age * (200.0 / NumberSpoke))
                End If
                Dim angle As Double = (i * 360.0 / NumberSpoke - 90) * Math.PI / 180.0
                Dim cos As Single = CSng(Math.Cos(angle))
                Dim sin As Single = CSng(Math.Sin(angle))
                Using pen As New Pen(System.Drawing.Color.FromArgb(alpha * Color.A \ 255, Color), SpokeThickness)
                    pen.StartCap = LineCap.Round
                    pen.EndCap = LineCap.Round
                    g.DrawLine(pen, cx + inner * cos, cy + inner * sin, cx + outer * cos, cy + outer * sin)
                End Using
            Next
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                _timer.Stop()
                _timer.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub

    End Class

End Namespace
