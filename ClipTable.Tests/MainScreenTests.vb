Imports System.IO
Imports System.Text
Imports System.Threading
Imports ClipTable.GalteZa
Imports Xunit

''' <summary>The main window as the program joins it: tabs, handlers, menus and the start switches.</summary>
Public Class MainScreenTests

    ''' <summary>
    ''' Three data rows and two columns. J13 checks both its Length and "Imported 3 rows, 2 columns"
    ''' in the child's log.
    ''' </summary>
    Private Const Csv As String = "id,name" & vbCrLf & "1,apple" & vbCrLf & "2,pear" & vbCrLf & "3,plum" & vbCrLf

    ' What a test hands to its steps on the STA thread; the tests run one at a time.
    Private Shared Steps As Action(Of frmMainScreen)
    ''' <summary>
    ''' Set by a Fact before WithForm and read by its steps, which are Shared methods passed by
    ''' address and take only the form.
    ''' </summary>
    Private Shared GivenFile As String
    Private Shared GivenType As SQLLibConnectionSettings.Server_Type_Enum
    Private Shared GivenHead As String
    ''' <summary>
    ''' Filled by OutputDataReceived on another thread, so ChildLine and ChildText lock it.
    ''' </summary>
    Private Shared ReadOnly ChildOutput As New StringBuilder
    ''' <summary>
    ''' Type names of the modal windows the timer closed; J15 checks for frmTrialMessage.
    ''' </summary>
    Private Shared ReadOnly ClosedModals As New List(Of String)

    ''' <summary>Runs the steps on an STA thread with a new main window; a timer closes this thread's modal windows (trial message, MsgBox).</summary>
    Private Shared Sub WithForm(action As Action(Of frmMainScreen))
        Steps = action
        InSta(AddressOf RunSteps)
    End Sub

    Private Shared Sub RunSteps()
        ' A UI thread's context, as Application.Run installs it.
        SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        ' AutoStartParameters and ClosedModals are shared, so they are reset before each test's
        ' steps.
        AutoStartParameters = New AutoStartParametersStruct
        ClosedModals.Clear()
        ' The timer is created on this thread and ticks through whatever message loop is pumping,
        ' whether DoEvents or a modal dialog's own loop. It closes modal windows that would
        ' otherwise block the steps, and Using disposes both the form and the timer.
        Using f As New frmMainScreen, closer As New System.Windows.Forms.Timer
            closer.Interval = 300
            AddHandler closer.Tick, AddressOf CloseModalWindows
            closer.Start()
            Steps(f)
        End Using
    End Sub

    Private Shared Sub CloseModalWindows(sender As Object, e As EventArgs)
        For Each o As Form In ModalsOfThisThread()
            ClosedModals.Add(o.GetType.Name)
            o.Close()
        Next
    End Sub

    Private Shared Function Invoke(f As frmMainScreen, name As String, ParamArray args() As Object) As Object
        ' Reaches private members such as _importFromString and event handlers by name; the result
        ' is Nothing for a Sub.
        Return GetType(frmMainScreen).GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public).Invoke(f, args)
    End Function

    Private Shared Function Table(f As frmMainScreen) As DataTable
        ' Reads the imported data through the grid's binding, not through its cells.
        Return CType(f.DataGridView1.DataSource, DataTable)
    End Function

    Private Shared Function Rows(f As frmMainScreen) As String
        Dim text As New List(Of String)
        For Each r As DataRow In Table(f).Rows
            ' ItemArray values are joined by "," and rows by "|", and a DBNull shows as an empty
            ' value.
            text.Add(String.Join(",", r.ItemArray))
        Next
        Return String.Join("|", text)
    End Function

    Private Shared Function LiveSettings(type As SQLLibConnectionSettings.Server_Type_Enum) As SQLLibConnectionSettings
        ' Settings for the local test database with server authentication; the MySQL, PostgreSQL
        ' and SQL Server tests differ only in Server_Type.
        Dim settings As New SQLLibConnectionSettings
        settings.Server_Type = type
        settings.Server_Address = "127.0.0.1"
        settings.Database = "cliptable_test"
        settings.Username = "cliptable"
        settings.Password = "cliptable"
        settings.Authentication_Type = SQLLibConnectionSettings.Authentication_Type_Enum.SQ_Server_Authentication
        Return settings
    End Function

    ''' <summary>The text of the newest viewer window, which is closed.</summary>
    Private Shared Function Viewer() As String
        Dim v As frmSQLViewer = Nothing
        For Each o As Form In Application.OpenForms
            ' Only viewers owned by this thread are taken, and the last one in OpenForms wins.
            If TypeOf o Is frmSQLViewer And Not o.InvokeRequired Then
                v = o
            End If
        Next
        ' If no viewer was opened, v is Nothing and this line throws, failing the test.
        Dim text As String = v.DlsqlEditor1.Text
        v.Close()
        Return text
    End Function

    ''' <summary>
    ''' Mono posts a worker's completion to the first UI thread of the process (another test's), so
    ''' the start check's completion is unhooked and only its work is awaited, after the window is shown.
    ''' </summary>
    Private Shared Sub ShowAndAwaitCheck(f As frmMainScreen, forVersion As Boolean)
        Dim done = GetType(frmMainScreen).GetMethod("bgBetaChecker_RunWorkerCompleted", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        ' The delegate is built from the same target and method, so it equals the form's
        ' subscription and RemoveHandler removes it. The completion then never runs, and J15 calls
        ' BetaCheckWorkerDone itself.
        RemoveHandler f.bgBetaChecker.RunWorkerCompleted, CType([Delegate].CreateDelegate(GetType(ComponentModel.RunWorkerCompletedEventHandler), f, done), ComponentModel.RunWorkerCompletedEventHandler)
        f.Show()
        ' The check sets the trial flag first and the version flag after reading the version XML.
        Dim sw = Diagnostics.Stopwatch.StartNew()
        ' Waits up to 10 s for IsTrialExpired and, only when forVersion is True, also for
        ' IsNewVersionAvailable. DoEvents keeps the window's messages moving in the meantime.
        While sw.ElapsedMilliseconds < 10000 And Not (f.IsTrialExpired And (f.IsNewVersionAvailable Or Not forVersion))
            Application.DoEvents()
            Thread.Sleep(20)
        End While
    End Sub

    <Fact>
    Public Sub J1_StartRunsStartupParametersPastTheBrowserAndStartsTheTrialCheck()
        WithForm(AddressOf J1Steps)
    End Sub

    Private Shared Sub J1Steps(f As frmMainScreen)
        ' Set before the window is shown, and the assertions expect showing it to apply the value
        ' to cboOutputTable.
        AutoStartParameters.OutputTableName = "fromload"
        ShowAndAwaitCheck(f, False)
        Assert.Equal("fromload", f.cboOutputTable.Text)
        Assert.Equal(4, f.TabControl1.TabCount)
        ' The expected width is 65% of the primary screen width, rounded by CInt.
        Assert.Equal(CInt(Screen.PrimaryScreen.Bounds.Width * 0.65), f.Width)
        Assert.Equal(5, f.ImportTips.Count)
        Assert.True(f.IsTrialExpired)
    End Sub

    <Fact>
    Public Sub J2_ClipboardMenuFillsGridWithGreenStatus()
        WithForm(AddressOf J2Steps)
    End Sub

    Private Shared Sub J2Steps(f As frmMainScreen)
        Clipboard.SetText("Name" & vbTab & "Qty" & vbCrLf & "Apple" & vbTab & "3" & vbCrLf)
        ' The menu item imports from the clipboard with the form's options and reports success in
        ' dark green.
        f.ImportFromClipboardToolStripMenuItem.PerformClick()
        Assert.Equal("Apple", Table(f).Rows(0)("Name"))
        Assert.Equal("Clipboard data imported successfully", f.txtStatus.Text)
        Assert.Equal(Color.DarkGreen, f.txtStatus.ForeColor)
    End Sub

    <Fact>
    Public Sub J3_HexBoxSetsTheColumnDelimiterOfTheNextImportAndAsksForReimport()
        WithForm(AddressOf J3Steps)
    End Sub

    Private Shared Sub J3Steps(f As frmMainScreen)
        f.Show()
        f.TabControl1.SelectedIndex = 1
        f.ImportOptionsToolStripMenuItem.PerformClick()
        Assert.False(f.lblPleaseReimport.Visible)
        ' Ticking the manual delimiter box is expected to show the reimport hint straight away.
        f.chkManualColumnDelimiter.Checked = True
        Assert.True(f.lblPleaseReimport.Visible)
        f.txtManualColumnDelimiterHex.Text = "7C"
        ' The KeyUp handler turns the hex text 7C into "|" in the plain delimiter box.
        Invoke(f, "txtManualColumnDelimiterHex_KeyUp", f.txtManualColumnDelimiterHex, New KeyEventArgs(Keys.C))
        Assert.Equal("|", f.txtManualColumnDelimiter.Text)
        ' That delimiter is used by the next import, so the text splits on "|" only and "2,3"
        ' stays one value.
        Invoke(f, "_importFromString", "a|b,c" & vbCrLf & "1|2,3" & vbCrLf)
        Assert.Equal("2,3", Table(f).Rows(0)(1))
        f.Hide()
    End Sub

    <Fact>
    Public Sub J4_ImportFromFileSwitchFillsGridAndKeepsFileForBcp()
        ' The name contains a space, which the bcp line must quote.
        GivenFile = Path.Combine(Path.GetTempPath(), "clip table " & Guid.NewGuid().ToString("N") & ".csv")
        File.WriteAllText(GivenFile, Csv)
        WithForm(AddressOf J4Steps)
        File.Delete(GivenFile)
    End Sub

    Private Shared Sub J4Steps(f As frmMainScreen)
        AutoStartParameters.ImportFromFile = GivenFile
        ' The switch imports the file, selects the second tab and clears ImportFromFile.
        f.ProcessStartupParameters()
        Assert.Equal(3, Table(f).Rows.Count)
        Assert.Equal(1, f.TabControl1.SelectedIndex)
        Assert.Null(AutoStartParameters.ImportFromFile)
        f.DlsqlAuthDialog1.ConnectionSettings = LiveSettings(SQLLibConnectionSettings.Server_Type_Enum.Server_Type_SQLServer)
        f.cboOutputTable.Text = "fruit"
        f.GenerateBCPINCommandToolStripMenuItem.PerformClick()
        ' The bcp line names database.dbo.table and the imported file in quotes, with -c for
        ' character data and -t followed by the comma.
        Assert.Contains("bcp cliptable_test.dbo.fruit IN """ & GivenFile & """ -c -t , ", Viewer())
    End Sub

    <Fact>
    Public Sub J5_DroppedTextFillsGrid()
        WithForm(AddressOf J5Steps)
    End Sub

    Private Shared Sub J5Steps(f As frmMainScreen)
        ' The DataObject carries the CSV as plain text, as text dragged from another program
        ' would.
        Dim e As New DragEventArgs(New DataObject(DataFormats.Text, Csv), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)
        Invoke(f, "DataGridView1_DragDrop", f.DataGridView1, e)
        Assert.Equal("plum", Table(f).Rows(2)("name"))
    End Sub

    <Fact>
    Public Sub J6_RemoveColumnAndRowKeepTheOtherCellsInPlace()
        WithForm(AddressOf J6Steps)
    End Sub

    Private Shared Sub J6Steps(f As frmMainScreen)
        f.Show()
        Invoke(f, "_importFromString", "a,b,c" & vbCrLf & "1,x,p" & vbCrLf & "2,y,q" & vbCrLf & "3,z,r" & vbCrLf)
        ' With the current cell in column b, the remove-column item drops b, and a and c keep
        ' their values row by row.
        f.DataGridView1.CurrentCell = f.DataGridView1.Item(1, 1)
        f.ToolStripMenuItem1.PerformClick()
        Assert.Equal("1,p|2,q|3,r", Rows(f))
        Assert.Equal(2, f.DataGridView1.Columns.Count)
        f.DataGridView1.ClearSelection()
        ' Only the second row is selected, so removing it leaves the rows for 1 and 3.
        f.DataGridView1.Rows(1).Selected = True
        f.RemoveSelectedRowToolStripMenuItem.PerformClick()
        Assert.Equal("1,p|3,r", Rows(f))
        f.Hide()
    End Sub

    <Fact>
    Public Sub J6_TypedValueLongerThanItsColumnIsKeptAndWidensTheScript()
        WithForm(AddressOf J6TypingSteps)
    End Sub

    Private Shared Sub J6TypingSteps(f As frmMainScreen)
        f.Show()
        Invoke(f, "_importFromString", "id,name" & vbCrLf & "1,Ann" & vbCrLf & "2,Bob" & vbCrLf)
        f.DataGridView1.CurrentCell = f.DataGridView1.Item(1, 0)
        f.DataGridView1.BeginEdit(True)
        ' The edit is written through to the bound table, as the Rows check shows.
        f.DataGridView1.EditingControl.Text = "Benjamin-Longname"
        f.DataGridView1.EndEdit()
        Assert.Equal("1,Benjamin-Longname|2,Bob", Rows(f))
        ' Entering the script tab sizes name by its longest value, 17 characters for the typed
        ' text.
        Invoke(f, "TabPage4_Enter", f.TabPage4, EventArgs.Empty)
        Assert.Contains("[name] NVARCHAR(17)", f.DlsqlEditorCreateTableScript.Text)
        f.Hide()
    End Sub

    <Fact>
    Public Sub J7_J8_TestConnectionColoursStatusAndListsTables()
        Dim sql As New SqlLib
        sql.Settings = LiveSettings(SQLLibConnectionSettings.Server_Type_Enum.Server_Type_MySQL)
        ' The table is created on the MySQL server before the form exists and dropped afterwards,
        ' so fillTablelist has a known name to list.
        sql.ExecuteCommand("CREATE TABLE IF NOT EXISTS mainscreen_j8 (id INT)")
        WithForm(AddressOf J7J8Steps)
        sql.ExecuteCommand("DROP TABLE mainscreen_j8")
    End Sub

    Private Shared Sub J7J8Steps(f As frmMainScreen)
        f.DlsqlAuthDialog1.ConnectionSettings = LiveSettings(SQLLibConnectionSettings.Server_Type_Enum.Server_Type_MySQL)
        ' A successful validation writes a "Connected to" status in green.
        f.DlsqlAuthDialog1.ConnectionValidate()
        Assert.StartsWith("Connected to 127.0.0.1", f.lblLastConnectionStatus.Text)
        Assert.Equal(Color.Green, f.lblLastConnectionStatus.ForeColor)
        Invoke(f, "fillTablelist")
        Dim tables As New List(Of String)
        For Each o As Object In f.cboOutputTable.Items
            tables.Add(o.ToString)
        Next
        Assert.Contains("mainscreen_j8", tables)
    End Sub

    <Theory>
    <InlineData(SQLLibConnectionSettings.Server_Type_Enum.Server_Type_MySQL, "CREATE TABLE `t1` (")>
    <InlineData(SQLLibConnectionSettings.Server_Type_Enum.Server_Type_PostgreSQL, "CREATE TABLE ""t1"" (")>
    Public Sub J9_ExecuteTabShowsScriptInServerDialectAndSummary(type As SQLLibConnectionSettings.Server_Type_Enum, head As String)
        ' Theory data goes through the shared fields because the steps take only the form.
        GivenType = type
        GivenHead = head
        WithForm(AddressOf J9Steps)
    End Sub

    Private Shared Sub J9Steps(f As frmMainScreen)
        Invoke(f, "_importFromString", Csv)
        f.DlsqlAuthDialog1.ConnectionSettings = LiveSettings(GivenType)
        f.cboOutputTable.Text = "t1"
        Invoke(f, "TabPage4_Enter", f.TabPage4, EventArgs.Empty)
        ' Each dialect quotes identifiers its own way: backquotes for MySQL and double quotes for
        ' PostgreSQL.
        Assert.StartsWith(GivenHead, f.DlsqlEditorCreateTableScript.Text)
        ' The summary labels show server, database, table name and the create mode.
        Assert.Equal("127.0.0.1|cliptable_test|t1|Create a new", String.Join("|", f.lblSummaryServer.Text, f.lblSummaryDatabase.Text, f.lblSummaryTableName.Text, f.lblSummaryCreate.Text))
        Assert.EndsWith("bytes", f.lblSummaryDataSize.Text)
    End Sub

    <Fact>
    Public Sub J10_ExecuteCreateTableSwitchIsRefusedWhileUnlicensed()
        WithForm(AddressOf J10Steps)
    End Sub

    Private Shared Sub J10Steps(f As frmMainScreen)
        Invoke(f, "_importFromString", Csv)
        f.DlsqlAuthDialog1.ConnectionSettings = LiveSettings(SQLLibConnectionSettings.Server_Type_Enum.Server_Type_MySQL)
        f.cboOutputTable.Text = "mainscreen_j10"
        ' ExecuteCreateTable asks the startup processing to create the table. While unlicensed,
        ' nothing is created on the server and the registration comments mention the trial.
        AutoStartParameters.ExecuteCreateTable = True
        f.ProcessStartupParameters()
        Dim sql As New SqlLib
        sql.Settings = LiveSettings(SQLLibConnectionSettings.Server_Type_Enum.Server_Type_MySQL)
        Assert.False(sql.ObjectExists("mainscreen_j10"))
        Assert.Contains("trial", regData.RegistrationComments)
    End Sub

    <Fact>
    Public Sub J11_InsertOnlyAndBulkInsertOpenTheViewer()
        WithForm(AddressOf J11Steps)
    End Sub

    Private Shared Sub J11Steps(f As frmMainScreen)
        Invoke(f, "_importFromString", Csv)
        f.DlsqlAuthDialog1.ConnectionSettings = LiveSettings(SQLLibConnectionSettings.Server_Type_Enum.Server_Type_PostgreSQL)
        f.cboOutputTable.Text = "fruit"
        ' Both menu items open a viewer. The INSERT script quotes names for PostgreSQL, and BULK
        ' INSERT uses database.dbo.table with a file placeholder.
        f.GenerateINSERTStatementsOnlyToolStripMenuItem.PerformClick()
        Assert.StartsWith("INSERT INTO ""fruit"" (""id"", ""name"") VALUES", Viewer())
        f.GenerateBULKINSERTStatementToolStripMenuItem.PerformClick()
        Assert.Contains("BULK INSERT cliptable_test.dbo.fruit" & vbCrLf & "FROM '<Insert file here>'", Viewer())
    End Sub

    ''' <summary>
    ''' The program started with /ConfigFile: the file's switches (one written without its "/")
    ''' import a file at start and turn on console logging.
    ''' </summary>
    <Fact>
    Public Sub J13_ConfigFileSwitchesRunAtStart()
        Dim csvFile As String = Path.GetTempFileName()
        Dim configFile As String = Path.GetTempFileName()
        File.WriteAllText(csvFile, Csv)
        ' ConsoleMode:True is written without "/" and must still be recognised, because its
        ' console lines are what the test reads.
        File.WriteAllText(configFile, "<arguments><argument>/importfromfile:" & csvFile & "</argument><argument>ConsoleMode:True</argument></arguments>")
        Dim exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ClipTable.exe")
        ' The program runs as a child process under mono, so its switches come only from the
        ' config file.
        Dim start As New ProcessStartInfo("mono", """" & exe & """ /ConfigFile:" & configFile)
        start.UseShellExecute = False
        start.RedirectStandardOutput = True
        ChildOutput.Clear()
        Using p As Process = Process.Start(start)
            AddHandler p.OutputDataReceived, AddressOf ChildLine
            p.BeginOutputReadLine()
            Dim sw = Diagnostics.Stopwatch.StartNew()
            ' Polls for up to 60 s for the "Imported" line; the child is then killed and waited on
            ' before the temp files are deleted.
            While Not ChildText().Contains("Imported") And sw.ElapsedMilliseconds < 60000
                Thread.Sleep(100)
            End While
            p.Kill()
            p.WaitForExit()
        End Using
        File.Delete(csvFile)
        File.Delete(configFile)
        ' Csv.Length counts every character, CRLFs included, and must match the count the child
        ' logs.
        Assert.Contains("Importing " & Csv.Length & " characters from " & csvFile, ChildText())
        Assert.Contains("Imported 3 rows, 2 columns", ChildText())
    End Sub

    Private Shared Sub ChildLine(sender As Object, e As DataReceivedEventArgs)
        SyncLock ChildOutput
            ' e.Data is Nothing at the end of the stream, and AppendLine then adds only a line
            ' break.
            ChildOutput.AppendLine(e.Data)
        End SyncLock
    End Sub

    Private Shared Function ChildText() As String
        SyncLock ChildOutput
            Return ChildOutput.ToString
        End SyncLock
    End Function

    <Fact>
    Public Sub StartSwitches_TokenFirstThenSwitchesOverrideAndSwitchToSqlAuth()
        WithForm(AddressOf TokenSteps)
    End Sub

    Private Shared Sub TokenSteps(f As frmMainScreen)
        ' The token is Base64 of UTF-8 "key=value;" pairs naming a PostgreSQL server with Windows
        ' authentication.
        AutoStartParameters.TargetServerConnectionToken = Convert.ToBase64String(Encoding.UTF8.GetBytes("Server_Type=Server_Type_PostgreSQL;Server_Address=10.0.0.9;Database=db1;Authentication_Type=Authentication_Type_Windows"))
        AutoStartParameters.TargetServerAddress = "127.0.0.1"
        AutoStartParameters.TargetServerUsername = "u1"
        AutoStartParameters.OutputTableName = "t9"
        AutoStartParameters.DisableTableOverwriteWarning = True
        ' The token is applied first and the single switches override it. The address is replaced,
        ' the database is kept from the token, and a username switches authentication to server
        ' authentication.
        f.ProcessStartupParameters()
        With f.DlsqlAuthDialog1.ConnectionSettings
            Assert.Equal(SQLLibConnectionSettings.Server_Type_Enum.Server_Type_PostgreSQL, .Server_Type)
            Assert.Equal("127.0.0.1|db1|u1", .Server_Address & "|" & .Database & "|" & .Username)
            Assert.Equal(SQLLibConnectionSettings.Authentication_Type_Enum.SQ_Server_Authentication, .Authentication_Type)
        End With
        ' Afterwards the third tab is selected, the table name is set and chkDropTable is expected
        ' to be unchecked.
        Assert.Equal(2, f.TabControl1.SelectedIndex)
        Assert.Equal("t9", f.cboOutputTable.Text)
        Assert.False(f.chkDropTable.Checked)
    End Sub

    ''' <summary>
    ''' The start check with no key and a version XML naming a newer version: the trial message,
    ''' both execute buttons disabled, and the corner popup whose click opens About.
    ''' </summary>
    <Fact>
    Public Sub J15_J16_ExpiredTrialDisablesExecuteAndNewVersionPopupOpensAbout()
        Dim settings As Global.ClipTable.My.MySettings = Global.ClipTable.My.MySettings.Default
        Dim oldPath As String = settings.xmlHttpPath
        ' MySettings.Default is shared by later tests, so the path is restored in Finally even
        ' when the steps fail.
        GivenFile = Path.GetTempFileName()
        WriteVersionXml(GivenFile, "99999.1")
        settings.xmlHttpPath = GivenFile
        Try
            WithForm(AddressOf J15J16Steps)
        Finally
            settings.xmlHttpPath = oldPath
            File.Delete(GivenFile)
        End Try
    End Sub

    Private Shared Sub J15J16Steps(f As frmMainScreen)
        ShowAndAwaitCheck(f, True)
        ' Runs what the completion handler unhooked by ShowAndAwaitCheck would have run.
        Invoke(f, "BetaCheckWorkerDone")
        ' The trial message was shown modally and closed by the timer, which recorded its type
        ' name.
        Assert.Contains("frmTrialMessage", ClosedModals)
        Assert.False(f.btnGoGoGo.Enabled)
        Assert.False(f.btnGoGoGo_Options.Enabled)
        Dim popup As DLPopup = Nothing
        For Each o As Form In Application.OpenForms
            If TypeOf o Is DLPopup And Not o.InvokeRequired Then
                popup = o
            End If
        Next
        Assert.Equal("New Version Found", popup.PopupTitle)
        ' OnMouseClick is protected, so the label click is raised through reflection; it is
        ' expected to open frmAbout on this thread.
        Dim click = GetType(Control).GetMethod("OnMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        click.Invoke(popup.lblMessage, New Object() {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
        Dim about As frmAbout = Nothing
        For Each o As Form In Application.OpenForms
            If TypeOf o Is frmAbout And Not o.InvokeRequired Then
                about = o
            End If
        Next
        Assert.NotNull(about)
        about.Close()
        f.Hide()
    End Sub

    <Fact>
    Public Sub J17_ProcessLogPanelShowsLoggerLines()
        WithForm(AddressOf J17Steps)
    End Sub

    Private Shared Sub J17Steps(f As frmMainScreen)
        f.Show()
        f.TabControl1.SelectedIndex = 1
        ' The log panel is expected to share the program's MyLogger object rather than hold a
        ' logger of its own.
        f.btnShowImportLog.PerformClick(New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        Assert.True(f.PanelProcessLog.Visible)
        Assert.Same(MyLogger, f.DLProcessLogConsole.loggerObject)
        f.Hide()
    End Sub

End Class
