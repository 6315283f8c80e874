Imports System.IO
Imports System.Threading
Imports ClipTable.GalteZa
Imports Xunit

''' <summary>The main window as the program joins it: tabs, handlers, menus and the start switches.</summary>
Public Class MainScreenTests

    ''' <summary>Runs on an STA thread with a new main window; a timer closes this thread's modal windows (trial message, MsgBox).</summary>
    Private Shared Sub WithForm(action As Action(Of frmMainScreen))
        InSta(Sub()
              ' A UI thread's context, as Application.Run installs it.
              SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
              AutoStartParameters = New AutoStartParametersStruct
              Using f As New frmMainScreen, closer As New System.Windows.Forms.Timer With {.Interval = 300}
                  AddHandler closer.Tick, Sub()
                                              For Each o As Form In Application.OpenForms.Cast(Of Form).ToArray
                                                  If o IsNot f AndAlso Not o.InvokeRequired AndAlso o.Modal Then o.Close()
                                              Next
                                          End Sub
                  closer.Start()
                  action(f)
              End Using
              End Sub)
    End Sub

    Private Shared Function Invoke(f As frmMainScreen, name As String, ParamArray args() As Object) As Object
        Return GetType(frmMainScreen).GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public).Invoke(f, args)
    End Function

    Private Shared Function Table(f As frmMainScreen) As DataTable
        Return CType(f.DataGridView1.DataSource, DataTable)
    End Function

    Private Shared Function LiveSettings(type As SQLLibConnectionSettings.Server_Type_Enum) As SQLLibConnectionSettings
        Return New SQLLibConnectionSettings With {.Server_Type = type, .Server_Address = "127.0.0.1", .Database = "cliptable_test", .Username = "cliptable", .Password = "cliptable",
            .Authentication_Type = SQLLibConnectionSettings.Authentication_Type_Enum.SQ_Server_Authentication}
    End Function

    Private Shared Function Viewer() As String
        Dim v = Application.OpenForms.OfType(Of frmSQLViewer).Last(Function(o) Not o.InvokeRequired)
        Dim text As String = v.DlsqlEditor1.Text
        v.Close()
        Return text
    End Function

    Private Const Csv As String = "id,name" & vbCrLf & "1,apple" & vbCrLf & "2,pear" & vbCrLf & "3,plum" & vbCrLf

    <Fact>
    Public Sub J1_StartRunsStartupParametersPastTheBrowserAndStartsTheTrialCheck()
        WithForm(Sub(f)
                     AutoStartParameters.OutputTableName = "fromload"
                     ' Mono posts a worker's completion to the first UI thread of the process (another test's), so it is
                     ' unhooked here and only the check's work is awaited.
                     Dim done = GetType(frmMainScreen).GetMethod("bgBetaChecker_RunWorkerCompleted", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                     RemoveHandler f.bgBetaChecker.RunWorkerCompleted, CType([Delegate].CreateDelegate(GetType(ComponentModel.RunWorkerCompletedEventHandler), f, done), ComponentModel.RunWorkerCompletedEventHandler)
                     f.Show()
                     Dim sw = Diagnostics.Stopwatch.StartNew()
                     While Not f.IsTrialExpired AndAlso sw.ElapsedMilliseconds < 10000
                         Application.DoEvents() : Thread.Sleep(20)
                     End While
                     Assert.Equal("fromload", f.cboOutputTable.Text)
                     Assert.Equal(4, f.TabControl1.TabCount)
                     Assert.Equal(CInt(Screen.PrimaryScreen.Bounds.Width * 0.65), f.Width)
                     Assert.Equal(5, f.ImportTips.Count)
                     Assert.True(f.IsTrialExpired)
                 End Sub)
    End Sub

    <Fact>
    Public Sub J2_ClipboardMenuFillsGridWithGreenStatus()
        WithForm(Sub(f)
                     Clipboard.SetText("Name" & vbTab & "Qty" & vbCrLf & "Apple" & vbTab & "3" & vbCrLf)
                     f.ImportFromClipboardToolStripMenuItem.PerformClick()
                     Assert.Equal("Apple", Table(f).Rows(0)("Name"))
                     Assert.Equal("Clipboard data imported successfully", f.txtStatus.Text)
                     Assert.Equal(Color.DarkGreen, f.txtStatus.ForeColor)
                 End Sub)
    End Sub

    <Fact>
    Public Sub J3_HexBoxSetsTheColumnDelimiterOfTheNextImport()
        WithForm(Sub(f)
                     f.chkManualColumnDelimiter.Checked = True
                     f.txtManualColumnDelimiterHex.Text = "7C"
                     Invoke(f, "txtManualColumnDelimiterHex_KeyUp", f.txtManualColumnDelimiterHex, New KeyEventArgs(Keys.C))
                     Assert.Equal("|", f.txtManualColumnDelimiter.Text)
                     Invoke(f, "_importFromString", "a|b,c" & vbCrLf & "1|2,3" & vbCrLf)
                     Assert.Equal("2,3", Table(f).Rows(0)(1))
                 End Sub)
    End Sub

    <Fact>
    Public Sub J4_J13_ImportFromFileSwitchFillsGridAndKeepsFileForBcp()
        Dim file As String = Path.GetTempFileName()
        IO.File.WriteAllText(file, Csv)
        WithForm(Sub(f)
                     AutoStartParameters.ImportFromFile = file
                     f.ProcessStartupParameters()
                     Assert.Equal(3, Table(f).Rows.Count)
                     Assert.Equal(1, f.TabControl1.SelectedIndex)
                     Assert.Null(AutoStartParameters.ImportFromFile)
                     f.DlsqlAuthDialog1.ConnectionSettings = LiveSettings(SQLLibConnectionSettings.Server_Type_Enum.Server_Type_SQLServer)
                     f.cboOutputTable.Text = "fruit"
                     f.GenerateBCPINCommandToolStripMenuItem.PerformClick()
                     Assert.Contains("bcp cliptable_test.dbo.fruit IN " & file & " -c -t , ", Viewer())
                 End Sub)
        IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub J5_DroppedTextFillsGrid()
        WithForm(Sub(f)
                     Dim e As New DragEventArgs(New DataObject(DataFormats.Text, Csv), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)
                     Invoke(f, "DataGridView1_DragDrop", f.DataGridView1, e)
                     Assert.Equal("plum", Table(f).Rows(2)("name"))
                 End Sub)
    End Sub

    <Fact>
    Public Sub J6_RemoveColumnAndRowKeepTheOtherCellsInPlace()
        WithForm(Sub(f)
                     f.Show()
                     Invoke(f, "_importFromString", "a,b,c" & vbCrLf & "1,x,p" & vbCrLf & "2,y,q" & vbCrLf & "3,z,r" & vbCrLf)
                     f.DataGridView1.CurrentCell = f.DataGridView1.Item(1, 1)
                     f.ToolStripMenuItem1.PerformClick()
                     Assert.Equal("a,c", String.Join(",", Table(f).Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName)))
                     Assert.Equal(2, f.DataGridView1.Columns.Count)
                     f.DataGridView1.ClearSelection()
                     f.DataGridView1.Rows(1).Selected = True
                     f.RemoveSelectedRowToolStripMenuItem.PerformClick()
                     Assert.Equal("1p|3r", String.Join("|", Table(f).Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString & r(1).ToString)))
                     f.Hide()
                 End Sub)
    End Sub

    <Fact>
    Public Sub J7_J8_TestConnectionColoursStatusAndListsTables()
        Dim sql As New SqlLib With {.Settings = LiveSettings(SQLLibConnectionSettings.Server_Type_Enum.Server_Type_MySQL)}
        sql.ExecuteCommand("CREATE TABLE IF NOT EXISTS mainscreen_j8 (id INT)")
        WithForm(Sub(f)
                     f.DlsqlAuthDialog1.ConnectionSettings = LiveSettings(SQLLibConnectionSettings.Server_Type_Enum.Server_Type_MySQL)
                     f.DlsqlAuthDialog1.ConnectionValidate()
                     Assert.StartsWith("Connected to 127.0.0.1", f.lblLastConnectionStatus.Text)
                     Assert.Equal(Color.Green, f.lblLastConnectionStatus.ForeColor)
                     Invoke(f, "fillTablelist")
                     Assert.Contains("mainscreen_j8", f.cboOutputTable.Items.Cast(Of Object).Select(Function(o) o.ToString))
                 End Sub)
        sql.ExecuteCommand("DROP TABLE mainscreen_j8")
    End Sub

    <Theory>
    <InlineData(SQLLibConnectionSettings.Server_Type_Enum.Server_Type_MySQL, "CREATE TABLE `t1` (")>
    <InlineData(SQLLibConnectionSettings.Server_Type_Enum.Server_Type_PostgreSQL, "CREATE TABLE ""t1"" (")>
    Public Sub J9_ExecuteTabShowsScriptInServerDialectAndSummary(type As SQLLibConnectionSettings.Server_Type_Enum, head As String)
        WithForm(Sub(f)
                     Invoke(f, "_importFromString", Csv)
                     f.DlsqlAuthDialog1.ConnectionSettings = LiveSettings(type)
                     f.cboOutputTable.Text = "t1"
                     Invoke(f, "TabPage4_Enter", f.TabPage4, EventArgs.Empty)
                     Assert.StartsWith(head, f.DlsqlEditorCreateTableScript.Text)
                     Assert.Equal("127.0.0.1|cliptable_test|t1|Create a new", String.Join("|", f.lblSummaryServer.Text, f.lblSummaryDatabase.Text, f.lblSummaryTableName.Text, f.lblSummaryCreate.Text))
                     Assert.EndsWith("bytes", f.lblSummaryDataSize.Text)
                 End Sub)
    End Sub

    <Fact>
    Public Sub J10_ExecuteCreateTableSwitchIsRefusedWhileUnlicensed()
        WithForm(Sub(f)
                     Invoke(f, "_importFromString", Csv)
                     f.DlsqlAuthDialog1.ConnectionSettings = LiveSettings(SQLLibConnectionSettings.Server_Type_Enum.Server_Type_MySQL)
                     f.cboOutputTable.Text = "mainscreen_j10"
                     AutoStartParameters.ExecuteCreateTable = True
                     f.ProcessStartupParameters()
                     Assert.False(New SqlLib With {.Settings = LiveSettings(SQLLibConnectionSettings.Server_Type_Enum.Server_Type_MySQL)}.ObjectExists("mainscreen_j10"))
                     Assert.Contains("trial", regData.RegistrationComments)
                 End Sub)
    End Sub

    <Fact>
    Public Sub J11_InsertOnlyAndBulkInsertOpenTheViewer()
        WithForm(Sub(f)
                     Invoke(f, "_importFromString", Csv)
                     f.DlsqlAuthDialog1.ConnectionSettings = LiveSettings(SQLLibConnectionSettings.Server_Type_Enum.Server_Type_PostgreSQL)
                     f.cboOutputTable.Text = "fruit"
                     f.GenerateINSERTStatementsOnlyToolStripMenuItem.PerformClick()
                     Assert.StartsWith("INSERT INTO ""fruit"" (""id"", ""name"") VALUES", Viewer())
                     f.GenerateBULKINSERTStatementToolStripMenuItem.PerformClick()
                     Assert.Contains("BULK INSERT cliptable_test.dbo.fruit" & vbCrLf & "FROM '<Insert file here>'", Viewer())
                 End Sub)
    End Sub

    <Fact>
    Public Sub J13_TokenFirstThenSwitchesOverrideAndSwitchToSqlAuth()
        Dim token = Convert.ToBase64String(Text.Encoding.UTF8.GetBytes("Server_Type=Server_Type_PostgreSQL;Server_Address=10.0.0.9;Database=db1;Authentication_Type=Authentication_Type_Windows"))
        WithForm(Sub(f)
                     AutoStartParameters.TargetServerConnectionToken = token
                     AutoStartParameters.TargetServerAddress = "127.0.0.1"
                     AutoStartParameters.TargetServerUsername = "u1"
                     AutoStartParameters.OutputTableName = "t9"
                     AutoStartParameters.DisableTableOverwriteWarning = True
                     f.ProcessStartupParameters()
                     With f.DlsqlAuthDialog1.ConnectionSettings
                         Assert.Equal(SQLLibConnectionSettings.Server_Type_Enum.Server_Type_PostgreSQL, .Server_Type)
                         Assert.Equal("127.0.0.1|db1|u1", .Server_Address & "|" & .Database & "|" & .Username)
                         Assert.Equal(SQLLibConnectionSettings.Authentication_Type_Enum.SQ_Server_Authentication, .Authentication_Type)
                     End With
                     Assert.Equal(2, f.TabControl1.SelectedIndex)
                     Assert.Equal("t9", f.cboOutputTable.Text)
                     Assert.False(f.chkDropTable.Checked)
                 End Sub)
    End Sub

    <Fact>
    Public Sub J17_ProcessLogPanelShowsLoggerLines()
        WithForm(Sub(f)
                     f.Show()
                     f.TabControl1.SelectedIndex = 1
                     f.btnShowImportLog.PerformClick(New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                     Assert.True(f.PanelProcessLog.Visible)
                     Assert.Same(MyLogger, f.DLProcessLogConsole.loggerObject)
                 End Sub)
    End Sub

End Class
