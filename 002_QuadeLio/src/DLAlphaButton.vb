Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

''' <summary>
''' A clickable image/text button painted at a variable alpha: it rests at AlphaMin, rises to AlphaMax
''' while the mouse is over it and falls back when it leaves. With FlashAlphaAnimation on it flashes
''' to AlphaMax every FlashAlphaAnimationInterval ms after a first wait of FlashAlphaAnimationDelay ms.
''' A left click raises ButtonClick; holding a button down for LongPressMs raises ButtonLongPress
''' instead.
''' </summary>
Public Class DLAlphaButton
    Inherits UserControl

    ''' <summary>
    ''' ButtonClick is raised only by PerformClick, which is reached on a left release inside the
    ''' control that did not turn into a long press, or on Enter or Space when
    ''' EnterActsLikeLeftClick is on. A disabled button raises nothing.
    ''' </summary>
    Public Event ButtonClick(ByVal sender As Object, ByVal e As MouseEventArgs)
    ''' <summary>
    ''' ButtonLongPress is raised by PressTimer after LongPressMs of an unbroken press with any
    ''' mouse button. A MouseLeave during the press stops the timer, so a press cut short that way
    ''' never fires it.
    ''' </summary>
    Public Event ButtonLongPress(ByVal sender As Object)

    ''' <summary>How long the mouse must stay down to count as a long press.</summary>
    Public Const LongPressMs As Integer = 1000

    ''' <summary>
    ''' AnimTimer moves _alpha one step toward its target every 30 ms and switches itself off once
    ''' the target is reached. Mouse enter, mouse leave and each flash switch it back on.
    ''' </summary>
    Private WithEvents AnimTimer As New Timer With {.Interval = 30}
    ''' <summary>
    ''' FlashTimer's first tick comes after FlashAlphaAnimationDelay. Each tick then resets its
    ''' Interval to FlashAlphaAnimationInterval.
    ''' </summary>
    Private WithEvents FlashTimer As New Timer
    ''' <summary>
    ''' PressTimer is used one-shot: it is enabled on mouse down and disabled on mouse up, on mouse
    ''' leave, or by its own tick.
    ''' </summary>
    Private WithEvents PressTimer As New Timer With {.Interval = LongPressMs}
    Private ReadOnly Tip As New ToolTip
    ''' <summary>
    ''' _alpha is a Single so that fractional dynamic steps add up without rounding. Painting reads
    ''' it only through CurrentAlpha, which clamps and rounds it.
    ''' </summary>
    Private _alpha As Single = 255
    ''' <summary>
    ''' _hover and _pressed choose the animation target and the colours. _longPressed stops the
    ''' release from clicking. _active is toggled by PerformClick when ActiveOnClick is on.
    ''' </summary>
    Private _hover, _pressed, _longPressed, _active As Boolean

    Public Sub New()
        ' UserPaint with AllPaintingInWmPaint and OptimizedDoubleBuffer makes OnPaint draw
        ' everything into a buffer, which avoids flicker during the 30 ms repaints. ResizeRedraw
        ' rebuilds the rounded path after every resize, and SupportsTransparentBackColor permits
        ' the Transparent BackColor set next.
        SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
        BackColor = Color.Transparent
        ' Field initialisers have already run here, so _alphaMin is 150 and the first paint shows
        ' the resting alpha instead of 255.
        _alpha = AlphaMin
    End Sub

