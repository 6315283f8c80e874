''' <summary>
''' Four buttons (web, email, Google Plus, Twitter) each open a stored link string through Exec when
''' clicked. Appearance properties copy one value to all four buttons and read it back from btnWWW
''' alone. Setting the web link also updates btnWWW's tooltip.
''' </summary>
Public Class ContactLinks

    ''' <summary>
    ''' Only btnWWW gets a tooltip here; the other three links are auto-properties, so changing them
    ''' updates no tooltip.
    ''' </summary>
    Private Sub setTooltips()
        Me.btnWWW.AlphaToolTip = wwwLink
    End Sub

    Public Sub New()
        InitializeComponent()
        ' Shows the default link; the wwwLink setter shows each later one.
        setTooltips()
    End Sub
    Public Property twitterLink As String = "https://twitter.com/#!/example_product"
    ''' <summary>
    ''' An explicit backing field lets the wwwLink setter refresh the tooltip after each change.
    ''' </summary>
    Private _wwwLink As String = "http://www.vendor.example"
    Public Property wwwLink As String
        Get
            Return _wwwLink
        End Get
        Set(ByVal value As String)
            _wwwLink = value
            ' This runs after the assignment, so the tooltip reads the new value: setting wwwLink
            ' to a new address makes btnWWW show that address.
            setTooltips()
        End Set
    End Property
    Public Property emailLink As String = "mailto:support@vendor.example"
    Public Property googlePlusLink As String = "https://plus.google.com/u/0/000000000000000000000/posts"

    Public Property minimumAlpha As Integer
        Get
            ' Reads btnWWW only, relying on the setter keeping all four equal.
            Return Me.btnWWW.AlphaMin
        End Get
        Set(ByVal value As Integer)
            ' CByte throws OverflowException outside 0 to 255 before any button changes; otherwise
            ' all four buttons get the same value.
            Me.btnWWW.AlphaMin = CByte(value)
            Me.btnEmail.AlphaMin = CByte(value)
            Me.btnGooglePlus.AlphaMin = CByte(value)
            Me.btnTwitter.AlphaMin = CByte(value)
        End Set
    End Property

    ''' <summary>
    ''' Works like minimumAlpha: the getter reads btnWWW only, and the setter passes the Color
    ''' unchanged to each button.
    ''' </summary>
    Public Property GradientHighColor As Color
        Get
            Return Me.btnWWW.GradientHighColor
        End Get
        Set(ByVal value As Color)
            Me.btnWWW.GradientHighColor = value
            Me.btnEmail.GradientHighColor = value
            Me.btnGooglePlus.GradientHighColor = value
            Me.btnTwitter.GradientHighColor = value
        End Set
    End Property

    ''' <summary>
    ''' Same pattern as GradientHighColor, for the other end of the gradient.
    ''' </summary>
    Public Property GradientLowColor As Color
        Get
            Return Me.btnWWW.GradientLowColor
        End Get
        Set(ByVal value As Color)
            Me.btnWWW.GradientLowColor = value
            Me.btnEmail.GradientLowColor = value
            Me.btnGooglePlus.GradientLowColor = value
            Me.btnTwitter.GradientLowColor = value
        End Set
    End Property

    ''' <summary>
    ''' Errors from Process.Start are only written to the console and never reach the caller.
    ''' </summary>
    Private Sub Exec(ByVal what As String)
        Try
            ' The link string is passed as is, and any exception Process.Start raises for it is
            ' caught below.
            Process.Start(what)
        Catch ex As Exception
            Console.WriteLine("Exec failed: " & ex.Message)
        End Try
    End Sub

    Private Sub btnWWW_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnWWW.ButtonClick
        ' Each handler reads its link property at click time, so a link changed after construction
        ' takes effect on the next click.
        Me.Exec(Me.wwwLink)
    End Sub

    Private Sub btnTwitter_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnTwitter.ButtonClick
        Me.Exec(Me.twitterLink)
    End Sub

    Private Sub btnGooglePlus_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnGooglePlus.ButtonClick
        Me.Exec(Me.googlePlusLink)
    End Sub

    Private Sub btnEmail_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnEmail.ButtonClick
        Me.Exec(Me.emailLink)
    End Sub
End Class
