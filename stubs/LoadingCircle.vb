' Stand-in for the MRG.Controls.UI.LoadingCircle control, which no package registry serves: while Active a
' timer steps the highlighted spoke round the circle; the spokes fade behind it.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Namespace MRG.Controls.UI

    Public Class LoadingCircle
        Inherits Control

        ''' <summary>Ready-made spoke layouts; Custom keeps the values set one by one.</summary>
        Public Enum StylePresets
            Custom
            MacOSX
            Firefox
            IE7
        End Enum

        Private ReadOnly _timer As Timer
        Private _active As Boolean
        Private _color As Color = System.Drawing.Color.DarkGray
        Private _innerRadius As Integer = 8
        Private _outerRadius As Integer = 10
        Private _numberSpoke As Integer = 10
        Private _spokeThickness As Integer = 4
        Private _rotationSpeed As Integer = 80
        Private _stylePreset As StylePresets = StylePresets.Custom
        Private _position As Integer

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
            _timer = New Timer()
            _timer.Interval = _rotationSpeed
            AddHandler _timer.Tick, AddressOf OnTimerTick
        End Sub

        <DefaultValue(False)>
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

        Public Property Color() As Color
            Get
                Return _color
            End Get
            Set(ByVal value As Color)
                _color = value
                Invalidate()
            End Set
        End Property

        Public Property InnerCircleRadius() As Integer
            Get
                Return _innerRadius
            End Get
            Set(ByVal value As Integer)
                _innerRadius = Math.Max(0, value)
                Invalidate()
            End Set
        End Property

        Public Property OuterCircleRadius() As Integer
            Get
                Return _outerRadius
            End Get
            Set(ByVal value As Integer)
                _outerRadius = Math.Max(0, value)
                Invalidate()
            End Set
        End Property

        Public Property NumberSpoke() As Integer
            Get
                Return _numberSpoke
            End Get
            Set(ByVal value As Integer)
                _numberSpoke = Math.Max(1, value)
                _position = _position Mod _numberSpoke
                Invalidate()
            End Set
        End Property

        Public Property SpokeThickness() As Integer
            Get
                Return _spokeThickness
            End Get
            Set(ByVal value As Integer)
                _spokeThickness = Math.Max(1, value)
                Invalidate()
            End Set
        End Property

        ''' <summary>Milliseconds between steps of the rotation.</summary>
        Public Property RotationSpeed() As Integer
            Get
                Return _rotationSpeed
            End Get
            Set(ByVal value As Integer)
                _rotationSpeed = Math.Max(1, value)
                _timer.Interval = _rotationSpeed
            End Set
        End Property

        ''' <summary>Setting a preset (other than Custom) sets spoke count, radii and thickness; Color is kept.</summary>
        <DefaultValue(GetType(StylePresets), "Custom")>
        Public Property StylePreset() As StylePresets
            Get
                Return _stylePreset
            End Get
            Set(ByVal value As StylePresets)
                _stylePreset = value
                Select Case value
                    Case StylePresets.MacOSX
                        SetLayout(12, 5, 11, 2)
                    Case StylePresets.Firefox
                        SetLayout(9, 6, 7, 4)
                    Case StylePresets.IE7
                        SetLayout(24, 8, 9, 4)
                End Select
            End Set
        End Property

        Private Sub SetLayout(ByVal spokes As Integer, ByVal inner As Integer, ByVal outer As Integer, ByVal thickness As Integer)
            NumberSpoke = spokes
            InnerCircleRadius = inner
            OuterCircleRadius = outer
            SpokeThickness = thickness
        End Sub

        Private Sub OnTimerTick(ByVal sender As Object, ByVal e As EventArgs)
            _position = (_position + 1) Mod _numberSpoke
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            g.SmoothingMode = SmoothingMode.AntiAlias
            Dim cx As Single = ClientSize.Width / 2.0F
            Dim cy As Single = ClientSize.Height / 2.0F
            Dim inner As Single = Math.Min(_innerRadius, _outerRadius)
            Dim outer As Single = Math.Max(_innerRadius, _outerRadius)
            If outer - inner < 1 Then outer = inner + 1
            For i As Integer = 0 To _numberSpoke - 1
                ' The spoke at _position is the brightest; those behind it fade out.
                Dim age As Integer = (_position - i + _numberSpoke) Mod _numberSpoke
                Dim alpha As Integer = If(_active, CInt(255 - age * (200.0 / _numberSpoke)), 90)
                Dim angle As Double = (i * 360.0 / _numberSpoke - 90) * Math.PI / 180.0
                Dim cos As Single = CSng(Math.Cos(angle))
                Dim sin As Single = CSng(Math.Sin(angle))
                Using pen As New Pen(System.Drawing.Color.FromArgb(Math.Max(0, Math.Min(255, alpha)) * _color.A \ 255, _color), _spokeThickness)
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