#Region "Properties"
    Private _alphaMin As Byte = 150
    Public Property AlphaMin As Byte
        Get
            Return _alphaMin
        End Get
        Set(ByVal value As Byte)
            _alphaMin = value
            ' While the mouse is over the button, _alpha is left alone; the new minimum becomes
            ' the target once the mouse leaves.
            If Not _hover Then
                _alpha = value
                Invalidate()
            End If
        End Set
    End Property
    ''' <summary>
    ''' AlphaMax has no setter logic, so a change shows at the next animation step or flash. A value
    ''' at or below AlphaMin turns off the caption colour interpolation in OnPaint.
    ''' </summary>
    Public Property AlphaMax As Byte = 255

    Private _tip As String
    Public Property AlphaToolTip As String
        Get
            Return _tip
        End Get
        Set(ByVal value As String)
            _tip = value
            ' Tip shows the text while the mouse rests on the control. Tip is disposed with the
            ' control.
            Tip.SetToolTip(Me, value)
        End Set
    End Property

    Private _caption As String = ""
    Public Property Caption As String
        Get
            Return _caption
        End Get
        Set(ByVal value As String)
            _caption = value
            Invalidate()
        End Set
    End Property

    Private _image As Image
    Public Property Image As Image
        Get
            Return _image
        End Get
        Set(ByVal value As Image)
            _image = value
            Invalidate()
        End Set
    End Property

    Private _flash As Boolean
    ''' <summary>Starts or stops the flashing; the first flash comes after FlashAlphaAnimationDelay ms.</summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property FlashAlphaAnimation As Boolean
        Get
            Return _flash
        End Get
        Set(ByVal value As Boolean)
            _flash = value
            ' Disabling the timer first restarts the countdown, so switching flashing on always
            ' begins with the full delay rather than the interval left from an earlier tick.
            FlashTimer.Enabled = False
            ' Math.Max(1, …) keeps the Interval at 1 or above, because Timer.Interval rejects
            ' values below 1.
            FlashTimer.Interval = Math.Max(1, FlashAlphaAnimationDelay)
            FlashTimer.Enabled = value
        End Set
    End Property
    ''' <summary>
    ''' The delay is read only when FlashAlphaAnimation is set, so a later change waits until
    ''' FlashAlphaAnimation is set again.
    ''' </summary>
    Public Property FlashAlphaAnimationDelay As Integer = 1500
    ''' <summary>
    ''' The interval is read on every flash tick, so a change applies from the next flash.
    ''' </summary>
    Public Property FlashAlphaAnimationInterval As Integer = 1500

    ''' <summary>
    ''' ButtonFont is used both to measure the caption (GetPreferredSize, OnPaint) and to draw it.
    ''' </summary>
    Public Property ButtonFont As Font = New Font("Calibri", 9.0!)
    Public Property ButtonForeColor As Color = Color.Black
    ''' <summary>
    ''' ButtonForeColorHigh is the caption colour on hover and the end point of the caption colour
    ''' interpolation.
    ''' </summary>
    Public Property ButtonForeColorHigh As Color = Color.Black
    ''' <summary>Used for the caption instead of ButtonForeColor when set.</summary>
    Public Property TextColor As Color = Color.Empty
    ''' <summary>
    ''' Only the widest of the four sides is used, as a single pen width around the whole path.
    ''' </summary>
    Public Property ButtonBorder As New Ascend.Border(1)
    ''' <summary>
    ''' Only the Top colour is read when the border is drawn.
    ''' </summary>
    Public Property BorderColor As New Ascend.BorderColor(SystemColors.ActiveCaption)
    ''' <summary>
    ''' Each corner radius is clipped to half the shorter side of the button by RoundedPath.
    ''' </summary>
    Public Property CornerRadius As New Ascend.CornerRadius(8)
    Public Property GradientHighColor As Color = Color.White
    Public Property GradientLowColor As Color = Color.LightSlateGray
    Public Property GradientMode As LinearGradientMode = LinearGradientMode.Vertical
    ''' <summary>
    ''' Only the High colour's emptiness is tested: when it is set, both highlight colours replace
    ''' the gradient on hover, even if the Low one is still Empty.
    ''' </summary>
    Public Property HighlightGradientHighColor As Color = Color.Empty
    Public Property HighlightGradientLowColor As Color = Color.Empty
    ''' <summary>
    ''' When ActiveGradientHighColor is Empty, an active or pressed button keeps its normal gradient
    ''' and gets no hover lightening either.
    ''' </summary>
    Public Property ActiveGradientHighColor As Color = Color.Empty
    Public Property ActiveGradientLowColor As Color = Color.Empty
    ''' <summary>A click toggles an active state painted in the Active gradient colours.</summary>
    Public Property ActiveOnClick As Boolean
    ''' <summary>Brightness factors for the hover gradient when no highlight colours are set.</summary>
    Public Property HighColorLumiance As Single = 1.0!
    ''' <summary>
    ''' On hover each RGB channel of GradientLowColor is multiplied and capped at 255. For example,
    ''' LightSlateGray (119,136,153) × 1.2 gives (143,163,184).
    ''' </summary>
    Public Property LowColorLuminance As Single = 1.0!
    ''' <summary>Solid paints GradientHighColor only; DisplayDriverOff paints no background; the rest a gradient.</summary>
    Public Property RenderMode As Ascend.Windows.Forms.RenderMode = Ascend.Windows.Forms.RenderMode.SolidGradient
    ''' <summary>
    ''' Only when on does OnPaint set SmoothingMode; when off, the Graphics keeps the mode it came
    ''' with.
    ''' </summary>
    Public Property AntiAlias As Boolean = True
    ''' <summary>With ShowBorderOnHighlight the border is drawn only on hover.</summary>
    Public Property ShowBorderOnHighlight As Boolean
    ''' <summary>When off, a disabled button keeps its colours instead of turning grey.</summary>
    Public Property ShowDisabledBackgroundColor As Boolean = True
    Public Property ImageHighlight As Image
    Public Property ImageAlign As ContentAlignment = ContentAlignment.MiddleCenter
    Public Property TextAlign As ContentAlignment = ContentAlignment.MiddleCenter
    ''' <summary>Steps are a share of the remaining distance (fast, then slow) rather than fixed.</summary>
    Public Property IsDynamicAnimationStep As Boolean = True
    ''' <summary>The caption colour moves with the alpha instead of switching on hover.</summary>
    Public Property IsTextColorAnimationEnabled As Boolean
    ''' <summary>The image fades with the button; otherwise it is drawn opaque.</summary>
    Public Property IsImageAnimationEnabled As Boolean
    ''' <summary>
    ''' Space also counts as Enter. Keys reach OnKeyDown only while the control has focus.
    ''' </summary>
    Public Property EnterActsLikeLeftClick As Boolean = True

    ''' <summary>
    ''' Set by the designers and read nowhere: no designer gives them a value that would change the
    ''' button.
    ''' </summary>
    Public Property HighlightBorder As Boolean
    Public Property ImageList As ImageList
    Public Property ImageIndex As Integer
    Public Property ImageKey As String
    Public Property ImageMakeHighlightBright As Boolean
    Public Property ImageMakeHighlightRed As Boolean
    Public Property ImageMakeHighlightGreen As Boolean
    Public Property ImageMakeHighlightBlue As Boolean
    Public Property ImageMakeHighlightYellow As Boolean
    Public Property dynamicFontSize As Boolean
    Public Property DialogResult As DialogResult
    Public Property debugReset As Boolean
