Imports System.Drawing.Drawing2D

''' <summary>
''' A painted title bar for a window or a docking panel: gradient background with rounded top corners,
''' icon or image, title, and the close, maximise and minimise buttons on the right. Dragging it moves
''' the parent form when Moveable. On a docking window (IsDockingWindow) the maximise button instead
''' toggles the docked state and raises DockUnDockRequest; docked (True) is the expanded state.
''' </summary>
Public Class DLWindowTitle
    Inherits UserControl

    ''' <summary>
    ''' Raised only by the Max button of a docking window, after the toggle, so it carries the new
    ''' state; since _isDocked starts True, the first click raises False.
    ''' </summary>
    Public Event DockUnDockRequest(ByVal isDocked As Boolean)

    Private Enum TitleButton
        None
        Close
        Max
        Min
    End Enum

    ''' <summary>
    ''' Hover state shared by the mouse handlers and OnPaint: _hoverButton picks which button gets
    ''' the highlight gradient, and _hover makes the buttons opaque and swaps in IconMouseOver.
    ''' </summary>
    Private _hoverButton As TitleButton = TitleButton.None
    Private _hover As Boolean
    Private _isDocked As Boolean = True
    ''' <summary>
    ''' Mouse position inside the bar, in control coordinates, where the left button went down;
    ''' OnMouseMove measures each drag step against it.
    ''' </summary>
    Private _dragStart As Point
    Private _dragging As Boolean

    Public Sub New()
        ' All drawing is done in OnPaint with double buffering; the transparent back colour lets
        ' the parent show through the area outside the rounded path.
        SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
        BackColor = Color.Transparent
    End Sub

#Region "Properties"
    Private _title As String = ""
    Public Property Title As String
        Get
            Return _title
        End Get
        Set(ByVal value As String)
            _title = value
            ' Each visual setter repaints at once; the remaining auto-properties do not, so
            ' changing them shows on the next paint.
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

    Private _icon As Icon
    Public Property Icon As Icon
        Get
            Return _icon
        End Get
        Set(ByVal value As Icon)
            _icon = value
            ' Copies the icon to the form now if the bar is already on one; OnParentChanged
            ' repeats this once it is placed.
            ExportIcon()
            Invalidate()
        End Set
    End Property

    Public Property TitleFont As Font = New Font("Segoe UI", 9.0!)
    Public Property TitleForeColor As Color = Color.Black
    ''' <summary>Fits the title's font size to the bar's height.</summary>
    Public Property DynamicTitleSize As Boolean
    Public Property IconMouseOver As Icon
    ''' <summary>Draws a shadow under icon and title.</summary>
    Public Property Icons3D As Boolean
    Public Property GradientHighColor As Color = Color.White
    Public Property GradientLowColor As Color = Color.Silver
    Public Property ButtonsHighlightGradientHighColor As Color = Color.White
    Public Property ButtonsHighlightGradientLowColor As Color = Color.Orange
    Public Property CloseButtonVisible As Boolean = True
    Public Property MaxButtonVisible As Boolean = True
    Public Property MinButtonVisible As Boolean = True
    ''' <summary>
    ''' Requested side of each square button; ButtonRect caps it at Height - 2 so it fits inside the
    ''' bar.
    ''' </summary>
    Public Property ControlButtonsWidth As Integer = 18
    ''' <summary>Alpha of the control buttons; they are opaque while the mouse is over the bar.</summary>
    Public Property ControlsAlphaLevel As Integer = 255
    ''' <summary>Alpha of the bar's background.</summary>
    Public Property PanelAlphaLevel As Integer = 255
    ''' <summary>Radius of the top corners.</summary>
    Public Property Curve As Integer = 8
    Public Property AntiAlias As Boolean = True
    ''' <summary>DisplayDriverOff paints no background; the rest a gradient.</summary>
    Public Property RenderMode As Ascend.Windows.Forms.RenderMode = Ascend.Windows.Forms.RenderMode.Professional
    Public Property Moveable As Boolean = True
    ''' <summary>When set, the close button leaves the parent form open (its owner handles closing).</summary>
    Public Property OverrideAutoEvent_Close As Boolean
    ''' <summary>Shows the parent form's text when Title is empty.</summary>
    Public Property InheritParentTitle As Boolean
    ''' <summary>Copies Icon to the parent form.</summary>
    Public Property ExportIconToParentForm As Boolean
    ''' <summary>Keeps the bar at the top of its parent, across its full width.</summary>
    Public Property AnchorInParentWindow As Boolean
    Public Property IsDockingWindow As Boolean

    ''' <summary>
    ''' Set by the designers and read nowhere: the icon is always fitted to the bar, and there is no
    ''' shade or window-menu button.
    ''' </summary>
    Public Property DynamicIconSize As Boolean
    Public Property AlphaAnimation As Boolean
    Public Property IconAutoBlackAndWhite As Boolean
    Public Property CloseButtonColorOverride As Boolean
    Public Property CloseButtonColorOverrideGradientHighColor As Color
    Public Property CloseButtonColorOverrideGradientLowColor As Color
    Public Property CloseButtonColorOverrideHighlightGradientHighColor As Color
    Public Property CloseButtonColorOverrideHighlightGradientLowColor As Color
    Public Property MaxButtonEnabled As Boolean
    Public Property ShadeButtonVisible As Boolean
    Public Property WindowMenuButtonVisible As Boolean
    Public Property WindowMenu As ContextMenuStrip
    Public Property ShowBorder As Boolean
    Public Property TopMostPreview As Boolean
    Public Property WindowState As FormWindowState
    Public Property debugReset As Boolean

    Private ReadOnly Property ShownTitle As String
        Get
            Dim f As Form = FindForm()
            ' The own Title wins; the form's text is used only when Title is empty,
            ' InheritParentTitle is set and a form is found.
            If _title = "" AndAlso InheritParentTitle AndAlso f IsNot Nothing Then Return f.Text
            Return _title
        End Get
    End Property
