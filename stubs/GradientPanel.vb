' Stand-in for the Ascend.NET GradientPanel control, which no package registry serves: a Panel that paints a
' vertical gradient between GradientHighColor and GradientLowColor inside rounded corners (CornerRadius).

Namespace Ascend.Windows.Forms

    Public Class GradientPanel
        Inherits Panel

        Private _highColor As Color = System.Drawing.Color.White
        Private _lowColor As Color = System.Drawing.Color.Gainsboro

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
        End Sub

        Public Property AntiAlias() As Boolean = True

        Public Property CornerRadius() As Ascend.CornerRadius

        Public Property GradientHighColor() As Color
            Get
                Return _highColor
            End Get
            Set(ByVal value As Color)
                _highColor = value
                Invalidate()
            End Set
        End Property

        Public Property GradientLowColor() As Color
            Get
                Return _lowColor
            End Get
            Set(ByVal value As Color)
                _lowColor = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            AscendPaint.PaintShape(e.Graphics, ClientRectangle, CornerRadius, _highColor, _lowColor, AntiAlias, 0, System.Drawing.Color.Empty)
            MyBase.OnPaint(e)
        End Sub

    End Class

End Namespace
