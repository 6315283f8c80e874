Imports System.Drawing.Drawing2D

''' <summary>
''' A painted title bar for a window or a docking panel: gradient background with rounded top corners,
''' icon or image, title, and control buttons (window menu, shade, minimise, maximise, close) on the
''' right. Dragging it moves the parent form when Moveable. On a docking window (IsDockingWindow) the
''' maximise button instead toggles the docked state and raises DockUnDockRequest; docked (True) is
''' the expanded state.
''' </summary>
Public Class DLWindowTitle
    Inherits UserControl

    Public Event DockUnDockRequest(ByVal isDocked As Boolean)

    Private Enum TitleButton
        None
        Close
        Max
        Min
        Shade
        Menu
    End Enum

    Private _hoverButton As TitleButton = TitleButton.None
    Private _hover As Boolean
    Private _isDocked As Boolean = True
    Private _dragStart As Point
    Private _dragging As Boolean
    Private _shadedHeight As Integer

    Public Sub New()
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
            _title = If(value, "")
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
            ExportIcon()
            Invalidate()
        End Set
    End Property

    Public Property TitleFont As Font = New Font("Segoe UI", 9.0!)
    Public Property TitleForeColor As Color = Color.Black
    ''' <summary>Fits the title's font size to the bar's height.</summary>
    Public Property DynamicTitleSize As Boolean
    ''' <summary>Fits the icon/image to the bar's height.</summary>
    Public Property DynamicIconSize As Boolean = True
    Public Property IconMouseOver As Icon
    ''' <summary>Draws the icon in grey until the mouse is over the bar.</summary>
    Public Property IconAutoBlackAndWhite As Boolean
    ''' <summary>Draws a shadow under icon and title.</summary>
    Public Property Icons3D As Boolean
    Public Property GradientHighColor As Color = Color.White
    Public Property GradientLowColor As Color = Color.Silver
    Public Property ButtonsHighlightGradientHighColor As Color = Color.White
    Public Property ButtonsHighlightGradientLowColor As Color = Color.Orange
    Public Property CloseButtonColorOverride As Boolean
    Public Property CloseButtonColorOverrideGradientHighColor As Color = Color.White
    Public Property CloseButtonColorOverrideGradientLowColor As Color = Color.Silver
    Public Property CloseButtonColorOverrideHighlightGradientHighColor As Color = Color.White
    Public Property CloseButtonColorOverrideHighlightGradientLowColor As Color = Color.Red
    Public Property CloseButtonVisible As Boolean = True
    Public Property MaxButtonVisible As Boolean = True
    Public Property MaxButtonEnabled As Boolean = True
    Public Property MinButtonVisible As Boolean = True
    Public Property ShadeButtonVisible As Boolean
    Public Property WindowMenuButtonVisible As Boolean
    ''' <summary>The menu shown by the window-menu button.</summary>
    Public Property WindowMenu As ContextMenuStrip
    Public Property ControlButtonsWidth As Integer = 18
    ''' <summary>Alpha of the control buttons; with AlphaAnimation they are opaque while the mouse is over the bar.</summary>
    Public Property ControlsAlphaLevel As Integer = 255
    Public Property AlphaAnimation As Boolean
    ''' <summary>Alpha of the bar's background.</summary>
    Public Property PanelAlphaLevel As Integer = 255
    ''' <summary>Radius of the top corners.</summary>
    Public Property Curve As Integer = 8
    Public Property AntiAlias As Boolean = True
    ''' <summary>Solid paints GradientHighColor only; DisplayDriverOff paints no background; the rest a gradient.</summary>
    Public Property RenderMode As Ascend.Windows.Forms.RenderMode = Ascend.Windows.Forms.RenderMode.Professional
    Public Property ShowBorder As Boolean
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
    ''' <summary>Keeps the parent form on top of other windows.</summary>
    Public Property TopMostPreview As Boolean
    ''' <summary>Set by the designers; clears the hover state when set.</summary>
    Public Property debugReset As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            _hover = False
            _hoverButton = TitleButton.None
        End Set
    End Property

    ''' <summary>The parent form's state; setting it maximises, minimises or restores the form.</summary>
    Public Property WindowState As FormWindowState
        Get
            Dim f As Form = FindForm()
            Return If(f Is Nothing, FormWindowState.Normal, f.WindowState)
        End Get
        Set(ByVal value As FormWindowState)
            Dim f As Form = FindForm()
            If f IsNot Nothing Then f.WindowState = value
        End Set
    End Property

    Private ReadOnly Property ShownTitle As String
        Get
            Dim f As Form = FindForm()
            If _title = "" AndAlso InheritParentTitle AndAlso f IsNot Nothing Then Return f.Text
            Return _title
        End Get
    End Property
#End Region

#Region "Parent form"
    Private Sub ExportIcon()
        Dim f As Form = FindForm()
        If ExportIconToParentForm AndAlso _icon IsNot Nothing AndAlso f IsNot Nothing Then f.Icon = _icon
    End Sub

    Protected Overrides Sub OnParentChanged(ByVal e As EventArgs)
        MyBase.OnParentChanged(e)
        ExportIcon()
        Dim f As Form = FindForm()
        If TopMostPreview AndAlso f IsNot Nothing Then f.TopMost = True
        If AnchorInParentWindow AndAlso Parent IsNot Nothing AndAlso Dock = DockStyle.None Then
            Top = 0
            Width = Parent.ClientSize.Width - Left
        End If
    End Sub

    ''' <summary>Runs the action of a control button, as a click on it does.</summary>
    Public Sub PerformButton(ByVal name As String)
        Dim f As Form = FindForm()
        Select Case name
            Case "Close"
                If Not OverrideAutoEvent_Close AndAlso f IsNot Nothing Then f.Close()
            Case "Max"
                If Not MaxButtonEnabled Then Return
                If IsDockingWindow Then
                    _isDocked = Not _isDocked
                    RaiseEvent DockUnDockRequest(_isDocked)
                ElseIf f IsNot Nothing Then
                    f.WindowState = If(f.WindowState = FormWindowState.Maximized, FormWindowState.Normal, FormWindowState.Maximized)
                End If
            Case "Min"
                If f IsNot Nothing Then f.WindowState = FormWindowState.Minimized
            Case "Shade"
                ' Shading rolls the form up to the bar; a second click restores its height.
                If f Is Nothing Then Return
                If _shadedHeight = 0 Then
                    _shadedHeight = f.Height
                    f.Height = Bottom + (f.Height - f.ClientSize.Height)
                Else
                    f.Height = _shadedHeight
                    _shadedHeight = 0
                End If
            Case "Menu"
                If WindowMenu IsNot Nothing Then WindowMenu.Show(Me, New Point(ButtonRect(TitleButton.Menu).Left, Height))
        End Select
    End Sub