#End Region

#Region "Parent form"
    Private Sub ExportIcon()
        Dim f As Form = FindForm()
        ' All three conditions must hold; a bar not yet on a form exports nothing here.
        If ExportIconToParentForm AndAlso _icon IsNot Nothing AndAlso f IsNot Nothing Then f.Icon = _icon
    End Sub

    Protected Overrides Sub OnParentChanged(ByVal e As EventArgs)
        MyBase.OnParentChanged(e)
        ExportIcon()
        ' Skipped for docked bars, whose layout Dock controls; Width = parent width minus Left
        ' makes the right edge meet the parent's right edge.
        If AnchorInParentWindow AndAlso Parent IsNot Nothing AndAlso Dock = DockStyle.None Then
            Top = 0
            Width = Parent.ClientSize.Width - Left
        End If
    End Sub

    ''' <summary>Runs the action of a control button, as a click on it does.</summary>
    Private Sub PerformButton(ByVal b As TitleButton)
        Dim f As Form = FindForm()
        Select Case b
            Case TitleButton.Close
                If Not OverrideAutoEvent_Close Then f.Close()
            Case TitleButton.Min
                f.WindowState = FormWindowState.Minimized
            Case TitleButton.Max
                If IsDockingWindow Then
                    ' A docking window's form state is left alone: only the flag flips, and the
                    ' handler of DockUnDockRequest moves the panel.
                    _isDocked = Not _isDocked
                    RaiseEvent DockUnDockRequest(_isDocked)
                ElseIf f.WindowState = FormWindowState.Maximized Then
                    f.WindowState = FormWindowState.Normal
                Else
                    f.WindowState = FormWindowState.Maximized
                End If
        End Select
    End Sub
#End Region

#Region "Buttons and mouse"
    ''' <summary>
    ''' The list order is the right-to-left order on screen, so a hidden button lets the next one
    ''' slide into its place.
    ''' </summary>
    Private Function VisibleButtons() As List(Of TitleButton)
        Dim list As New List(Of TitleButton)
        If CloseButtonVisible Then list.Add(TitleButton.Close)
        If MaxButtonVisible Then list.Add(TitleButton.Max)
        If MinButtonVisible Then list.Add(TitleButton.Min)
        Return list
    End Function

    Private Function ButtonRect(ByVal b As TitleButton) As Rectangle
        Dim i As Integer = VisibleButtons().IndexOf(b)
        Dim w As Integer = Math.Min(ControlButtonsWidth, Height - 2)
        ' Buttons sit right to left with a 2-pixel gap. Width 200, Height 22, ControlButtonsWidth
        ' 18: w = 18, Close at x 178, Max at 158, Min at 138, all at y 2.
        Return New Rectangle(Width - (i + 1) * (w + 2) - 2, (Height - w) \ 2, w, w)
    End Function

    Private Function HitButton(ByVal p As Point) As TitleButton
        For Each b As TitleButton In VisibleButtons()
            ' Callers pass only visible buttons, so the index from VisibleButtons is never -1
            ' here.
            If ButtonRect(b).Contains(p) Then Return b
        Next
        Return TitleButton.None
    End Function

    Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
        Dim b As TitleButton = HitButton(e.Location)
        ' Repaints only when the hovered button changes or the mouse has just entered, not on
        ' every move.
        If b <> _hoverButton OrElse Not _hover Then
            _hoverButton = b
            _hover = True
            Invalidate()
        End If
        Dim f As Form = FindForm()
        ' e is relative to the bar, which moves with the form, so each step adds the cursor's
        ' offset from _dragStart. Start (10,5), mouse now at (14,3): the form moves 4 right and 2
        ' up, keeping the grabbed point under the cursor.
        If _dragging AndAlso f IsNot Nothing Then f.Location = New Point(f.Left + e.X - _dragStart.X, f.Top + e.Y - _dragStart.Y)
        MyBase.OnMouseMove(e)
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
        _hover = False
        _hoverButton = TitleButton.None
        Invalidate()
        MyBase.OnMouseLeave(e)
    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        ' A drag starts only with the left button, on a moveable bar, away from the buttons, and
        ' never on a docking window.
        If e.Button = MouseButtons.Left AndAlso Moveable AndAlso HitButton(e.Location) = TitleButton.None AndAlso Not IsDockingWindow Then
            _dragging = True
            _dragStart = e.Location
        End If
        MyBase.OnMouseDown(e)
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        ' Any release ends a drag; a button acts on release, judged by where the mouse is at that
        ' moment.
        _dragging = False
        Dim b As TitleButton = HitButton(e.Location)
        If e.Button = MouseButtons.Left AndAlso b <> TitleButton.None Then PerformButton(b)
        MyBase.OnMouseUp(e)
    End Sub
#End Region

#Region "Painting"
    Private Shared Function WithAlpha(ByVal c As Color, ByVal a As Integer) As Color
        ' Scales the colour's own alpha by a/255 and clamps to 0..255. A 200, a 128: 200*128\255 =
        ' 100. A 255, a 300 gives 300, clamped to 255.
        Return Color.FromArgb(Math.Max(0, Math.Min(255, c.A * a \ 255)), c.R, c.G, c.B)
    End Function

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Dim g As Graphics = e.Graphics
        ' Below 4 pixels the arcs and button rectangles would have no room.
        If Width < 4 OrElse Height < 4 Then Return
        If AntiAlias Then g.SmoothingMode = SmoothingMode.AntiAlias
        If RenderMode <> Ascend.Windows.Forms.RenderMode.DisplayDriverOff Then
            Dim r As New Rectangle(0, 0, Width - 1, Height - 1)
            ' The radius is capped at half the height so the two top arcs fit. Height 12, Curve 8:
            ' c = 6.
            Dim c As Integer = Math.Min(Curve, Height \ 2)
            Using path As New GraphicsPath, brush As New LinearGradientBrush(New Rectangle(0, 0, Width, Height), WithAlpha(GradientHighColor, PanelAlphaLevel), WithAlpha(GradientLowColor, PanelAlphaLevel), LinearGradientMode.Vertical)
                ' Top-left arc, top-right arc, then a straight bottom edge; CloseFigure adds the
                ' left side, so only the top corners are round.
                path.AddArc(r.X, r.Y, c * 2, c * 2, 180, 90)
                path.AddArc(r.Right - c * 2, r.Y, c * 2, c * 2, 270, 90)
                path.AddLine(r.Right, r.Bottom, r.X, r.Bottom)
                path.CloseFigure()
                g.FillPath(brush, path)
            End Using
        End If

        ' Icon or image at the left, fitted to the bar's height, then the title.
        Dim x As Integer = 4
        Dim pic As Image = _image
        If pic Is Nothing Then
            Dim ico As Icon = _icon
            ' IconMouseOver takes the icon's place only while hovering, and only when no Image is
            ' set, since Image takes precedence.
            If _hover AndAlso IconMouseOver IsNot Nothing Then ico = IconMouseOver
            If ico IsNot Nothing Then pic = ico.ToBitmap()
        End If
        If pic IsNot Nothing Then
            ' A square of side Height - 4 at y 2, leaving a 2-pixel margin above and below.
            Dim pr As New Rectangle(x, 2, Height - 4, Height - 4)
            If Icons3D Then g.FillEllipse(Brushes.DarkGray, pr.X + 2, pr.Bottom - 3, pr.Width, 4)
            g.DrawImage(pic, pr)
            x = pr.Right + 4
            ' Only the bitmap made from an icon on this paint is disposed; _image belongs to
            ' whoever set it.
            If pic IsNot _image Then pic.Dispose()
        End If
        Dim t As String = ShownTitle
        If t <> "" Then
            Dim f As Font = TitleFont
            ' Size in pixels, 55 percent of the bar height, at least 6. Height 24 gives 13.2
            ' pixels.
            If DynamicTitleSize Then f = New Font(TitleFont.FontFamily, Math.Max(6.0!, Height * 0.55!), TitleFont.Style, GraphicsUnit.Pixel)
            ' Centres the title vertically using the measured height of the font actually drawn.
            Dim ty As Single = (Height - g.MeasureString(t, f).Height) / 2
            If Icons3D Then g.DrawString(t, f, Brushes.DarkGray, x + 1, ty + 1)
            Using brush As New SolidBrush(TitleForeColor)
                g.DrawString(t, f, brush, x, ty)
            End Using
            ' Frees only a font created for this paint, never TitleFont.
            If f IsNot TitleFont Then f.Dispose()
        End If

        Dim alpha As Integer = ControlsAlphaLevel
        ' While the mouse is over the bar the buttons are drawn fully opaque whatever
        ' ControlsAlphaLevel says.
        If _hover Then alpha = 255
        For Each b As TitleButton In VisibleButtons()
            PaintButton(g, b, ButtonRect(b), alpha)
        Next
    End Sub

    Private Sub PaintButton(ByVal g As Graphics, ByVal b As TitleButton, ByVal br As Rectangle, ByVal alpha As Integer)
        If b = _hoverButton Then
            Using brush As New LinearGradientBrush(br, WithAlpha(ButtonsHighlightGradientHighColor, alpha), WithAlpha(ButtonsHighlightGradientLowColor, alpha), LinearGradientMode.Vertical)
                g.FillRectangle(brush, br)
            End Using
        End If
        ' The glyph is inset by a quarter of the button on each side: an 18-pixel button gives a
        ' 10-pixel glyph; m is its vertical middle.
        Dim ir As Rectangle = Rectangle.Inflate(br, -br.Width \ 4, -br.Height \ 4)
        Dim m As Integer = ir.Top + ir.Height \ 2
        Using pen As New Pen(WithAlpha(TitleForeColor, alpha), 2)
            Select Case b
                Case TitleButton.Close
                    g.DrawLine(pen, ir.Left, ir.Top, ir.Right, ir.Bottom)
                    g.DrawLine(pen, ir.Left, ir.Bottom, ir.Right, ir.Top)
                Case TitleButton.Min
                    g.DrawLine(pen, ir.Left, ir.Bottom, ir.Right, ir.Bottom)
                Case TitleButton.Max
                    ' On a docking window, an arrow pointing the way the panel will go.
                    If Not IsDockingWindow Then
                        g.DrawRectangle(pen, ir)
                    ElseIf _isDocked Then
                        ' Docked: a chevron whose tip points left; undocked (below): its tip
                        ' points right.
                        g.DrawLines(pen, New Point() {New Point(ir.Right, ir.Top), New Point(ir.Left, m), New Point(ir.Right, ir.Bottom)})
                    Else
                        g.DrawLines(pen, New Point() {New Point(ir.Left, ir.Top), New Point(ir.Right, m), New Point(ir.Left, ir.Bottom)})
                    End If
            End Select
        End Using
    End Sub
#End Region

End Class