#End Region

#Region "Animation and input"
    ''' <summary>
    ''' Each tick recomputes the target, so a hover change in the middle of a fade reverses it from
    ''' the current value without a jump.
    ''' </summary>
    Private Sub AnimTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles AnimTimer.Tick
        Dim target As Single = AlphaMin
        If _hover OrElse _pressed Then target = AlphaMax
        Dim diff As Single = target - _alpha
        Dim stepSize As Single = 15
        ' With dynamic steps, 150→255 goes 176.25, 195.94, 210.70 and so on, a quarter of the
        ' remaining gap each tick. The floor of 2 makes the fade end; without it the step would
        ' shrink forever. With a fixed step of 15 it takes 7 ticks, the last one snapping from
        ' 240.
        If IsDynamicAnimationStep Then stepSize = Math.Max(2.0!, Math.Abs(diff) / 4)
        ' Snapping when the gap is within one step prevents overshoot and oscillation, and lets
        ' the timer stop.
        If Math.Abs(diff) <= stepSize Then
            _alpha = target
            AnimTimer.Enabled = False
        Else
            _alpha += Math.Sign(diff) * stepSize
        End If
        Invalidate()
    End Sub

    ''' <summary>
    ''' Each flash jumps to AlphaMax, and the restarted AnimTimer fades it back toward AlphaMin.
    ''' While the mouse is over the button the target is already AlphaMax, so no flash is visible.
    ''' </summary>
    Private Sub FlashTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles FlashTimer.Tick
        FlashTimer.Interval = Math.Max(1, FlashAlphaAnimationInterval)
        _alpha = AlphaMax
        AnimTimer.Enabled = True
        Invalidate()
    End Sub

    ''' <summary>
    ''' No Invalidate is needed here: the first AnimTimer tick repaints, which is also when a
    ''' highlight image appears.
    ''' </summary>
    Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
        _hover = True
        AnimTimer.Enabled = True
        MyBase.OnMouseEnter(e)
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
        _hover = False
        ' A press that meets MouseLeave is cancelled, so its MouseUp clicks nothing and no long
        ' press fires.
        _pressed = False
        PressTimer.Enabled = False
        AnimTimer.Enabled = True
        MyBase.OnMouseLeave(e)
    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        _pressed = True
        ' _longPressed is cleared so that an earlier long press does not block this press's click.
        ' Invalidate shows the pressed colours at once.
        _longPressed = False
        PressTimer.Enabled = True
        Invalidate()
        MyBase.OnMouseDown(e)
    End Sub

    Private Sub PressTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles PressTimer.Tick
        ' The timer is disabled first so that it fires once per press.
        PressTimer.Enabled = False
        _longPressed = True
        RaiseEvent ButtonLongPress(Me)
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        ' The flags are captured before they are reset. A release at (-3,10) lies outside
        ' ClientRectangle and makes no click.
        Dim wasPressed As Boolean = _pressed AndAlso Not _longPressed
        _pressed = False
        PressTimer.Enabled = False
        ' A press that became a long press, or a release outside the button, is no click.
        If wasPressed AndAlso e.Button = MouseButtons.Left AndAlso ClientRectangle.Contains(e.Location) Then PerformClick(e)
        Invalidate()
        MyBase.OnMouseUp(e)
    End Sub

    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
        ' The synthetic click lies at the centre: a 100×30 button gives (50,15), using integer
        ' division.
        If EnterActsLikeLeftClick AndAlso (e.KeyCode = Keys.Enter OrElse e.KeyCode = Keys.Space) Then PerformClick(New MouseEventArgs(MouseButtons.Left, 1, Width \ 2, Height \ 2, 0))
        MyBase.OnKeyDown(e)
    End Sub

    ''' <summary>Raises ButtonClick (when enabled) and toggles the active state.</summary>
    Public Sub PerformClick(ByVal e As MouseEventArgs)
        ' A disabled button neither toggles _active nor raises ButtonClick.
        If Not Enabled Then Return
        If ActiveOnClick Then _active = Not _active
        RaiseEvent ButtonClick(Me, e)
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The timers and the tooltip are released only on an explicit Dispose, not from a
        ' finaliser.
        If disposing Then
            AnimTimer.Dispose()
            FlashTimer.Dispose()
            PressTimer.Dispose()
            Tip.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
#End Region

#Region "Painting"
    ''' <summary>Current alpha, between AlphaMin and AlphaMax.</summary>
    <Browsable(False)>
    Public ReadOnly Property CurrentAlpha As Byte
        Get
            ' CByte rounds, so 176.25 gives 176 and 195.94 gives 196. The clamp keeps a stray
            ' value out of CByte's 0–255 range.
            Return CByte(Math.Max(0, Math.Min(255, _alpha)))
        End Get
    End Property

    ''' <summary>
    ''' WithAlpha scales the colour's own alpha instead of replacing it: A=255 with a=150 gives 150,
    ''' and A=128 with a=150 gives 75. Empty passes through unchanged.
    ''' </summary>
    Private Function WithAlpha(ByVal c As Color, ByVal a As Integer) As Color
        If c.IsEmpty Then Return c
        Return Color.FromArgb(CInt(c.A * a / 255), c.R, c.G, c.B)
    End Function

    Private Shared Function Lighten(ByVal c As Color, ByVal f As Single) As Color
        Return Color.FromArgb(c.A, Math.Min(255, CInt(c.R * f)), Math.Min(255, CInt(c.G * f)), Math.Min(255, CInt(c.B * f)))
    End Function

    ''' <summary>
    ''' Left and Top alignments fall through with the outer X or Y. For outer (4,2,92,26) and a
    ''' 16×16 MiddleRight item, x = 96−16 = 80 and y = 2+(26−16)\2 = 7. An item larger than outer
    ''' gets a negative offset and overflows on both sides.
    ''' </summary>
    Private Shared Function Align(ByVal outer As Rectangle, ByVal sz As Size, ByVal a As ContentAlignment) As Rectangle
        Dim x As Integer = outer.X
        Dim y As Integer = outer.Y
        If a = ContentAlignment.TopCenter OrElse a = ContentAlignment.MiddleCenter OrElse a = ContentAlignment.BottomCenter Then x += (outer.Width - sz.Width) \ 2
        If a = ContentAlignment.TopRight OrElse a = ContentAlignment.MiddleRight OrElse a = ContentAlignment.BottomRight Then x = outer.Right - sz.Width
        If a = ContentAlignment.MiddleLeft OrElse a = ContentAlignment.MiddleCenter OrElse a = ContentAlignment.MiddleRight Then y += (outer.Height - sz.Height) \ 2
        If a = ContentAlignment.BottomLeft OrElse a = ContentAlignment.BottomCenter OrElse a = ContentAlignment.BottomRight Then y = outer.Bottom - sz.Height
        Return New Rectangle(New Point(x, y), sz)
    End Function

    ''' <summary>
    ''' GetPreferredSize and OnPaint both use this, so the preferred size follows the highlight
    ''' image while the mouse is over the button.
    ''' </summary>
    Private Function CurrentImage() As Image
        If _hover AndAlso ImageHighlight IsNot Nothing Then Return ImageHighlight
        Return Image
    End Function

    ''' <summary>The size that fits image and caption, which AutoSize takes (btnGoGoGo).</summary>
    Public Overrides Function GetPreferredSize(ByVal proposedSize As Size) As Size
        ' Width is image + text + padding + 12, and height is the larger of the two + padding + 8.
        ' A 16×16 image with a 40×14 caption and no padding gives 68×24. An empty caption adds no
        ' width, but its measured height still enters the Max.
        Dim img As Image = CurrentImage()
        Dim imgSize As Size = Size.Empty
        If img IsNot Nothing Then imgSize = img.Size
        Dim textSize As Size = TextRenderer.MeasureText(Caption, ButtonFont)
        Dim textWidth As Integer = textSize.Width
        If Caption = "" Then textWidth = 0
        Return New Size(imgSize.Width + textWidth + Padding.Horizontal + 12, Math.Max(imgSize.Height, textSize.Height) + Padding.Vertical + 8)
    End Function

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Dim g As Graphics = e.Graphics
        Dim a As Integer = CurrentAlpha
        Dim hi As Color = GradientHighColor
        Dim lo As Color = GradientLowColor
        ' Active colours take priority over hover, and a disabled button overrides both at the
        ' next step.
        If _active OrElse (_pressed AndAlso Not ActiveGradientHighColor.IsEmpty) Then
            If Not ActiveGradientHighColor.IsEmpty Then
                hi = ActiveGradientHighColor
                lo = ActiveGradientLowColor
            End If
        ElseIf _hover AndAlso HighlightGradientHighColor.IsEmpty Then
            hi = Lighten(hi, HighColorLumiance)
            lo = Lighten(lo, LowColorLuminance)
        ElseIf _hover Then
            hi = HighlightGradientHighColor
            lo = HighlightGradientLowColor
        End If
        If Not Enabled AndAlso ShowDisabledBackgroundColor Then
            hi = Color.Gainsboro
            lo = Color.DarkGray
        End If
        ' With lo = hi the gradient brush paints one colour.
        If RenderMode = Ascend.Windows.Forms.RenderMode.Solid Then lo = hi
        If AntiAlias Then g.SmoothingMode = SmoothingMode.AntiAlias
        ' The path is one pixel smaller than the client so the border pen stays inside it. Below 2
        ' px the method returns before drawing any image or caption.
        Dim r As New Rectangle(0, 0, Width - 1, Height - 1)
        If r.Width < 2 OrElse r.Height < 2 Then Return
        Using path As GraphicsPath = RoundedPath(r, CornerRadius)
            If RenderMode <> Ascend.Windows.Forms.RenderMode.DisplayDriverOff Then
                ' The brush spans the full client, slightly larger than the path it fills.
                Using brush As New LinearGradientBrush(New Rectangle(0, 0, Width, Height), WithAlpha(hi, a), WithAlpha(lo, a), GradientMode)
                    g.FillPath(brush, path)
                End Using
            End If
            Dim bw As Integer = Math.Max(Math.Max(ButtonBorder.Left, ButtonBorder.Right), Math.Max(ButtonBorder.Top, ButtonBorder.Bottom))
            ' The border is drawn when the mouse is over the button or when ShowBorderOnHighlight
            ' is off.
            If bw > 0 AndAlso (_hover OrElse Not ShowBorderOnHighlight) Then
                Using pen As New Pen(WithAlpha(BorderColor.Top, a), bw)
                    g.DrawPath(pen, path)
                End Using
            End If
        End Using

        ' Content is inset 4 px horizontally and 2 px vertically; a 100×30 client gives
        ' (4,2,92,26).
        Dim inner As Rectangle = Rectangle.Inflate(ClientRectangle, -4, -2)
        Dim img As Image = CurrentImage()
        If img IsNot Nothing Then
            Dim ir As Rectangle = Align(inner, img.Size, ImageAlign)
            Dim m As New ColorMatrix
            ' Matrix33 scales the image's alpha. The default identity matrix leaves the image at
            ' its own opacity.
            If IsImageAnimationEnabled Then m.Matrix33 = a / 255.0!
            Using ia As New ImageAttributes
                ia.SetColorMatrix(m)
                g.DrawImage(img, ir, 0, 0, img.Width, img.Height, GraphicsUnit.Pixel, ia)
            End Using
            ' Text beside a left- or right-aligned image starts after it.
            If Caption <> "" AndAlso ir.Left <= inner.Left + 1 AndAlso ImageAlign <> ContentAlignment.MiddleCenter Then inner = Rectangle.FromLTRB(ir.Right + 2, inner.Top, inner.Right, inner.Bottom)
        End If
        If Caption <> "" Then
            Dim baseColor As Color = TextColor
            If baseColor.IsEmpty Then baseColor = ButtonForeColor
            Dim fore As Color = baseColor
            If _hover Then fore = ButtonForeColorHigh
            If IsTextColorAnimationEnabled AndAlso AlphaMax > AlphaMin Then
                ' t is the alpha's place between the limits: AlphaMin 150, AlphaMax 255 and _alpha
                ' 202.5 give t = 0.5. Black toward white then becomes (128,128,128). This colour
                ' replaces the plain hover switch.
                Dim t As Single = Math.Max(0, Math.Min(1, (_alpha - AlphaMin) / (AlphaMax - AlphaMin)))
                fore = Color.FromArgb(CInt(baseColor.R + (ButtonForeColorHigh.R - CInt(baseColor.R)) * t), CInt(baseColor.G + (ButtonForeColorHigh.G - CInt(baseColor.G)) * t), CInt(baseColor.B + (ButtonForeColorHigh.B - CInt(baseColor.B)) * t))
            End If
            ' The disabled grey wins over every other caption colour.
            If Not Enabled Then fore = SystemColors.GrayText
            Dim ts As Size = TextRenderer.MeasureText(Caption, ButtonFont)
            Using brush As New SolidBrush(fore)
                ' The caption is placed using TextRenderer's measurement but drawn with
                ' Graphics.DrawString.
                g.DrawString(Caption, ButtonFont, brush, Align(inner, ts, TextAlign).Location)
            End Using
        End If
    End Sub

    Private Shared Function RoundedPath(ByVal r As Rectangle, ByVal radius As Ascend.CornerRadius) As GraphicsPath
        ' Radii are clipped to half the shorter side so that opposite arcs cannot overlap. A 99×29
        ' path gives maxR 14, so the default 8 stays.
        Dim maxR As Integer = Math.Max(0, Math.Min(r.Width, r.Height) \ 2)
        Dim path As New GraphicsPath()
        Dim tl As Integer = Math.Min(radius.TopLeft, maxR)
        Dim tr As Integer = Math.Min(radius.TopRight, maxR)
        Dim br As Integer = Math.Min(radius.BottomRight, maxR)
        Dim bl As Integer = Math.Min(radius.BottomLeft, maxR)
        If tl > 0 Then
            path.AddArc(r.X, r.Y, tl * 2, tl * 2, 180, 90)
        Else
            ' A zero radius adds a zero-length line at the corner point, so the outline runs
            ' through the square corner.
            path.AddLine(r.X, r.Y, r.X, r.Y)
        End If
        If tr > 0 Then
            path.AddArc(r.Right - tr * 2, r.Y, tr * 2, tr * 2, 270, 90)
        Else
            path.AddLine(r.Right, r.Y, r.Right, r.Y)
        End If
        If br > 0 Then
            path.AddArc(r.Right - br * 2, r.Bottom - br * 2, br * 2, br * 2, 0, 90)
        Else
            path.AddLine(r.Right, r.Bottom, r.Right, r.Bottom)
        End If
        If bl > 0 Then
            path.AddArc(r.X, r.Bottom - bl * 2, bl * 2, bl * 2, 90, 90)
        Else
            path.AddLine(r.X, r.Bottom, r.X, r.Bottom)
        End If
        ' CloseFigure joins the last corner back to the first; GraphicsPath links the segments in
        ' between.
        path.CloseFigure()
        Return path
    End Function
#End Region

End Class