#End Region

#Region "Buttons and mouse"
    Private Function VisibleButtons() As List(Of TitleButton)
        Dim list As New List(Of TitleButton)
        If CloseButtonVisible Then list.Add(TitleButton.Close)
        If MaxButtonVisible Then list.Add(TitleButton.Max)
        If MinButtonVisible Then list.Add(TitleButton.Min)
        If ShadeButtonVisible Then list.Add(TitleButton.Shade)
        If WindowMenuButtonVisible Then list.Add(TitleButton.Menu)
        Return list
    End Function

    Private Function ButtonRect(ByVal b As TitleButton) As Rectangle
        Dim i As Integer = VisibleButtons().IndexOf(b)
        If i < 0 Then Return Rectangle.Empty
        Dim w As Integer = Math.Min(ControlButtonsWidth, Height - 2)
        Return New Rectangle(Width - (i + 1) * (w + 2) - 2, (Height - w) \ 2, w, w)
    End Function

    Private Function HitButton(ByVal p As Point) As TitleButton
        For Each b As TitleButton In VisibleButtons()
            If ButtonRect(b).Contains(p) Then Return b
        Next
        Return TitleButton.None
    End Function

    Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
        Dim b As TitleButton = HitButton(e.Location)
        If b <> _hoverButton OrElse Not _hover Then _hoverButton = b : _hover = True : Invalidate()
        Dim f As Form = FindForm()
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
        If e.Button = MouseButtons.Left AndAlso Moveable AndAlso HitButton(e.Location) = TitleButton.None AndAlso Not IsDockingWindow Then
            _dragging = True
            _dragStart = e.Location
        End If
        MyBase.OnMouseDown(e)
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        _dragging = False
        Dim b As TitleButton = HitButton(e.Location)
        If e.Button = MouseButtons.Left AndAlso b <> TitleButton.None Then PerformButton(b.ToString)
        MyBase.OnMouseUp(e)
    End Sub
