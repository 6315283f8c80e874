' Stand-in for the Ascend.NET value types (Ascend.Border, Ascend.BorderColor, Ascend.CornerRadius) and the
' Ascend.Windows.Forms.RenderMode enum, which no package registry serves: plain values that ClipTable's designers
' assign to GradientPanel, GradientNavigationButton and the DLAlphaButton.
Imports System.Drawing.Drawing2D

Namespace Ascend

    ''' <summary>Border widths in pixels, one per side.</summary>
    Public Structure Border
        Public Left As Integer
        Public Top As Integer
        Public Right As Integer
        Public Bottom As Integer

        Public Sub New(ByVal all As Integer)
            Left = all
            Top = all
            Right = all
            Bottom = all
        End Sub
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
            Me.TopLeft = topLeft
            Me.TopRight = topRight
            Me.BottomLeft = bottomLeft
            Me.BottomRight = bottomRight
        End Sub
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

    ''' <summary>Shared painting for the Ascend stand-ins: rounded shape, vertical gradient fill, border.</summary>
    Friend Module AscendPaint

        Private Function RoundedPath(ByVal r As Rectangle, ByVal radius As Ascend.CornerRadius) As GraphicsPath
            Dim maxR As Integer = Math.Min(r.Width, r.Height) \ 2
            Dim path As New GraphicsPath()
            AddCorner(path, r.X, r.Y, Math.Min(radius.TopLeft, maxR), 180)
            AddCorner(path, r.Right, r.Y, Math.Min(radius.TopRight, maxR), 270)
            AddCorner(path, r.Right, r.Bottom, Math.Min(radius.BottomRight, maxR), 0)
            AddCorner(path, r.X, r.Bottom, Math.Min(radius.BottomLeft, maxR), 90)
            path.CloseFigure()
            Return path
        End Function

        ''' <summary>Adds the corner at (x, y): a quarter arc of radius rad starting at angle, or the point itself.</summary>
        Private Sub AddCorner(ByVal path As GraphicsPath, ByVal x As Integer, ByVal y As Integer, ByVal rad As Integer, ByVal angle As Integer)
            If rad <= 0 Then
                path.AddLine(x, y, x, y)
                Return
            End If
            Dim left As Integer = x
            Dim top As Integer = y
            If angle = 270 OrElse angle = 0 Then
                left = x - rad * 2
            End If
            If angle = 0 OrElse angle = 90 Then
                top = y - rad * 2
            End If
            path.AddArc(left, top, rad * 2, rad * 2, angle, 90)
        End Sub

        ''' <summary>Fills the rounded client area with a vertical gradient from high to low colour and draws a border of borderWidth.</summary>
        Friend Sub PaintShape(ByVal g As Graphics, ByVal bounds As Rectangle, ByVal radius As Ascend.CornerRadius,
                              ByVal highColor As Color, ByVal lowColor As Color, ByVal antiAlias As Boolean,
                              ByVal borderWidth As Integer, ByVal borderColor As Color)
            If bounds.Width < 2 OrElse bounds.Height < 2 Then
                Return
            End If
            If antiAlias Then
                g.SmoothingMode = SmoothingMode.AntiAlias
            End If
            Dim r As New Rectangle(bounds.X, bounds.Y, bounds.Width - 1, bounds.Height - 1)
            Using path As GraphicsPath = RoundedPath(r, radius)
                Using brush As New LinearGradientBrush(bounds, highColor, lowColor, LinearGradientMode.Vertical)
                    g.FillPath(brush, path)
                End Using
            End Using
            If borderWidth <= 0 OrElse borderColor.A = 0 Then
                Return
            End If
            Dim inner As Rectangle = Rectangle.Inflate(r, -(borderWidth \ 2), -(borderWidth \ 2))
            Using path As GraphicsPath = RoundedPath(inner, radius)
                Using pen As New Pen(borderColor, borderWidth)
                    g.DrawPath(pen, path)
                End Using
            End Using
        End Sub

    End Module

End Namespace
