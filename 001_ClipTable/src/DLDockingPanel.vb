''' <summary>
''' A user control that pairs a title bar (DlWindowTitle1) with a gradient body (GradientPanel1) and
''' forwards font, icon, color and title settings to them. When the title bar raises
''' DockUnDockRequest with False, the panel saves and clears the title text and image and narrows
''' itself to 30 pixels; with True it restores them and widens back to the width recorded at Load.
''' Either way the width change is animated, and DockUnDockChanged is then raised with the same
''' flag. Load must run before the first widening, or the target width is 0.
''' </summary>
<System.ComponentModel.Designer("System.Windows.Forms.Design.ParentControlDesigner,System.Design", GetType(System.ComponentModel.Design.IDesigner))> _
Public Class DLDockingPanel
    ''' <summary>
    ''' Raised only after the width animation has finished.
    ''' </summary>
    Public Event DockUnDockChanged(ByVal isDocked As Boolean)

#Region "Properties and Methods"

    Public Property TitleFont() As Font
        Get
            TitleFont = DlWindowTitle1.TitleFont
        End Get
        Set(ByVal value As Font)
            DlWindowTitle1.TitleFont = value
        End Set
    End Property

    ''' <summary>
    ''' The color getters return these fields rather than reading the child controls, so each setter
    ''' updates both.
    ''' </summary>
    Private _HeaderHighColor As Color = Color.Gainsboro
    Private _HeaderLowColor As Color = Color.Silver

    Private _BodyHighColor As Color = Color.Gainsboro
    Private _BodyLowColor As Color = Color.Silver

    Private _TitleColor As Color = Color.DarkBlue

    Private _Title As String = "Panel"

    ''' <summary>
    ''' Hold the title bar's text and image while the panel is narrowed, for restoring later.
    ''' </summary>
    Private _Text As String
    Private _Image As Image

    ''' <summary>
    ''' The getter always returns True and the setter ignores its value; any assignment just
    ''' stretches the title bar and body to the control's current size.
    ''' </summary>
    Public Property debugSyncSize() As Boolean
        Get
            debugSyncSize = True
        End Get
        Set(ByVal value As Boolean)

            Me.DlWindowTitle1.Width = Me.Width
            Me.GradientPanel1.Width = Me.Width
            Me.GradientPanel1.Height = Me.Height

        End Set
    End Property

    Public Property DynamicTitleSize() As Boolean
        Get
            DynamicTitleSize = DlWindowTitle1.DynamicTitleSize
        End Get
        Set(ByVal value As Boolean)
            DlWindowTitle1.DynamicTitleSize = value
        End Set
    End Property

    Public Property Icon() As System.Drawing.Icon
        Get
            Icon = DlWindowTitle1.Icon
        End Get
        Set(ByVal value As System.Drawing.Icon)
            DlWindowTitle1.Icon = value
        End Set
    End Property

    Public Property HeaderHighColor() As Color
        Get
            HeaderHighColor = _HeaderHighColor
        End Get
        Set(ByVal value As Color)
            _HeaderHighColor = value
            DlWindowTitle1.GradientHighColor = value
        End Set
    End Property

    Public Property HeaderLowColor() As Color
        Get
            HeaderLowColor = _HeaderLowColor
        End Get
        Set(ByVal value As Color)
            _HeaderLowColor = value
            DlWindowTitle1.GradientLowColor = value
        End Set
    End Property

    Public Property HighColor() As Color
        Get
            HighColor = _BodyHighColor
        End Get
        Set(ByVal value As Color)
            _BodyHighColor = value
            Me.GradientPanel1.GradientHighColor = value
        End Set
    End Property

    Public Property LowColor() As Color
        Get
            LowColor = _BodyLowColor
        End Get
        Set(ByVal value As Color)
            _BodyLowColor = value
            Me.GradientPanel1.GradientLowColor = value
        End Set
    End Property

    Public Property TitleColor() As Color
        Get
            Return _TitleColor
        End Get
        Set(ByVal value As Color)
            _TitleColor = value
            DlWindowTitle1.TitleForeColor = value
        End Set
    End Property

    Public Property Title() As String
        Get
            Title = _Title
        End Get
        Set(ByVal value As String)
            _Title = value
            DlWindowTitle1.Title = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Moves Width from StartValue to EndValue, with a Refresh after each step. The first step is a
    ''' tenth of the distance, and each later step is divided by 1.1. For example, 200 to 30 gives
    ''' steps of -17, then about -15.45, so Width goes 183, then 168, and so on.
    ''' </summary>
    Private Sub AnimateDockUndock(ByVal StartValue As Integer, ByVal EndValue As Integer)
        Dim ItterationStep As Double
        Dim CurValue As Integer
        'itterations = 10 


        ItterationStep = (EndValue - StartValue) / 10
        Dim Direction As Boolean
        ' Tells the clamps below which way counts as overshooting.
        If EndValue > StartValue Then Direction = True Else Direction = False

        If StartValue <> EndValue Then
            ' The steps count from StartValue, not from Width, so the loop ends even when docking or
            ' a minimum size keeps Width from changing.
            CurValue = StartValue
            Do While (CurValue <> EndValue)
                CurValue = CInt(CurValue + ItterationStep)
                ' Clamp so a step never passes EndValue, which lets the loop's equality test end
                ' it.
                If CurValue > EndValue And Direction = True Then CurValue = EndValue
                If CurValue < EndValue And Direction = False Then CurValue = EndValue
                Width = CurValue
                Refresh()
                ItterationStep /= 1.1
                ' Keep the step at least 1 in size; a smaller step could round back to the same
                ' integer under CInt, and the loop would never finish.
                If ItterationStep < 1 And ItterationStep >= 0 Then ItterationStep = 1
                If ItterationStep > -1 And ItterationStep <= 0 Then ItterationStep = -1
            Loop
        End If
    End Sub

    ''' <summary>
    ''' Set in the Load handler and 0 until then.
    ''' </summary>
    Private OriginalUndockSize As Integer

    Private Sub DlWindowTitle1_DockUnDockRequest(ByVal isDocked As Boolean) Handles DlWindowTitle1.DockUnDockRequest
        If isDocked = False Then
            _Text = DlWindowTitle1.Title
            _Image = DlWindowTitle1.Image
            ' The title bar shows no text or image while the panel is narrowed.
            DlWindowTitle1.Title = ""
            DlWindowTitle1.Image = Nothing

            AnimateDockUndock(Me.Width, 30)
        Else
            DlWindowTitle1.Title = _Text
            DlWindowTitle1.Image = _Image
            AnimateDockUndock(Me.Width, OriginalUndockSize)
        End If
        RaiseEvent DockUnDockChanged(isDocked)
    End Sub

    Private Sub DLDockingPanel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Records the designed width that widening returns to.
        OriginalUndockSize = Me.Width
    End Sub
End Class