#End Region

#Region "Painting"
    Private Shared Function WithAlpha(ByVal c As Color, ByVal a As Integer) As Color
        Return Color.FromArgb(Math.Max(0, Math.Min(255, c.A * a \ 255)), c.R, c.G, c.B)
    End Function

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Dim g As Graphics = e.Graphics
        If Width < 4 OrElse Height < 4 Then Return
        g.SmoothingMode = If(AntiAlias, SmoothingMode.AntiAlias, SmoothingMode.Default)
        Dim r As New Rectangle(0, 0, Width - 1, Height - 1)
        Dim c As Integer = Math.Max(0, Math.Min(Curve, Height \ 2))
        Using path As New GraphicsPath
            If c > 0 Then path.AddArc(r.X, r.Y, c * 2, c * 2, 180, 90) Else path.AddLine(r.X, r.Y, r.X, r.Y)
            If c > 0 Then path.AddArc(r.Right - c * 2, r.Y, c * 2, c * 2, 270, 90) Else path.AddLine(r.Right, r.Y, r.Right, r.Y)
            path.AddLine(r.Right, r.Bottom, r.X, r.Bottom)
            path.CloseFigure()
            If RenderMode <> Ascend.Windows.Forms.RenderMode.DisplayDriverOff Then
                Dim lo As Color = If(RenderMode = Ascend.Windows.Forms.RenderMode.Solid, GradientHighColor, GradientLowColor)
                Using brush As New LinearGradientBrush(New Rectangle(0, 0, Width, Height), WithAlpha(GradientHighColor, PanelAlphaLevel), WithAlpha(lo, PanelAlphaLevel), LinearGradientMode.Vertical)
                    g.FillPath(brush, path)
                End Using
            End If
            If ShowBorder Then
                Using pen As New Pen(WithAlpha(GradientLowColor, 255))
                    g.DrawPath(pen, path)
                End Using
            End If
        End Using

        ' Icon or image at the left, then the title.
        Dim x As Integer = 4
        Dim side As Integer = Height - 4
        Dim pic As Image = Nothing
        Dim ico As Icon = If(_hover AndAlso IconMouseOver IsNot Nothing, IconMouseOver, _icon)
        If _image IsNot Nothing Then
            pic = _image
        ElseIf ico IsNot Nothing Then
            pic = ico.ToBitmap()
        End If
        If pic IsNot Nothing Then
            Dim sz As Size = If(DynamicIconSize, New Size(side, side), pic.Size)
            Dim pr As New Rectangle(x, (Height - sz.Height) \ 2, sz.Width, sz.Height)
            If Icons3D Then g.FillEllipse(Brushes.DarkGray, pr.X + 2, pr.Bottom - 3, pr.Width, 4)
            If IconAutoBlackAndWhite AndAlso Not _hover Then
                ControlPaint.DrawImageDisabled(g, pic, pr.X, pr.Y, Color.Transparent)
            Else
                g.DrawImage(pic, pr)
            End If
            x = pr.Right + 4
            If pic IsNot _image Then pic.Dispose()
        End If
        Dim t As String = ShownTitle
        If t <> "" Then
            Dim f As Font = If(DynamicTitleSize, New Font(TitleFont.FontFamily, Math.Max(6.0!, Height * 0.55!), TitleFont.Style, GraphicsUnit.Pixel), TitleFont)
            Dim ts As SizeF = g.MeasureString(t, f)
            Dim ty As Single = (Height - ts.Height) / 2
            If Icons3D Then g.DrawString(t, f, Brushes.DarkGray, x + 1, ty + 1)
            Using brush As New SolidBrush(TitleForeColor)
                g.DrawString(t, f, brush, x, ty)
            End Using
            If f IsNot TitleFont Then f.Dispose()
        End If

        Dim alpha As Integer = If(AlphaAnimation AndAlso _hover, 255, ControlsAlphaLevel)
        For Each b As TitleButton In VisibleButtons()
            PaintButton(g, b, ButtonRect(b), alpha)
        Next
    End Sub

    Private Sub PaintButton(ByVal g As Graphics, ByVal b As TitleButton, ByVal br As Rectangle, ByVal alpha As Integer)
        Dim hot As Boolean = (b = _hoverButton)
        Dim hi As Color = ButtonsHighlightGradientHighColor, lo As Color = ButtonsHighlightGradientLowColor
        If b = TitleButton.Close AndAlso CloseButtonColorOverride Then
            hi = If(hot, CloseButtonColorOverrideHighlightGradientHighColor, CloseButtonColorOverrideGradientHighColor)
            lo = If(hot, CloseButtonColorOverrideHighlightGradientLowColor, CloseButtonColorOverrideGradientLowColor)
            hot = True
        End If
        If hot Then
            Using brush As New LinearGradientBrush(br, WithAlpha(hi, alpha), WithAlpha(lo, alpha), LinearGradientMode.Vertical)
                g.FillRectangle(brush, br)
            End Using
        End If
        Dim enabled As Boolean = Not (b = TitleButton.Max AndAlso Not MaxButtonEnabled)
        Dim ir As Rectangle = Rectangle.Inflate(br, -br.Width \ 4, -br.Height \ 4)
        Using pen As New Pen(WithAlpha(If(enabled, TitleForeColor, Color.Gray), alpha), 2)
            Select Case b
                Case TitleButton.Close
                    g.DrawLine(pen, ir.Left, ir.Top, ir.Right, ir.Bottom)
                    g.DrawLine(pen, ir.Left, ir.Bottom, ir.Right, ir.Top)
                Case TitleButton.Max
                    If IsDockingWindow Then
                        ' An arrow pointing the way the panel will go.
                        Dim m As Integer = ir.Top + ir.Height \ 2
                        If _isDocked Then g.DrawLines(pen, {New Point(ir.Right, ir.Top), New Point(ir.Left, m), New Point(ir.Right, ir.Bottom)}) Else g.DrawLines(pen, {New Point(ir.Left, ir.Top), New Point(ir.Right, m), New Point(ir.Left, ir.Bottom)})
                    Else
                        g.DrawRectangle(pen, ir)
                    End If
                Case TitleButton.Min
                    g.DrawLine(pen, ir.Left, ir.Bottom, ir.Right, ir.Bottom)
                Case TitleButton.Shade
                    g.DrawLine(pen, ir.Left, ir.Top, ir.Right, ir.Top)
                    g.DrawLine(pen, ir.Left, ir.Top + 3, ir.Right, ir.Top + 3)
                Case TitleButton.Menu
                    g.DrawLines(pen, {New Point(ir.Left, ir.Top + 2), New Point(ir.Left + ir.Width \ 2, ir.Bottom - 2), New Point(ir.Right, ir.Top + 2)})
            End Select
        End Using
    End Sub
#End Region

End Class
