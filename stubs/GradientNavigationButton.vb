' Stand-in for the Ascend.NET GradientNavigationButton control, which no package registry serves: a clickable
' control that paints a rounded gradient (highlight colours while hovered or active), its Image and its Text.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Namespace Ascend.Windows.Forms

    <DefaultEvent("Click")>
    Public Class GradientNavigationButton
        Inherits Control

        Private _allowAnimation As Boolean = True
        Private _antiAlias As Boolean = True
        Private _border As New Ascend.Border(1)
        Private _borderColor As New Ascend.BorderColor(System.Drawing.Color.Gray)
        Private _cornerRadius As New Ascend.CornerRadius(0)
        Private _highColor As Color = System.Drawing.Color.White
        Private _lowColor As Color = System.Drawing.Color.Gainsboro
        Private _highlightBorder As Boolean
        Private _highlightHighColor As Color = System.Drawing.Color.White
        Private _highlightLowColor As Color = System.Drawing.Color.LightSkyBlue
        Private _image As Image
        Private _imageAlign As ContentAlignment = ContentAlignment.MiddleLeft
        Private _imageList As ImageList
        Private _imageIndex As Integer = -1
        Private _stayActiveAfterClick As Boolean
        Private _active As Boolean
        Private _textAlign As ContentAlignment = ContentAlignment.MiddleCenter
        Private _hover As Boolean
        Private _pressed As Boolean

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor Or
                     ControlStyles.StandardClick Or ControlStyles.Selectable, True)
            Cursor = Cursors.Hand
        End Sub

        Protected Overrides ReadOnly Property DefaultSize() As Size
            Get
                Return New Size(100, 24)
            End Get
        End Property

        ''' <summary>Accepted for compatibility; the stand-in does not animate.</summary>
        <DefaultValue(True)>
        Public Property AllowAnimation() As Boolean
            Get
                Return _allowAnimation
            End Get
            Set(ByVal value As Boolean)
                _allowAnimation = value
            End Set
        End Property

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

        ''' <summary>When True the border is drawn one pixel wider while the button is hovered or active.</summary>
        Public Property HighlightBorder() As Boolean
            Get
                Return _highlightBorder
            End Get
            Set(ByVal value As Boolean)
                _highlightBorder = value
                Invalidate()
            End Set
        End Property

        Public Property HighlightGradientHighColor() As Color
            Get
                Return _highlightHighColor
            End Get
            Set(ByVal value As Color)
                _highlightHighColor = value
                Invalidate()
            End Set
        End Property

        Public Property HighlightGradientLowColor() As Color
            Get
                Return _highlightLowColor
            End Get
            Set(ByVal value As Color)
                _highlightLowColor = value
                Invalidate()
            End Set
        End Property

        Public Property Image() As Image
            Get
                If _image IsNot Nothing Then Return _image
                If _imageList IsNot Nothing AndAlso _imageIndex >= 0 AndAlso _imageIndex < _imageList.Images.Count Then
                    Return _imageList.Images(_imageIndex)
                End If
                Return Nothing
            End Get
            Set(ByVal value As Image)
                _image = value
                Invalidate()
            End Set
        End Property

        Public Property ImageAlign() As ContentAlignment
            Get
                Return _imageAlign
            End Get
            Set(ByVal value As ContentAlignment)
                _imageAlign = value
                Invalidate()
            End Set
        End Property

        Public Property ImageList() As ImageList
            Get
                Return _imageList
            End Get
            Set(ByVal value As ImageList)
                _imageList = value
                Invalidate()
            End Set
        End Property

        <DefaultValue(-1)>
        Public Property ImageIndex() As Integer
            Get
                Return _imageIndex
            End Get
            Set(ByVal value As Integer)
                _imageIndex = value
                Invalidate()
            End Set
        End Property

        ''' <summary>When True a click leaves the button in the highlighted (Active) state.</summary>
        Public Property StayActiveAfterClick() As Boolean
            Get
                Return _stayActiveAfterClick
            End Get
            Set(ByVal value As Boolean)
                _stayActiveAfterClick = value
                If Not value Then Active = False
            End Set
        End Property

        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property Active() As Boolean
            Get
                Return _active
            End Get
            Set(ByVal value As Boolean)
                _active = value
                Invalidate()
            End Set
        End Property

        Public Property TextAlign() As ContentAlignment
            Get
                Return _textAlign
            End Get
            Set(ByVal value As ContentAlignment)
                _textAlign = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            Invalidate()
        End Sub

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

        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            If _stayActiveAfterClick Then Active = True
            MyBase.OnClick(e)
        End Sub

        Protected Overrides Sub OnKeyUp(ByVal e As KeyEventArgs)
            MyBase.OnKeyUp(e)
            If e.KeyCode = Keys.Space OrElse e.KeyCode = Keys.Enter Then OnClick(EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnEnabledChanged(ByVal e As EventArgs)
            MyBase.OnEnabledChanged(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim lit As Boolean = Enabled AndAlso (_hover OrElse _active OrElse _pressed)
            Dim high As Color = If(lit, _highlightHighColor, _highColor)
            Dim low As Color = If(lit, _highlightLowColor, _lowColor)
            If _pressed Then
                Dim t As Color = high : high = low : low = t
            End If
            Dim border As Ascend.Border = _border
            If lit AndAlso _highlightBorder Then
                border = New Ascend.Border(border.Left + 1, border.Top + 1, border.Right + 1, border.Bottom + 1)
            End If
            AscendPaint.PaintShape(e.Graphics, ClientRectangle, _cornerRadius, high, low, LinearGradientMode.Vertical,
                                   border, _borderColor, _antiAlias)

            Dim area As Rectangle = Rectangle.Inflate(ClientRectangle, -2, -2)
            Dim img As Image = Image
            If img IsNot Nothing Then
                Dim p As Point = AlignIn(area, img.Size, _imageAlign)
                If Enabled Then
                    e.Graphics.DrawImage(img, p.X, p.Y, img.Width, img.Height)
                Else
                    ControlPaint.DrawImageDisabled(e.Graphics, img, p.X, p.Y, System.Drawing.Color.Transparent)
                End If
            End If
            If Not String.IsNullOrEmpty(Text) Then
                TextRenderer.DrawText(e.Graphics, Text, Font, area,
                                      If(Enabled, ForeColor, SystemColors.GrayText), TextFlags(_textAlign))
            End If
            MyBase.OnPaint(e)
        End Sub

        Private Shared Function AlignIn(ByVal area As Rectangle, ByVal sz As Size, ByVal align As ContentAlignment) As Point
            Dim x As Integer = area.X
            Dim y As Integer = area.Y
            Select Case align
                Case ContentAlignment.TopCenter, ContentAlignment.MiddleCenter, ContentAlignment.BottomCenter
                    x = area.X + (area.Width - sz.Width) \ 2
                Case ContentAlignment.TopRight, ContentAlignment.MiddleRight, ContentAlignment.BottomRight
                    x = area.Right - sz.Width
            End Select
            Select Case align
                Case ContentAlignment.MiddleLeft, ContentAlignment.MiddleCenter, ContentAlignment.MiddleRight
                    y = area.Y + (area.Height - sz.Height) \ 2
                Case ContentAlignment.BottomLeft, ContentAlignment.BottomCenter, ContentAlignment.BottomRight
                    y = area.Bottom - sz.Height
            End Select
            Return New Point(x, y)
        End Function

        Private Shared Function TextFlags(ByVal align As ContentAlignment) As TextFormatFlags
            Dim f As TextFormatFlags = TextFormatFlags.SingleLine Or TextFormatFlags.EndEllipsis
            Select Case align
                Case ContentAlignment.TopCenter, ContentAlignment.MiddleCenter, ContentAlignment.BottomCenter
                    f = f Or TextFormatFlags.HorizontalCenter
                Case ContentAlignment.TopRight, ContentAlignment.MiddleRight, ContentAlignment.BottomRight
                    f = f Or TextFormatFlags.Right
            End Select
            Select Case align
                Case ContentAlignment.MiddleLeft, ContentAlignment.MiddleCenter, ContentAlignment.MiddleRight
                    f = f Or TextFormatFlags.VerticalCenter
                Case ContentAlignment.BottomLeft, ContentAlignment.BottomCenter, ContentAlignment.BottomRight
                    f = f Or TextFormatFlags.Bottom
            End Select
            Return f
        End Function

    End Class

End Namespace
