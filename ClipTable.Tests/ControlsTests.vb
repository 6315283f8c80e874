Imports System.IO
Imports System.Threading
Imports ClipTable.GalteZa
Imports ICSharpCode.TextEditor
Imports Xunit

''' <summary>The GalteZa controls and windows: logger and debug console, popups, SQL editor, alpha button, title bar, registry, effects.</summary>
Public Class ControlsTests

    Private Shared Sub Pump(ms As Integer)
        Dim sw = Diagnostics.Stopwatch.StartNew()
        While sw.ElapsedMilliseconds < ms
            Application.DoEvents()
            Thread.Sleep(10)
        End While
    End Sub

    Private Shared Function Shown(Of T As Control)(c As T) As T
        Dim f As New Form With {.Size = New Size(600, 400)}
        f.Controls.Add(c)
        f.Show()
        Application.DoEvents()
        Return c
    End Function

    Private Shared Function Console1(logger As DLLogger) As RichTextBox
        Dim console = Shown(New DLDebugConsole With {.ConsoleBackColor = Color.FromArgb(64, 64, 64), .loggerObject = logger})
        Return console.Controls.OfType(Of RichTextBox).First()
    End Function

    <Fact>
    Public Sub LoggerLineReachesDebugConsoleInItsColour()
        InSta(Sub()
                  Dim logger As New DLLogger
                  Dim box = Console1(logger)
                  logger.WriteToLog("export failed", DLLogger.LogSeverity_Enum.CriticalError)
                  Assert.Contains("export failed", box.Text)
                  box.Select(box.Text.IndexOf("export failed"), 6)
                  Dim expected = logger.GetColorBySeverity(DLLogger.LogSeverity_Enum.LogSeverity_Error, True)
                  Assert.Equal(expected.ToArgb(), box.SelectionColor.ToArgb())
                  Assert.Equal(255, expected.A) ' opaque, or Mono draws the line invisible
              End Sub)
    End Sub

    <Fact>
    Public Sub DebugConsoleShowsOnlySeveritiesInSeverityOutputAndKeepsMaximumLines()
        InSta(Sub()
                  Dim logger As New DLLogger
                  Dim box = Console1(logger)
                  Dim console = CType(box.Parent, DLDebugConsole)
                  console.SeverityOutput = 30
                  console.MaximumLines = 2
                  logger.WriteToLog("custom", DLLogger.LogSeverity_Enum.LogSeverity_Custom)
                  For i = 1 To 3
                      logger.WriteToLog("line" & i, DLLogger.LogSeverity_Enum.Info)
                  Next
                  Assert.DoesNotContain("custom", box.Text)
                  Assert.Equal({"line2", "line3", ""}, box.Lines)
              End Sub)
    End Sub

    <Fact>
    Public Sub WrapperInitLogWritesTheLogFileWithSeverityNumbers()
        Dim wr As New Common.DLProjectWrapper With {.myLogger = New DLLogger}
        Dim name = "ctest" & Guid.NewGuid().ToString("N")
        Dim logger = wr.InitLog(name, 128)
        wr.WriteDebug("debug line", "", DLLogger.LogSeverity_Enum.Debug)
        wr.ReportError(New InvalidOperationException("boom"), "Export", DLLogger.LogSeverity_Enum.FatalError)
        Dim lines = File.ReadAllLines(logger.logFilename)
        File.Delete(logger.logFilename)
        Assert.Equal(Path.Combine(Application.StartupPath, name & ".log"), logger.logFilename)
        Assert.EndsWith("[1] debug line", lines(0))
        Assert.EndsWith("[4] Export: boom", lines(1))
    End Sub

    <Fact>
    Public Sub OversizedLogIsKeptAsOldAtTheFirstWrite()
        Dim fileName = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".log")
        File.WriteAllText(fileName, New String("x"c, 3000))
        Dim logger As New DLLogger With {.logFilename = fileName, .logfileMaxSizeK = 1, .LogType = DLLogger.LogType_Enum.LogToFile}
        logger.WriteToLog("fresh")
        Assert.Equal(3000, New FileInfo(fileName & ".old").Length)
        Assert.EndsWith("[2] fresh", File.ReadAllText(fileName).Trim())
        File.Delete(fileName) : File.Delete(fileName & ".old")
    End Sub

    <Fact>
    Public Sub QuestionPopupReturnsTheChosenButton()
        InSta(Sub()
                  Dim q As New DLPopup(DLPopup.MessageStyle_Enum.DialogQuestion, "Would you like to proceed?") With {.PopupTitle = "Data size warning"}
                  AddHandler q.Shown, Sub() CType(q.CancelButton, Button).PerformClick()
                  Assert.Equal(DialogResult.No, q.ShowDialog())
                  Assert.Equal("Yes", CType(q.AcceptButton, Button).Text)
              End Sub)
    End Sub

    <Fact>
    Public Sub MessagePopupOffersOnlyOk()
        InSta(Sub()
                  Dim p As New DLPopup(DLPopup.MessageStyle_Enum.Warning, "Clipboard is either empty or contains invalid data") With {.PopupColorStyle = DLPopup.ColorStyle_Enum.Warning}
                  AddHandler p.Shown, Sub() CType(p.AcceptButton, Button).PerformClick()
                  Assert.Equal(DialogResult.OK, p.ShowDialog())
                  Assert.Same(p.AcceptButton, p.CancelButton)
              End Sub)
    End Sub

    <Fact>
    Public Sub CornerPopupClosesItselfAfterItsTimer()
        InSta(Sub()
                  Dim p As New DLPopup With {.PopupMethod = DLPopup.PopupMethod_Enum.InCorner, .PopupMessage = "New version", .PopupAutoCloseTimer = 1}
                  Dim sw = Diagnostics.Stopwatch.StartNew()
                  p.Show()
                  Dim wa = Screen.PrimaryScreen.WorkingArea
                  Assert.True(p.Right > wa.Right - 20 AndAlso p.Bottom > wa.Bottom - 20)
                  While p.Visible AndAlso sw.ElapsedMilliseconds < 5000
                      Application.DoEvents() : Thread.Sleep(10)
                  End While
                  Assert.False(p.Visible)
                  Assert.InRange(sw.ElapsedMilliseconds, 900, 4000)
              End Sub)
    End Sub

    <Fact>
    Public Sub EditorSearchSelectsNextMatchAndWraps()
        InSta(Sub()
                  Dim viewer As New frmSQLViewer
                  viewer.Show()
                  Dim ed = viewer.Controls.OfType(Of DLSQLEditor).First()
                  ed.Text = "insert into t values (1)" & vbCrLf & "INSERT into t values (2)"
                  Dim area = ed.Controls.OfType(Of TextEditorControl).First().ActiveTextAreaControl.TextArea
                  Assert.Equal(26, ed._SearchText("insert"))
                  Assert.Equal("INSERT", area.SelectedText)
                  Assert.Equal(0, ed._SearchText("insert"))
                  Assert.Equal(26, ed._SearchText("INSERT", True))
                  Assert.Equal(-1, ed._SearchText("delete"))
                  viewer.Close()
              End Sub)
    End Sub

    <Fact>
    Public Sub EditorZoomsWithCtrlF11AndF12()
        InSta(Sub()
                  Dim ed = Shown(New DLSQLEditor)
                  Dim box = ed.Controls.OfType(Of TextEditorControl).First()
                  Dim size0 = box.Font.Size
                  ed.DLSQLEditor_Keyup(box, New KeyEventArgs(Keys.Control Or Keys.F11))
                  Assert.Equal(size0 + 1, box.Font.Size, 2)
                  ed.DLSQLEditor_Keyup(box, New KeyEventArgs(Keys.Control Or Keys.F12))
                  Assert.Equal(size0, box.Font.Size, 2)
              End Sub)
    End Sub

    ''' <summary>Raises the button's mouse events as a user's press and release do.</summary>
    Private Class PressableButton
        Inherits DLAlphaButton
        Public Sub Press(holdMs As Integer)
            OnMouseDown(New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
            Pump(holdMs)
            OnMouseUp(New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        End Sub
    End Class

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
        Dim up As New MouseEventArgs(MouseButtons.Left, 1, title.Width - 13 - 20 * fromRight, title.Height \ 2, 0)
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
        Assert.True(f.IsDisposed)
    End Sub

    <Fact>
    Public Sub RegistryKeepsValuesAndMissingKeysReadAsDefault()
        Dim written As String = Guid.NewGuid().ToString("N")
        Dim reg As New DLRegistry With {.autoCreatePath = True, .AppName = "ControlsTests"}
        Assert.True(reg.SetValue("RecentList", written, Microsoft.Win32.RegistryValueKind.String))
        Dim again As New DLRegistry With {.autoCreatePath = True, .AppName = "ControlsTests"}
        Assert.Equal(written, again.GetValue("RecentList", Nothing, False))
        Assert.Equal("none", again.GetValue("NeverWritten", "none"))
    End Sub

    <Fact>
    Public Sub BlendImageMixesByPercentage()
        Dim red As New Bitmap(4, 4)
        Dim blue As New Bitmap(4, 4)
        Graphics.FromImage(red).Clear(Color.Red)
        Graphics.FromImage(blue).Clear(Color.Blue)
        Dim px As Color = New Effects.DLEffects().BlendImageFast(red, blue, 25, Nothing).GetPixel(1, 1)
        Assert.InRange(CInt(px.R), 185, 195)
        Assert.InRange(CInt(px.B), 60, 70)
    End Sub
End Class
