''' <summary>
''' The program's message window: a borderless popup with a coloured title strip, an icon for its
''' style, the message and its buttons. Question styles offer Yes and No, every other style OK, and
''' ShowDialog returns the button the user closed it with (Esc counts as No or OK). PopupMethod
''' InCorner shows it at the bottom-right of the screen, on top, and closes it after
''' PopupAutoCloseTimer seconds (never for PopupNoAutoClose); a click on its message raises
''' MessageClick and closes it.
''' </summary>
Public Class DLPopup

    Public Enum MessageStyle_Enum
        NotDefined = 0
        Information = 1
        Warning = 2
        Critical = 3
        Question = 4
        DialogQuestion = 4
        PopupNoAutoClose = 5
    End Enum

    Public Enum ColorStyle_Enum
        Blue = 0
        Green = 1
        Yellow = 2
        Warning = 2
        Orange = 3
        Red = 4
    End Enum

    Public Enum PopupMethod_Enum
        Normal = 0
        InCorner = 1
    End Enum

    ''' <summary>Raised with the MouseEventArgs of the click on the message.</summary>
    Public Event MessageClick(ByVal sender As Object, ByVal e As EventArgs)

    Public Property PopupTitle As String = ""
    Public Property PopupMessage As String = ""
    Public Property PopupMessageStyle As MessageStyle_Enum = MessageStyle_Enum.NotDefined
    Public Property PopupColorStyle As ColorStyle_Enum = ColorStyle_Enum.Blue
    Public Property PopupMethod As PopupMethod_Enum = PopupMethod_Enum.Normal
    ''' <summary>Seconds before an InCorner popup closes itself; 0 keeps it open.</summary>
    Public Property PopupAutoCloseTimer As Integer = 5

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal style As MessageStyle_Enum, ByVal message As String)
        Me.New()
        PopupMessageStyle = style
        PopupMessage = message
    End Sub

    Private ReadOnly Property IsQuestion As Boolean
        Get
            Return PopupMessageStyle = MessageStyle_Enum.Question
        End Get
    End Property

    Private Shared Function StyleColor(ByVal style As ColorStyle_Enum) As Color
        Select Case style
            Case ColorStyle_Enum.Green
                Return Color.SeaGreen
            Case ColorStyle_Enum.Yellow
                Return Color.Goldenrod
            Case ColorStyle_Enum.Orange
                Return Color.DarkOrange
            Case ColorStyle_Enum.Red
                Return Color.Firebrick
            Case Else
                Return Color.SteelBlue
        End Select
    End Function

    Private Function StyleIcon() As Icon
        Select Case PopupMessageStyle
            Case MessageStyle_Enum.Warning
                Return SystemIcons.Warning
            Case MessageStyle_Enum.Critical
                Return SystemIcons.Error
            Case MessageStyle_Enum.Question
                Return SystemIcons.Question
            Case Else
                Return SystemIcons.Information
        End Select
    End Function

    ''' <summary>Lays the popup out from the current properties.</summary>
    Friend Sub BuildPopup()
        Text = PopupTitle
        lblTitle.Text = PopupTitle
        lblTitle.BackColor = StyleColor(PopupColorStyle)
        picIcon.Image = StyleIcon().ToBitmap()
        lblMessage.Text = PopupMessage
        Dim textSize As Size = TextRenderer.MeasureText(PopupMessage & "", lblMessage.Font, New Size(320, 0), TextFormatFlags.WordBreak)
        lblMessage.Size = New Size(330, Math.Max(32, textSize.Height + 4))
        ClientSize = New Size(400, lblMessage.Bottom + 12 + pnlButtons.Height)
        pnlButtons.Controls.Clear()
        If IsQuestion Then
            Dim no As Button = AddButton("No", DialogResult.No)
            AcceptButton = AddButton("Yes", DialogResult.Yes)
            CancelButton = no
        Else
            AcceptButton = AddButton("OK", DialogResult.OK)
            CancelButton = AcceptButton
        End If
        If PopupMethod = PopupMethod_Enum.InCorner Then
            StartPosition = FormStartPosition.Manual
            TopMost = True
            Dim wa As Rectangle = Screen.PrimaryScreen.WorkingArea
            Location = New Point(wa.Right - Width - 8, wa.Bottom - Height - 8)
            CloseTimer.Interval = Math.Max(1, PopupAutoCloseTimer) * 1000
            CloseTimer.Enabled = PopupAutoCloseTimer > 0 AndAlso PopupMessageStyle <> MessageStyle_Enum.PopupNoAutoClose
        End If
    End Sub

    Private Function AddButton(ByVal caption As String, ByVal result As DialogResult) As Button
        Dim b As New Button With {.Text = caption, .DialogResult = result, .Width = 80}
        AddHandler b.Click, AddressOf PopupButton_Click
        pnlButtons.Controls.Add(b)
        Return b
    End Function

    ' A modal popup is closed by the button's DialogResult; a modeless one closes itself.
    Private Sub PopupButton_Click(ByVal sender As Object, ByVal e As EventArgs)
        If Not Modal Then
            DialogResult = CType(sender, Button).DialogResult
            Close()
        End If
    End Sub

    ' Built on every showing, because callers reuse one popup with new properties.
    Protected Overrides Sub OnVisibleChanged(ByVal e As EventArgs)
        If Visible Then BuildPopup()
        MyBase.OnVisibleChanged(e)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Using pen As New Pen(StyleColor(PopupColorStyle))
            e.Graphics.DrawRectangle(pen, 0, 0, Width - 1, Height - 1)
        End Using
    End Sub

    Private Sub Message_Click(ByVal sender As Object, ByVal e As MouseEventArgs) Handles lblMessage.MouseClick
        RaiseEvent MessageClick(Me, e)
        If Not Modal Then Close()
    End Sub

    Private Sub CloseTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles CloseTimer.Tick
        CloseTimer.Enabled = False
        Close()
    End Sub

End Class
