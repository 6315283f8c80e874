' Stand-in for the Ascend.NET value types (Ascend.Border, Ascend.BorderColor, Ascend.CornerRadius), the
' Ascend.Windows.Forms.RenderMode enum and the Ascend.Windows.Controls namespace, which no package registry serves:
' plain values that ClipTable's designers assign to GradientPanel, GradientNavigationButton and the VelveMex/DLAlphaButton.
Imports System.Drawing.Drawing2D

Namespace Ascend

    ''' <summary>Border widths in pixels, one per side.</summary>
    Public Structure Border
        Public Left As Integer
        Public Top As Integer
        Public Right As Integer
        Public Bottom As Integer

        Public Sub New(ByVal all As Integer)
            Me.New(all, all, all, all)
        End Sub

        Public Sub New(ByVal left As Integer, ByVal top As Integer, ByVal right As Integer, ByVal bottom As Integer)
            Me.Left = Math.Max(0, left)
            Me.Top = Math.Max(0, top)
            Me.Right = Math.Max(0, right)
            Me.Bottom = Math.Max(0, bottom)
        End Sub

        Public ReadOnly Property IsUniform() As Boolean
            Get
                Return Left = Top AndAlso Top = Right AndAlso Right = Bottom
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return String.Format("{0}, {1}, {2}, {3}", Left, Top, Right, Bottom)
        End Function
    End Structure

    ''' <summary>Border colours, one per side.</summary>
    Public Structure BorderColor
        Public Left As Color
        Public Top As Color
        Public Right As Color
        Public Bottom As Color

        Public Sub New(ByVal all As Color)
            Me.New(all, all, all, all)
        End Sub

        Public Sub New(ByVal left As Color, ByVal top As Color, ByVal right As Color, ByVal bottom As Color)
            Me.Left = left
            Me.Top = top
            Me.Right = right
            Me.Bottom = bottom
        End Sub

        Public ReadOnly Property IsUniform() As Boolean
            Get
                Return Left = Top AndAlso Top = Right AndAlso Right = Bottom
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return String.Format("{0}, {1}, {2}, {3}", Left.Name, Top.Name, Right.Name, Bottom.Name)
        End Function
    End Structure

    ''' <summary>Corner radii in pixels: top-left, top-right, bottom-left, bottom-right.</summary>
    Public Structure CornerRadius
        Public TopLeft As Integer
        Public TopRight As Integer
        Public BottomLeft As Integer
        Public BottomRight As Integer

        Public Sub New(ByVal all As Integer)
            Me.New(all, all, all, all)
        End Sub

        Public Sub New(ByVal topLeft As Integer, ByVal topRight As Integer, ByVal bottomLeft As Integer, ByVal bottomRight As Integer)
            Me.TopLeft = Math.Max(0, topLeft)
            Me.TopRight = Math.Max(0, topRight)
            Me.BottomLeft = Math.Max(0, bottomLeft)
            Me.BottomRight = Math.Max(0, bottomRight)
        End Sub

        Public Overrides Function ToString() As String
            Return String.Format("{0}, {1}, {2}, {3}", TopLeft, TopRight, BottomLeft, BottomRight)
        End Function
    End Structure

End Namespace

Namespace Ascend.Windows.Forms

    ''' <summary>Painting styles named by the designers; the stand-ins paint every one as a plain gradient.</summary>
    Public Enum RenderMode
        Solid
        SolidGradient
        GradientStandard
        GradientTop
        Glass
        Aero
        Ascend
        Professional
        ToolStripProfessional
        DisplayDriverOff
    End Enum

    ''' <summary>Shared painting for the Ascend stand-ins: rounded shape, gradient fill, border.</summary>
    Friend Module AscendPaint

        Friend Function RoundedPath(ByVal r As Rectangle, ByVal radius As Ascend.CornerRadius) As GraphicsPath
            Dim maxR As Integer = Math.Max(0, Math.Min(r.Width, r.Height) \ 2)
            Dim tl As Integer = Math.Min(radius.TopLeft, maxR)
            Dim tr As Integer = Math.Min(radius.TopRight, maxR)
            Dim bl As Integer = Math.Min(radius.BottomLeft, maxR)
            Dim br As Integer = Math.Min(radius.BottomRight, maxR)
            Dim path As New GraphicsPath()
            If tl > 0 Then path.AddArc(r.X, r.Y, tl * 2, tl * 2, 180, 90) Else path.AddLine(r.X, r.Y, r.X, r.Y)
            If tr > 0 Then path.AddArc(r.Right - tr * 2, r.Y, tr * 2, tr * 2, 270, 90) Else path.AddLine(r.Right, r.Y, r.Right, r.Y)
            If br > 0 Then path.AddArc(r.Right - br * 2, r.Bottom - br * 2, br * 2, br * 2, 0, 90) Else path.AddLine(r.Right, r.Bottom, r.Right, r.Bottom)
            If bl > 0 Then path.AddArc(r.X, r.Bottom - bl * 2, bl * 2, bl * 2, 90, 90) Else path.AddLine(r.X, r.Bottom, r.X, r.Bottom)
            path.CloseFigure()
            Return path
        End Function

        ''' <summary>Fills the rounded client area with a gradient from high to low colour and draws the border.</summary>
        Friend Sub PaintShape(ByVal g As Graphics, ByVal bounds As Rectangle, ByVal radius As Ascend.CornerRadius,
                              ByVal highColor As Color, ByVal lowColor As Color, ByVal mode As LinearGradientMode,
                              ByVal border As Ascend.Border, ByVal borderColor As Ascend.BorderColor, ByVal antiAlias As Boolean)
            If bounds.Width < 2 OrElse bounds.Height < 2 Then Return
            g.SmoothingMode = If(antiAlias, SmoothingMode.AntiAlias, SmoothingMode.Default)
            Dim r As New Rectangle(bounds.X, bounds.Y, bounds.Width - 1, bounds.Height - 1)
            Using path As GraphicsPath = RoundedPath(r, radius)
                Using brush As New LinearGradientBrush(bounds, highColor, lowColor, mode)
                    g.FillPath(brush, path)
                End Using
            End Using
            DrawBorder(g, r, radius, border, borderColor)
        End Sub

        Private Function Visible(ByVal width As Integer, ByVal c As Color) As Boolean
            Return width > 0 AndAlso Not c.IsEmpty AndAlso c.A > 0
        End Function

        Friend Sub DrawBorder(ByVal g As Graphics, ByVal r As Rectangle, ByVal radius As Ascend.CornerRadius,
                              ByVal border As Ascend.Border, ByVal borderColor As Ascend.BorderColor)
            If border.IsUniform AndAlso borderColor.IsUniform Then
                If Not Visible(border.Top, borderColor.Top) Then Return
                Dim w As Integer = border.Top
                Dim inner As Rectangle = Rectangle.Inflate(r, -(w \ 2), -(w \ 2))
                If inner.Width < 1 OrElse inner.Height < 1 Then Return
                Using path As GraphicsPath = RoundedPath(inner, radius)
                    Using pen As New Pen(borderColor.Top, w)
                        g.DrawPath(pen, path)
                    End Using
                End Using
                Return
            End If
            ' Sides differ: draw each side (and its adjoining corners) in its own width and colour.
            Dim maxR As Integer = Math.Max(0, Math.Min(r.Width, r.Height) \ 2)
            Dim tl As Integer = Math.Min(radius.TopLeft, maxR)
            Dim tr As Integer = Math.Min(radius.TopRight, maxR)
            Dim bl As Integer = Math.Min(radius.BottomLeft, maxR)
            Dim br As Integer = Math.Min(radius.BottomRight, maxR)
            If Visible(border.Top, borderColor.Top) Then
                Using pen As New Pen(borderColor.Top, border.Top)
                    g.DrawLine(pen, r.X + tl, r.Y, r.Right - tr, r.Y)
                    If tl > 0 Then g.DrawArc(pen, r.X, r.Y, tl * 2, tl * 2, 180, 90)
                    If tr > 0 Then g.DrawArc(pen, r.Right - tr * 2, r.Y, tr * 2, tr * 2, 270, 90)
                End Using
            End If
            If Visible(border.Bottom, borderColor.Bottom) Then
                Using pen As New Pen(borderColor.Bottom, border.Bottom)
                    g.DrawLine(pen, r.X + bl, r.Bottom, r.Right - br, r.Bottom)
                    If br > 0 Then g.DrawArc(pen, r.Right - br * 2, r.Bottom - br * 2, br * 2, br * 2, 0, 90)
                    If bl > 0 Then g.DrawArc(pen, r.X, r.Bottom - bl * 2, bl * 2, bl * 2, 90, 90)
                End Using
            End If
            If Visible(border.Left, borderColor.Left) Then
                Using pen As New Pen(borderColor.Left, border.Left)
                    g.DrawLine(pen, r.X, r.Y + tl, r.X, r.Bottom - bl)
                End Using
            End If
            If Visible(border.Right, borderColor.Right) Then
                Using pen As New Pen(borderColor.Right, border.Right)
                    g.DrawLine(pen, r.Right, r.Y + tr, r.Right, r.Bottom - br)
                End Using
            End If
        End Sub

    End Module

End Namespace

Namespace Ascend.Windows.Controls

    ''' <summary>
    ''' frmMainScreen.4.vb imports Ascend.Windows.Controls but names nothing from it; this marker only makes the
    ''' namespace exist so that Imports resolves.
    ''' </summary>
    Public NotInheritable Class NamespaceMarker
        Private Sub New()
        End Sub
    End Class

End Namespace
