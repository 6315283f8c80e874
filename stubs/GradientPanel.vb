' Stand-in for the Ascend.NET GradientPanel control, which no package registry serves: a Panel that paints a
' gradient between GradientHighColor and GradientLowColor inside rounded corners (CornerRadius), with an optional border.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Namespace Ascend.Windows.Forms

    Public Class GradientPanel
        Inherits Panel

        Private _antiAlias As Boolean = True
        Private _cornerRadius As New Ascend.CornerRadius(0)
        Private _highColor As Color = System.Drawing.Color.White
        Private _lowColor As Color = System.Drawing.Color.Gainsboro
        Private _gradientMode As LinearGradientMode = LinearGradientMode.Vertical
        Private _border As New Ascend.Border(0)
        Private _borderColor As New Ascend.BorderColor(System.Drawing.Color.Gray)

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
        End Sub

        <DefaultValue(True)>
        Public Property AntiAlias() As Boolean
            Get
                Return _antiAlias
            End Get
            Set(ByVal value As Boolean)
                _antiAlias = value
                Invalidate()
            End Set
        End Property

        Public Property CornerRadius() As Ascend.CornerRadius
            Get
                Return _cornerRadius
            End Get
            Set(ByVal value As Ascend.CornerRadius)
                _cornerRadius = value
                Invalidate()
            End Set
        End Property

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

        <DefaultValue(GetType(LinearGradientMode), "Vertical")>
        Public Property GradientMode() As LinearGradientMode
            Get
                Return _gradientMode
            End Get
            Set(ByVal value As LinearGradientMode)
                _gradientMode = value
                Invalidate()
            End Set
        End Property

        Public Property Border() As Ascend.Border
            Get
                Return _border
            End Get
            Set(ByVal value As Ascend.Border)
                _border = value
                Invalidate()
            End Set
        End Property

        Public Property BorderColor() As Ascend.BorderColor
            Get
                Return _borderColor
            End Get
            Set(ByVal value As Ascend.BorderColor)
                _borderColor = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            AscendPaint.PaintShape(e.Graphics, ClientRectangle, _cornerRadius, _highColor, _lowColor, _gradientMode,
                                   _border, _borderColor, _antiAlias)
            MyBase.OnPaint(e)
        End Sub

    End Class

End Namespace
