' Stand-in for the Ascend.NET GradientNavigationButton control, which no package registry serves: a clickable
' control that paints a rounded gradient (the highlight colours while hovered, swapped while pressed) and its Text.

Namespace Ascend.Windows.Forms

    Public Class GradientNavigationButton
        Inherits Control

        Private _hover As Boolean
        Private _pressed As Boolean

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor Or
                     ControlStyles.StandardClick Or ControlStyles.Selectable, True)
            Cursor = Cursors.Hand
        End Sub

        ' Set by the designers. The stand-in does not animate; no designer sets an ImageIndex, so no image is drawn;
        ' the text is drawn centred (the TextAlign they set); the top of BorderColor colours the whole border.
        Public Property AllowAnimation() As Boolean = True
        Public Property AntiAlias() As Boolean = True
        Public Property BorderColor() As New Ascend.BorderColor(System.Drawing.Color.Gray)
        Public Property CornerRadius() As Ascend.CornerRadius
        Public Property GradientLowColor() As Color = System.Drawing.Color.Gainsboro
        Public Property HighlightGradientLowColor() As Color = System.Drawing.Color.LightSkyBlue
        Public Property ImageAlign() As ContentAlignment = ContentAlignment.MiddleLeft
        Public Property ImageList() As ImageList
        Public Property StayActiveAfterClick() As Boolean
        Public Property TextAlign() As ContentAlignment = ContentAlignment.MiddleCenter

        ''' <summary>When True the border is drawn one pixel wider while the button is hovered.</summary>
        Public Property HighlightBorder() As Boolean

        Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
            MyBase.OnMouseEnter(e)
            _hover = True
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
            MyBase.OnMouseLeave(e)
            _hover = False
            _pressed = False
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If e.Button = MouseButtons.Left Then
                _pressed = True
                Invalidate()
            End If
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            _pressed = False
            Invalidate()
        End Sub

        Protected Overrides Sub OnKeyUp(ByVal e As KeyEventArgs)
            MyBase.OnKeyUp(e)
            If e.KeyCode = Keys.Space OrElse e.KeyCode = Keys.Enter Then
                OnClick(EventArgs.Empty)
            End If
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim lit As Boolean = Enabled AndAlso (_hover OrElse _pressed)
            Dim high As Color = System.Drawing.Color.White
            Dim low As Color = GradientLowColor
            Dim borderWidth As Integer = 1
            Dim textColor As Color = ForeColor
            If lit Then
                low = HighlightGradientLowColor
                If HighlightBorder Then
                    borderWidth = 2
                End If
            End If
            If _pressed Then
                high = low
                low = System.Drawing.Color.White
            End If
            If Not Enabled Then
                textColor = SystemColors.GrayText
            End If
            AscendPaint.PaintShape(e.Graphics, ClientRectangle, CornerRadius, high, low, AntiAlias, borderWidth, BorderColor.Top)
            TextRenderer.DrawText(e.Graphics, Text, Font, Rectangle.Inflate(ClientRectangle, -2, -2), textColor,
                                  TextFormatFlags.SingleLine Or TextFormatFlags.EndEllipsis Or TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            MyBase.OnPaint(e)
        End Sub

    End Class

End Namespace
