Imports System.IO
Imports System.Threading
Imports ClipTable.GalteZa
Imports Xunit

''' <summary>The GalteZa controls and windows: logger and debug console, popups, SQL editor, alpha button, title bar, registry, effects.</summary>
Public Class ControlsTests

    ''' <summary>
    ''' Keeps the message loop running for ms milliseconds so that timers, paints and queued
    ''' messages on this thread get handled. It sleeps 10 ms between passes.
    ''' </summary>
    Private Shared Sub Pump(ms As Integer)
        Dim sw = Diagnostics.Stopwatch.StartNew()
        While sw.ElapsedMilliseconds < ms
            Application.DoEvents()
            Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>
    ''' Puts the control on a 600×400 form and shows it, so the control has a handle and a layout
    ''' before the test uses it. The form is not closed afterwards.
    ''' </summary>
    Private Shared Function Shown(Of T As Control)(c As T) As T
        Dim f As New Form With {.Size = New Size(600, 400)}
        f.Controls.Add(c)
        f.Show()
        Application.DoEvents()
        Return c
    End Function

    Private Shared Function Console1(logger As DLLogger) As DLDebugConsole
        ' Gives the console a dark background. The colour test below expects the error colour used
        ' for a dark background.
        Dim console As New DLDebugConsole With {.ConsoleBackColor = Color.FromArgb(64, 64, 64), .loggerObject = logger}
        Shown(console)
        Return console
    End Function

    <Fact>
    Public Sub LoggerLineReachesDebugConsoleInItsColour()
        InSta(AddressOf LoggerLineInColourOnSta)
    End Sub

    Private Shared Sub LoggerLineInColourOnSta()
        Dim logger As New DLLogger
        Dim box As RichTextBox = Console1(logger).RichTextBox1
        logger.WriteToLog("export failed", DLLogger.LogSeverity_Enum.CriticalError)
        Assert.Contains("export failed", box.Text)
        ' Selects the first six characters of the logged text so that SelectionColor reports their
        ' colour.
        box.Select(box.Text.IndexOf("export failed"), 6)
        ' The error colour for a dark background, opaque, or Mono draws the line invisible.
        Assert.Equal(Color.FromArgb(255, 255, 100, 100).ToArgb(), box.SelectionColor.ToArgb())
    End Sub

    <Fact>
    Public Sub DebugConsoleShowsOnlySeveritiesInSeverityOutputAndKeepsMaximumLines()
        InSta(AddressOf SeverityOutputAndMaximumLinesOnSta)
    End Sub

    Private Shared Sub SeverityOutputAndMaximumLinesOnSta()
        Dim logger As New DLLogger
        Dim console As DLDebugConsole = Console1(logger)
        ' With SeverityOutput 30, the test expects Info lines to be shown and LogSeverity_Custom
        ' lines to be left out.
        console.SeverityOutput = 30
        ' With MaximumLines 2, three Info lines leave line2 and line3. The final "" in Lines comes
        ' from the newline after the last line.
        console.MaximumLines = 2
        logger.WriteToLog("custom", DLLogger.LogSeverity_Enum.LogSeverity_Custom)
        For Each line As String In New String() {"line1", "line2", "line3"}
            logger.WriteToLog(line, DLLogger.LogSeverity_Enum.Info)
        Next
        Assert.DoesNotContain("custom", console.RichTextBox1.Text)
        Assert.Equal(New String() {"line2", "line3", ""}, console.RichTextBox1.Lines)
    End Sub

    <Fact>
    Public Sub WrapperInitLogWritesTheLogFileWithSeverityNumbers()
        Dim wr As New Common.DLProjectWrapper With {.myLogger = New DLLogger}
        ' A guid in the name keeps runs from sharing a log file.
        Dim name As String = "ctest" & Guid.NewGuid().ToString("N")
        wr.InitLog(name, 128)
        wr.WriteDebug("debug line", "", DLLogger.LogSeverity_Enum.Debug)
        wr.ReportError(New InvalidOperationException("boom"), "Export", DLLogger.LogSeverity_Enum.FatalError)
        ' The log file is expected next to the executable, named after the name given to InitLog
        ' plus ".log".
        Dim fileName As String = Path.Combine(Application.StartupPath, name & ".log")
        Dim lines As String() = File.ReadAllLines(fileName)
        File.Delete(fileName)
        ' Each line ends with the severity number in brackets: Debug shows as [1] and FatalError
        ' as [4]. ReportError writes "context: message".
        Assert.EndsWith("[1] debug line", lines(0))
        Assert.EndsWith("[4] Export: boom", lines(1))
    End Sub

    <Fact>
    Public Sub OversizedLogIsKeptAsOldAtTheFirstWrite()
        Dim name As String = Guid.NewGuid().ToString("N") & ".log"
        Dim fileName As String = Path.Combine(Application.StartupPath, name)
        ' 3000 bytes is well over the 1 K limit set below, so the first write has to move the file
        ' aside.
        File.WriteAllText(fileName, New String("x"c, 3000))
        Dim logger As New DLLogger With {.logFilename = name, .logfileMaxSizeK = 1, .LogType = DLLogger.LogDataType_Enum.LogToFile}
        logger.WriteToLog("fresh")
        ' The old content survives whole in the ".old" file, and the log holds only the new line.
        ' A write without a severity shows as [2].
        Assert.Equal(3000, New FileInfo(fileName & ".old").Length)
        Assert.EndsWith("[2] fresh", File.ReadAllText(fileName).Trim())
        File.Delete(fileName)
        File.Delete(fileName & ".old")
    End Sub

    ' What the popup test saw: each shown popup's button captions, then the result it returned.
    Private PopupSeen As String = ""

    ''' <summary>Notes the shown popup's buttons and clicks the rightmost one, as a user does.</summary>
    Private Sub ClickRightmostPopupButton(ByVal sender As Object, ByVal e As EventArgs)
        ' Button captions are read in panel collection order, which gives "No Yes" for a question.
        Dim buttons As Control.ControlCollection = CType(sender, DLPopup).pnlButtons.Controls
        For Each b As Button In buttons
            PopupSeen = PopupSeen & b.Text & " "
        Next
        ' The first control in the panel is clicked, which is No for a question. The test expects
        ' ShowDialog to return that button's result.
        CType(buttons(0), Button).PerformClick()
    End Sub

    ' A question offers No and Yes, every other style only OK; ShowDialog returns the clicked button.
    <Fact>
    Public Sub PopupOffersTheButtonsOfItsStyleAndReturnsTheClickedOne()
        InSta(AddressOf AnswerQuestionAndWarningPopups)
        ' PopupSeen is an instance field, and xUnit makes a new instance of the class for each
        ' test, so it starts empty here.
        Assert.Equal("No Yes => No | OK => OK | ", PopupSeen)
    End Sub

    Private Sub AnswerQuestionAndWarningPopups()
        For Each style As DLPopup.MessageStyle_Enum In {DLPopup.MessageStyle_Enum.DialogQuestion, DLPopup.MessageStyle_Enum.Warning}
            Dim p As New DLPopup(style, "Would you like to proceed?")
            ' Shown fires once the modal popup is visible, so the handler can click a button while
            ' ShowDialog is still blocking.
            AddHandler p.Shown, AddressOf ClickRightmostPopupButton
            Dim result As DialogResult = p.ShowDialog()
            PopupSeen = PopupSeen & "=> " & result.ToString & " | "
        Next
    End Sub

    <Fact>
    Public Sub CornerPopupClosesItselfAfterItsTimer()
        InSta(AddressOf ShowCornerPopup)
    End Sub

    Private Sub ShowCornerPopup()
        ' The test expects the popup to close on its own between 0.9 and 4 seconds after Show.
        Dim p As New DLPopup With {.PopupMethod = DLPopup.PopupMethod_Enum.InCorner, .PopupMessage = "New version", .PopupAutoCloseTimer = 1}
        Dim sw As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()
        p.Show()
        Dim wa As Rectangle = Screen.PrimaryScreen.WorkingArea
        ' Both right and bottom edges have to lie within 20 pixels of the working area's corner,
        ' which is the part of the screen outside the taskbar.
        Assert.True(p.Right > wa.Right - 20 AndAlso p.Bottom > wa.Bottom - 20)
        ' The 5-second cap makes a popup that never closes fail the assertions instead of hanging
        ' the test.
        While p.Visible AndAlso sw.ElapsedMilliseconds < 5000
            Application.DoEvents()
            Thread.Sleep(10)
        End While
        Assert.False(p.Visible)
        Assert.InRange(sw.ElapsedMilliseconds, 900, 4000)
    End Sub

    Private Const WM_CONTEXTMENU As Integer = &H7B
    Private Const WM_LBUTTONDOWN As Integer = &H201
    Private Const WM_LBUTTONUP As Integer = &H202
    Private Const WM_MOUSEWHEEL As Integer = &H20A

    ''' <summary>Hands a window message to the control as Mono's message loop does.</summary>
    Private Shared Sub SendMessage(ByVal c As Control, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer)
        ' Control.WndProc is protected, so it is invoked through reflection. The message is
        ' handled synchronously, with no real input involved.
        Dim m As Message = Message.Create(c.Handle, msg, New IntPtr(wParam), New IntPtr(lParam))
        GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, New Object() {m})
    End Sub

    ''' <summary>Right-clicks the editor's text and clicks the item with this text in the menu shown.</summary>
    Private Shared Sub ClickEditorMenu(ByVal ed As DLSQLEditor, ByVal itemText As String)
        ' The editor's inner text control is taken as the first child of SQLText, and it is the
        ' one that receives the mouse messages.
        Dim box As Control = ed.SQLText.Controls(0)
        ' Mono's TextBox has a menu of its own that would open (modally) instead of the editor's.
        Assert.Null(GetType(Control).GetField("context_menu", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box))
        Dim p As Point = box.PointToScreen(New Point(10, 10))
        ' lParam packs screen coordinates with Y in the high word and X in the low word. For
        ' example, point (300, 200) gives 200 × 65536 + 300.
        SendMessage(box, WM_CONTEXTMENU, box.Handle.ToInt32(), p.Y * 65536 + p.X)
        Dim menu As ContextMenuStrip = ed.SQLText.ContextMenuStrip
        Assert.True(menu.Visible)
        ' Every item whose text matches is clicked, and the menu is closed afterwards even if no
        ' item matched.
        For Each item As ToolStripItem In menu.Items
            If item.Text = itemText Then
                item.PerformClick()
            End If
        Next
        menu.Close()
    End Sub

    Private Shared Function ShownEditor(ByVal text As String) As DLSQLEditor
        Dim ed As DLSQLEditor = Shown(New DLSQLEditor)
        ed.ShowContexMenu = True
        ed.Text = text
        Return ed
    End Function

    <Fact>
    Public Sub EditorNextButtonSelectsEachMatchInTurn()
        InSta(AddressOf EditorNextButtonSelectsEachMatchInTurnOnSta)
    End Sub

    Private Shared Sub EditorNextButtonSelectsEachMatchInTurnOnSta()
        ' Two lines that each begin with INSERT, giving two matches to step through.
        Dim ed As DLSQLEditor = ShownEditor("INSERT into t values (1)" & vbCrLf & "INSERT into u values (2)")
        ed.txtSearch.Text = "INSERT"
        For Each c As Control In ed.txtSearch.Parent.Controls
            If c.Text = ">" Then
                ' The second click moves on to the second match.
                For clicks As Integer = 1 To 2
                    ' lParam 5 × 65536 + 5 is client point (5, 5). wParam 1 marks the left button
                    ' as held on the down message, and 0 on the up message.
                    SendMessage(c, WM_LBUTTONDOWN, 1, 5 * 65536 + 5)
                    SendMessage(c, WM_LBUTTONUP, 0, 5 * 65536 + 5)
                Next
            End If
        Next
        ' Copy and Cut act on the second match selected by the button clicks. The expected text
        ' shows only the second INSERT removed.
        ClickEditorMenu(ed, "Copy")
        Assert.Equal("INSERT", Clipboard.GetText())
        ClickEditorMenu(ed, "Cut")
        Assert.Equal("INSERT into t values (1)" & vbCrLf & " into u values (2)", ed.Text)
    End Sub

    <Fact>
    Public Sub EditorMenuZoomsAndEditsAndOneWheelNotchZoomsOneStep()
        InSta(AddressOf EditorMenuZoomsAndEditsOnSta)
    End Sub

    Private Shared Sub EditorMenuZoomsAndEditsOnSta()
        Dim ed As DLSQLEditor = ShownEditor("select 1")
        Dim size0 As Single = ed.SQLText.Font.Size
        ClickEditorMenu(ed, "Zoom in")
        ' Each zoom item changes the font by one point. The sizes are compared to two decimal
        ' places.
        Assert.Equal(size0 + 1, ed.SQLText.Font.Size, 2)
        ClickEditorMenu(ed, "Zoom out")
        Assert.Equal(size0, ed.SQLText.Font.Size, 2)
        ClickEditorMenu(ed, "Zoom on Mouse Scroll")
        ' 120 in the high word of wParam is one notch up. With wheel zoom switched on, it is
        ' expected to give one step of zoom in.
        SendMessage(ed.SQLText.Controls(0), WM_MOUSEWHEEL, 120 * 65536, 0)
        Assert.Equal(size0 + 1, ed.SQLText.Font.Size, 2)
        ClickEditorMenu(ed, "Select All")
        ' Cut puts "select 1" on the clipboard, so the two pastes below give "select 1select 1".
        ClickEditorMenu(ed, "Cut")
        Assert.Equal("", ed.Text)
        ClickEditorMenu(ed, "Paste")
        ClickEditorMenu(ed, "Paste")
        Assert.Equal("select 1select 1", ed.Text)
        ClickEditorMenu(ed, "Select All")
        ClickEditorMenu(ed, "Delete")
        Assert.Equal("", ed.Text)
    End Sub

    ''' <summary>Raises the button's mouse events as a user's press and release do.</summary>
    Private Class PressableButton
        Inherits DLAlphaButton
        ''' <summary>
        ''' OnMouseDown and OnMouseUp are protected, so a subclass exposes them. Pump keeps the
        ''' button's timers running while it is held.
        ''' </summary>
        Public Sub Press(holdMs As Integer)
            OnMouseDown(New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
            Pump(holdMs)
            OnMouseUp(New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        End Sub
    End Class

    ''' <summary>
    ''' Counters for the button's events. They start at zero for each test because xUnit creates a
    ''' fresh instance per test.
    ''' </summary>
    Private clicks As Integer
    Private longPresses As Integer

    Private Sub CountClick(sender As Object, e As MouseEventArgs)
        clicks += 1
    End Sub

    Private Sub CountLongPress(sender As Object)
        longPresses += 1
    End Sub

    <Fact>
    Public Sub AlphaButtonClicksOnShortPressAndLongPressesOtherwise()
        InSta(AddressOf PressAlphaButton)
    End Sub

    Private Sub PressAlphaButton()
        Dim b As New PressableButton With {.Size = New Size(80, 30), .AlphaMin = 50, .AlphaMax = 255}
        Shown(b)
        AddHandler b.ButtonClick, AddressOf CountClick
        AddHandler b.ButtonLongPress, AddressOf CountLongPress
        b.Press(50)
        Assert.Equal(1, clicks)
        Assert.Equal(0, longPresses)
        ' Holding 300 ms past LongPressMs passes the threshold with margin. The test expects a
        ' long press and no extra click.
        b.Press(PressableButton.LongPressMs + 300)
        Assert.Equal(1, clicks)
        Assert.Equal(1, longPresses)
    End Sub

    <Fact>
    Public Sub AlphaButtonFlashesToAlphaMaxAfterItsDelay()
        InSta(AddressOf FlashAlphaButton)
    End Sub

    Private Sub FlashAlphaButton()
        Dim b As New DLAlphaButton With {.AlphaMin = 50, .AlphaMax = 250, .FlashAlphaAnimationDelay = 100, .FlashAlphaAnimationInterval = 5000}
        Shown(b)
        b.FlashAlphaAnimation = True
        ' 150 ms is past the 100 ms delay. The test expects alpha to have risen above 150 toward
        ' AlphaMax, and to be back at AlphaMin 50 a second later.
        Pump(150)
        Assert.True(b.CurrentAlpha > 150)
        Pump(1000)
        Assert.Equal(50, CInt(b.CurrentAlpha))
    End Sub

    ''' <summary>
    ''' Clicks a title bar button as a user does: the buttons are 18 pixels wide with 2 between them,
    ''' counted from the right (0 the rightmost).
    ''' </summary>
    Private Shared Sub ClickTitleButton(title As DLWindowTitle, fromRight As Integer)
        ' x = Width - 13 - 20 × fromRight, where each step of 20 moves one 18-pixel button plus
        ' its 2-pixel gap to the left. For a width of 300 and fromRight 1, x = 267.
        Dim up As New MouseEventArgs(MouseButtons.Left, 1, title.Width - 13 - 20 * fromRight, title.Height \ 2, 0)
        ' Only the mouse-up is delivered, through reflection on the protected Control.OnMouseUp.
        Dim onMouseUp As Reflection.MethodInfo = GetType(Control).GetMethod("OnMouseUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        onMouseUp.Invoke(title, New Object() {up})
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub QuickHelpClosesFromItsTitleBar()
        InSta(AddressOf CloseQuickHelpFromTitleBar)
    End Sub

    Private Sub CloseQuickHelpFromTitleBar()
        Dim f As New frmQuickHelp
        f.Show()
        Application.DoEvents()
        ClickTitleButton(f.DlWindowTitle1, 0)
        ' Closing a form opened with Show disposes it, so IsDisposed confirms that the close
        ' button acted.
        Assert.True(f.IsDisposed)
    End Sub

    ''' <summary>A panel whose minimum width is wider than the strip still ends its collapse.</summary>
    <Fact>
    Public Sub DockingPanelCollapseEndsWhenItsWidthIsHeld()
        ' Runs on its own STA background thread and waits up to 20 seconds. A collapse that never
        ' ends makes Join return False, and the background thread does not keep the process alive.
        Dim t As New Thread(AddressOf CollapseHeldPanel)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        Assert.True(t.Join(20000))
    End Sub

    Private Shared Sub CollapseHeldPanel()
        ' A minimum width of 120 holds the panel wider than its collapsed strip while the title's
        ' rightmost button collapses it.
        Dim panel As DLDockingPanel = Shown(New DLDockingPanel With {.MinimumSize = New Size(120, 0)})
        ClickTitleButton(panel.DlWindowTitle1, 0)
    End Sub

    <Fact>
    Public Sub RegistryKeepsValuesAndMissingKeysReadAsDefault()
        Dim written As String = Guid.NewGuid().ToString("N")
        ' A second DLRegistry instance reads the value back, so it has to come from the registry
        ' and not from the first object.
        Dim reg As New DLRegistry With {.autoCreatePath = True, .AppName = "ControlsTests"}
        Assert.True(reg.SetValue("RecentList", written, Microsoft.Win32.RegistryValueKind.String))
        Dim again As New DLRegistry With {.autoCreatePath = True, .AppName = "ControlsTests"}
        Assert.Equal(written, again.GetValue("RecentList", Nothing, False))
        ' A value that was never written returns the default passed in.
        Assert.Equal("none", again.GetValue("NeverWritten", "none"))
    End Sub

    <Fact>
    Public Sub BlendImageMixesByPercentage()
        Dim red As New Bitmap(4, 4)
        Dim blue As New Bitmap(4, 4)
        Graphics.FromImage(red).Clear(Color.Red)
        Graphics.FromImage(blue).Clear(Color.Blue)
        ' At 25 percent, the blend is expected to be about 75 % of the first image and 25 % of the
        ' second. That gives R ≈ 255 × 0.75 ≈ 191 and B ≈ 255 × 0.25 ≈ 64, and the ranges allow
        ' for rounding.
        Dim px As Color = New Effects.DLEffects().BlendImageFast(red, blue, 25, Nothing).GetPixel(1, 1)
        Assert.InRange(CInt(px.R), 185, 195)
        Assert.InRange(CInt(px.B), 60, 70)
    End Sub
End Class
