' Runs the form's main export flow and its start-up handling. The constructor parses command-line
' directives into AutoStartParameters, and ProcessStartupParameters later copies them onto the
' form's controls and connection settings and may import data and start the export. GoGoGo sends
' the grid's DataTable to the configured SQL server, or only builds an insert script, with
' progress reported back through the CF and sqllib event handlers. updateSummaryDetails stores the
' estimated data size in lblSummaryDataSize.Tag, and GoGoGo reads it back for its size warning. A
' background worker fills in the trial and new-version flags, and TouchAnalytics makes a short web
' request.
Imports System.ComponentModel
Imports ClipTable.GalteZa
Imports GalteZa.DLCoreEngine
Imports GalteZa.DLExcel

Partial Public Class frmMainScreen
    Inherits Form

    Dim ClipTableCore As New ClipTableCore
    ''' <summary>
    ''' Declared WithEvents so that CF_ProgressChanged receives its progress events.
    ''' </summary>
    Dim WithEvents CF As New GalteZa.Common.DLCommonFunctions
    ''' <summary>
    ''' Declared WithEvents so that sqllib_BulkCopyProgressChanged follows whichever instance the
    ''' field holds. GoGoGo and ProcessStartupParameters replace the instance, and assigning a
    ''' WithEvents field moves the handler from the old object to the new one.
    ''' </summary>
    Dim WithEvents sqllib As New GalteZa.SqlLib
    ''' <summary>
    ''' Set by bgBetaChecker_DoWork on the worker thread, so readers must wait for that work to
    ''' finish before relying on these three values.
    ''' </summary>
    Public Property IsTrialExpired As Boolean = False
    Public Property TrialExpiresInDays As Integer = -1
    Public Property IsNewVersionAvailable As Boolean = False


    Dim CheckString As String = My.Settings.BetaString.ToString
    ''' <summary>
    ''' Path of the file imported from the command line, which other code uses when writing BULK
    ''' INSERT and bcp scripts.
    ''' </summary>
    Dim LastFileName As String = ""

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Try
            ' The log is opened first so that any error raised by the later steps can be reported
            ' through MyLogger.
            InitLog()
            InitKey()
            If DlsqlAuthDialog1 IsNot Nothing Then
                DlsqlAuthDialog1.LoggerObject = MyLogger
            End If

            ' This only records directives in AutoStartParameters. Nothing is applied to the
            ' controls until ProcessStartupParameters runs.
            AnalyzeStartupParameters()
        Catch ex As Exception
            ReportError(ex, "Captain, I think we're crashing!", DLLogger.LogSeverity_Enum.CriticalError, True, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Points to the intro page by default. The /? directive switches it to the command-line help
    ''' text.
    ''' </summary>
    Dim helpLocation As String = Application.StartupPath & "\html\ClipTableIntro.htm"
    Public Property ImportTips As New List(Of String)
    Property ImportTipsCurrent As Integer = 0

    ''' <summary>
    ''' Exports the grid's DataTable to the table named in cboOutputTable. When InsertStatementOnly
    ''' is True, it only opens the generated insert script in a viewer and skips the connection
    ''' check and the drop prompt. Every early exit restores the cursor and spinner and sets
    ''' btnGoGoGo.Enabled from regData.IsValid, because the button is disabled while work is
    ''' running.
    ''' </summary>
    Private Sub GoGoGo(Optional InsertStatementOnly As Boolean = False)
        Dim popup As New DLPopup
        Dim rowsInserted As Long = 0

        ' A grid with no DataSource skips straight to the "Missing data" popup, or quits the
        ' process in unattended mode.
        If DataGridView1.DataSource IsNot Nothing Then
            Try
                With GoLoadingCircle
                    .InnerCircleRadius = 16
                    .OuterCircleRadius = 20
                    .SpokeThickness = 10
                End With
                GoLoadingCircle.Visible = True
                GoLoadingCircle.Active = True
                Me.Cursor = Cursors.WaitCursor
                btnGoGoGo.Enabled = False
            Catch ex As Exception
                ReportError(ex, "", DLLogger.LogSeverity_Enum.CriticalError, False, Nothing)
            End Try

            txtStatus.Text = ""
            Try
                ' A new SqlLib is built for each run so it carries the current logger and
                ' connection settings. Because the field is WithEvents, bulk-copy progress events
                ' come from this new instance.
                sqllib = New GalteZa.SqlLib(MyLogger)
                With sqllib
                    .Settings = DlsqlAuthDialog1.ConnectionSettings
                    ' The timeout is forced to 20 on the settings object taken from the auth
                    ' dialog. That object is shared with the dialog, so the change is visible
                    ' there as well.
                    .Settings.ConnectionTimeout = 20
                    Dim connectionStatus As GalteZa.SqlLib.Connection_Status_Enum = .ValidateConnectionStatus()

                    ' The popup is first set up as an orange question for the drop-table prompt
                    ' below. The error and success branches overwrite its style, title and
                    ' message.
                    popup.PopupMessageStyle = DLPopup.MessageStyle_Enum.Question
                    popup.PopupColorStyle = DLPopup.ColorStyle_Enum.Blue
                    popup.PopupTitle = "Overwrite Warning"
                    popup.PopupColorStyle = DLPopup.ColorStyle_Enum.Orange
                    popup.PopupMethod = DLPopup.PopupMethod_Enum.Normal

                    If Not InsertStatementOnly Then
                        ' The connection is only required for a real export. Insert-script mode
                        ' continues even when the server cannot be reached.
                        If connectionStatus <> GalteZa.SqlLib.Connection_Status_Enum.Connected Then
                            popup.PopupMessageStyle = DLPopup.MessageStyle_Enum.Critical
                            popup.PopupColorStyle = DLPopup.ColorStyle_Enum.Red
                            popup.PopupTitle = "Error"
                            popup.PopupMessage = "Operation has failed." & vbCrLf & .LastConnectionStatusString
                            txtStatus.Text = "Operation has failed: " & connectionStatus.ToString
                            GoLoadingCircle.Visible = False
                            GoLoadingCircle.Active = False
                            Me.Cursor = Cursors.Default
                            popup.ShowDialog()
                            btnGoGoGo.Enabled = regData.IsValid
                            Exit Sub
                        End If
                    ElseIf lblSummaryDataSize.Tag > 102400 AndAlso _msgBoxQuestion("The estimated insert statement size is rather big" & vbCrLf & "Would you like to proceed?", "Data size warning") = DialogResult.No Then
                        GoLoadingCircle.Visible = False
                        GoLoadingCircle.Active = False
                        Me.Cursor = Cursors.Default
                        btnGoGoGo.Enabled = regData.IsValid
                        Exit Sub
                    End If

                    ' Late-bound assignment on the DataSource object, which relies on it exposing
                    ' a tablename member. The name is set before export so the created table
                    ' matches the combo box text.
                    DataGridView1.DataSource.tablename = cboOutputTable.Text

                    ' The plain And evaluates both sides, so ObjectExists queries the server even
                    ' when chkDropTable is unchecked. The prompt only appears when the table
                    ' exists and dropping is selected.
                    If Not InsertStatementOnly AndAlso (.ObjectExists(cboOutputTable.Text) And chkDropTable.Checked) Then
                        GoLoadingCircle.Visible = False
                        GoLoadingCircle.Active = False
                        Me.Cursor = Cursors.Default
                        popup.PopupMessage = "Table [" & cboOutputTable.Text & "] already exists and will be dropped." & vbCrLf & "Continue?"
                        ' Any answer other than Yes cancels the run before anything is written.
                        If popup.ShowDialog() <> DialogResult.Yes Then
                            btnGoGoGo.Enabled = regData.IsValid
                            Exit Sub
                        End If
                        GoLoadingCircle.Visible = True
                        GoLoadingCircle.Active = True
                    End If

                    txtStatus.ForeColor = Color.Black
                    txtStatus.Text = "Exporting data to SQL Server table"
                    Try
                        Me.Cursor = Cursors.WaitCursor
                        GoLoadingCircle.Visible = True
                        GoLoadingCircle.Active = True
                        GoLoadingCircle.Show()
                        ToolStripProgressBar1.Visible = True
                        ' Pumps the message loop so the spinner, progress bar and status text are
                        ' drawn before the blocking export call starts.
                        My.Application.DoEvents()
                        btnCancelCreateTable.Visible = True
                        ' Returns the number of rows inserted, which the success popup reports.
                        ' The truncate, drop and identity check boxes are passed straight through,
                        ' and the insert-only flag makes the call produce LastInsertStatement
                        ' instead of writing to the server.
                        rowsInserted = .ExportMemoryDataTableToServer(CType(DataGridView1.DataSource, DataTable), chkTruncateTable.Checked, True, chkDropTable.Checked, 500, chkCreateIdentity.Checked, InsertStatementOnly, True)
                        btnCancelCreateTable.Visible = False
                        ToolStripProgressBar1.Value = 100
                        ' Progress events can write a cancellation message into txtStatus during
                        ' the export. This keeps that message instead of overwriting it with
                        ' "Done".
                        If Not txtStatus.Text.Contains("cancelled") Then
                            txtStatus.Text = "Done"
                        End If
                        GoLoadingCircle.Visible = False
                        GoLoadingCircle.Active = False
                        Me.Cursor = Cursors.Default

                        If Not InsertStatementOnly Then
                            If Not AutoStartParameters.QuitAfterExecution Then
                                popup.PopupTitle = "ClipTable"
                                popup.PopupMessageStyle = DLPopup.MessageStyle_Enum.Information
                                popup.PopupColorStyle = DLPopup.ColorStyle_Enum.Green
                                popup.PopupMessage = "Done, Table created successfully" & vbCrLf & rowsInserted.ToString & " Row/s inserted"
                                popup.ShowDialog(Me)
                            Else
                                ' In unattended mode the End statement terminates the process at
                                ' once, so no popup is shown and no later code in this method
                                ' runs.
                                WriteDebug("Quitting - QuitAfterExecution", "", DLLogger.LogSeverity_Enum.Notice)
                                End
                            End If
                        Else
                            Dim sqlViewer As New frmSQLViewer
                            ' Reads LastInsertStatement from the shared sqllib field, which holds
                            ' the instance that produced the script just above.
                            sqlViewer.DlsqlEditor1.Text = sqllib.LastInsertStatement
                            sqlViewer.Show()
                        End If
                    Catch ex As Exception
                        ReportError(ex, "Failed to create table: " & vbCrLf & vbCrLf & ex.Message, DLLogger.LogSeverity_Enum.CriticalError, True, Nothing)
                        txtStatus.Text = "Operation has failed, " & ex.Message
                        GoLoadingCircle.Visible = False
                        GoLoadingCircle.Active = False
                        btnCancelCreateTable.Visible = False
                    Finally
                        Me.Cursor = Cursors.Default
                        GoLoadingCircle.Visible = False
                        GoLoadingCircle.Active = False
                        btnCancelCreateTable.Visible = False
                    End Try
                End With
            Catch ex As Exception
                ReportError(ex, "Oops", DLLogger.LogSeverity_Enum.All, False, Nothing)
                GoLoadingCircle.Visible = False
                GoLoadingCircle.Active = False
                Me.Cursor = Cursors.Default
            End Try
            ' Hidden here rather than in the Finally block, so the bar stays visible at 100 until
            ' the whole export block has finished.
            ToolStripProgressBar1.Visible = False
        Else
            popup.PopupMessageStyle = DLPopup.MessageStyle_Enum.Information
            popup.PopupColorStyle = DLPopup.ColorStyle_Enum.Orange
            popup.PopupTitle = "Missing data"
            popup.PopupMessage = "Clipboard table is empty. " & vbCrLf & "Fill in some data, configure server connection and try again"
            Me.Cursor = Cursors.Default
            If Not AutoStartParameters.QuitAfterExecution Then
                popup.ShowDialog()
            Else
                WriteDebug("Quitting - QuitAfterExecution", "", DLLogger.LogSeverity_Enum.Notice)
                End
            End If
        End If
        ' Re-enabled only while the registration is valid, the same rule ExecuteCreateTable
        ' applies before starting.
        btnGoGoGo.Enabled = regData.IsValid
    End Sub

    ''' <summary>
    ''' Shared entry point for the button and for the /ExecuteCreateTable start-up directive. It
    ''' refuses to run and shows the registration comment when regData is not valid.
    ''' </summary>
    Private Sub ExecuteCreateTable()
        If regData.IsValid Then
            GoGoGo(False)
        Else
            MsgBox("Cannot run: " & regData.RegistrationComments, MsgBoxStyle.OkOnly, "Oops!")
        End If
    End Sub

    Private Sub btnGoGoGo_ButtonClick(sender As Object, e As MouseEventArgs) Handles btnGoGoGo.ButtonClick
        ExecuteCreateTable()
    End Sub

    ''' <summary>
    ''' Fills the summary tab from the grid, the connection settings and the check boxes, and stores
    ''' the raw byte estimate in lblSummaryDataSize.Tag for GoGoGo's size warning.
    ''' </summary>
    Private Sub updateSummaryDetails()
        Dim summaryText As String = ""
        Try
            ' Subtracts one to leave out the grid's blank new-row line, so an empty grid with that
            ' line shows 0.
            lblSummaryRows.Text = CStr(DataGridView1.Rows.Count - 1)

            summaryText = DlsqlAuthDialog1.ConnectionSettings.Server_Address
            ' A server address of "." is shown as "(local)", and an empty address as "N/A".
            If summaryText = "." Then
                summaryText = "(local)"
            End If
            If summaryText = "" Then
                summaryText = "N/A"
            End If
            lblSummaryServer.Text = summaryText

            summaryText = DlsqlAuthDialog1.ConnectionSettings.Database
            If summaryText = "" Then
                summaryText = "N/A"
            End If
            lblSummaryDatabase.Text = summaryText

            lblSummaryTableName.Text = cboOutputTable.Text

            summaryText = "Create a new"
            ' Later checks win. When both Truncate and Append are ticked, the label shows "Append
            ' to existing".
            If chkTruncateTable.Checked Then
                summaryText = "Truncate, Insert to a"
            End If
            If chkAppendTable.Checked Then
                summaryText = "Append to existing"
            End If
            lblSummaryCreate.Text = summaryText

            If DataGridView1.DataSource IsNot Nothing Then
                ' The estimate comes from a throwaway SqlLib instance, so it does not replace the
                ' sqllib field or its event hook.
                Dim dataSize As Double = New GalteZa.SqlLib().GetDatatableSizeInBytes(CType(DataGridView1.DataSource, DataTable), False, 10)
                lblSummaryDataSize.Tag = dataSize
                ' Units switch at 1024 and 1048576 bytes. For example, 2560 bytes shows as 2.5kb
                ' and 3145728 bytes as 3mb.
                If dataSize < 1024 Then
                    lblSummaryDataSize.Text = dataSize & " bytes"
                ElseIf dataSize >= 1024 And dataSize < 1048576 Then
                    lblSummaryDataSize.Text = Math.Round(dataSize / 1024, 2) & "kb"
                Else
                    lblSummaryDataSize.Text = Math.Round(dataSize / 1024 / 1024, 2) & "mb"
                End If
            End If
        Catch ex As Exception
            ReportError(ex, "updateSummaryDetails", DLLogger.LogSeverity_Enum.CriticalError, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' The create-table script is rebuilt each time this tab is entered, so it reflects the current
    ''' grid, table name, identity option and server type. An empty result leaves the previous
    ''' script in the editor.
    ''' </summary>
    Private Sub TabPage4_Enter(sender As Object, e As EventArgs) Handles TabPage4.Enter
        Try
            Dim createTableScript As String = DataGridToCreateTableStatement(DataGridView1, cboOutputTable.Text, chkCreateIdentity.Checked, DlsqlAuthDialog1.ConnectionSettings.Server_Type)
            If createTableScript <> "" Then
                DlsqlEditorCreateTableScript.Text = createTableScript
            End If
            updateSummaryDetails()
        Catch ex As Exception
            ReportError(ex, "", DLLogger.LogSeverity_Enum.CriticalError, False, Nothing)
        End Try
    End Sub

    Private Sub DataGridView1_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
    End Sub

    Private Sub DataGridView1_ColumnAdded(sender As Object, e As DataGridViewColumnEventArgs) Handles DataGridView1.ColumnAdded
        ' Every added column is made unsortable, so clicking a header never reorders the rows
        ' shown.
        If e.Column.SortMode <> DataGridViewColumnSortMode.NotSortable Then
            e.Column.SortMode = DataGridViewColumnSortMode.NotSortable
        End If
    End Sub

    ''' <summary>
    ''' Draws a 1-based row number into each row header, at an offset of 2 and 4 pixels from the
    ''' row's top-left corner, in a font one point smaller than the grid's. The font and brush are
    ''' disposed after every row paint.
    ''' </summary>
    Private Sub dataGridView1_RowPostPaint(sender As Object, e As DataGridViewRowPostPaintEventArgs) Handles DataGridView1.RowPostPaint
        Try
            Dim rowFontFamily As FontFamily = DataGridView1.Font.FontFamily
            Using rowFont As New Font(rowFontFamily, DataGridView1.Font.Size - 1, FontStyle.Regular)
                Using textBrush As New SolidBrush(DataGridView1.RowHeadersDefaultCellStyle.ForeColor)
                    Dim rowNumber As Integer = e.RowIndex + 1
                    e.Graphics.DrawString(rowNumber.ToString(Globalization.CultureInfo.CurrentUICulture), rowFont, textBrush, e.RowBounds.Location.X + 2, e.RowBounds.Location.Y + 4)
                End Using
            End Using
        Catch ex As Exception
            ReportError(ex, "", DLLogger.LogSeverity_Enum.CriticalError, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Each directive is looked up in the current parameters array and recorded in
    ''' AutoStartParameters. Flag directives become True when present, and value directives take the
    ''' text after the ":" separator.
    ''' </summary>
    Public Sub AnalyzeStartupParameters()
        Try
            Dim parameters As String() = Environment.GetCommandLineArgs()

            'directive: /?
            Dim cmdHelp As String = CF.ParseCommandLineArgs(parameters, "/?")
            ' The /? directive only changes which help file helpLocation points to. It does not
            ' stop the other directives from being read.
            If cmdHelp IsNot Nothing Then
                helpLocation = Application.StartupPath & "\Text\CommandLineArgs.txt"
            End If

            'directive: /configfile
            Dim cmdConfigFile As String = CF.ParseCommandLineArgs(parameters, "/ConfigFile")
            If cmdConfigFile IsNot Nothing Then
                Try
                    ' The argument list is expanded from an XML config file. Because parameters is
                    ' replaced with the merged list, every directive checked after this point can
                    ' come either from the command line or from that file.
                    Dim argparser As New DLCoreEngineCs.Common.DLArgumentHandler(parameters)
                    argparser.ArgumentEq = ":"
                    argparser.ArgumentSwitch = "/"
                    WriteDebug("Loading config file:" & argparser.GetXmlConfigFileFromArgs, "", DLLogger.LogSeverity_Enum.Information)
                    argparser.AddArgsFromXmlFile(argparser.GetXmlConfigFileFromArgs)
                    parameters = argparser.Args
                Catch ex As Exception
                    ReportError(ex, "", DLLogger.LogSeverity_Enum.CriticalError, False, Nothing)
                End Try
            End If

            'directive: /debugconsole
            Dim cmdDebugConsole As String = CF.ParseCommandLineArgs(parameters, "/debugconsole")
            If cmdDebugConsole IsNot Nothing Then
                frmDebugConsole.Show()
                frmDebugConsole.DlDebugConsole1.loggerObject = MyLogger
                ' Focus goes back to the main form after the debug console window opens.
                Me.Focus()
            End If

            'directive: /importfromfile
            Dim cmdImportFromFile As String = CF.ParseCommandLineArgs(parameters, "/importfromfile")
            If cmdImportFromFile IsNot Nothing Then
                AutoStartParameters.ImportFromFile = CF.ParseCommandLineValues(parameters, "/importfromfile", ":", False)
            End If

            'directive: /importclipboard
            Dim cmdImportClipboard As String = CF.ParseCommandLineArgs(parameters, "/importclipboard")
            If cmdImportClipboard IsNot Nothing Then
                AutoStartParameters.ImportClipboard = True
            End If

            'directive: /ExecuteCreateTable
            Dim cmdExecuteCreateTable As String = CF.ParseCommandLineArgs(parameters, "/ExecuteCreateTable")
            If cmdExecuteCreateTable IsNot Nothing Then
                AutoStartParameters.ExecuteCreateTable = True
            End If

            'directive: /QuitAfterExecution
            Dim cmdQuitAfterExecution As String = CF.ParseCommandLineArgs(parameters, "/QuitAfterExecution")
            If cmdQuitAfterExecution IsNot Nothing Then
                AutoStartParameters.QuitAfterExecution = True
            End If

            'directive: /DisableTableOverwriteWarning
            Dim cmdDisableTableOverwriteWarning As String = CF.ParseCommandLineArgs(parameters, "/DisableTableOverwriteWarning")
            If cmdDisableTableOverwriteWarning IsNot Nothing Then
                AutoStartParameters.DisableTableOverwriteWarning = True
            End If

            'directive: /LimitInputSizeKb
            Dim cmdLimitInputSizeKb As String = CF.ParseCommandLineArgs(parameters, "/LimitInputSizeKb")
            If cmdLimitInputSizeKb IsNot Nothing Then
                Dim tmpLimit As Long = 0
                Try
                    ' If the value cannot be parsed, a warning is logged and the limit stays 0.
                    tmpLimit = CF.ParseCommandLineValues(parameters, "/LimitInputSizeKb", ":", False)
                Catch ex As Exception
                    ReportError(ex, "", DLLogger.LogSeverity_Enum.Warning, False, Nothing)
                End Try
                AutoStartParameters.LimitInputSizeKb = tmpLimit
            End If

            'directive: /EliminateQuotedIdentifiers
            Dim cmdEliminateQuotedIdentifiers As String = CF.ParseCommandLineValues(parameters, "/EliminateQuotedIdentifiers", ":", False)
            If cmdEliminateQuotedIdentifiers IsNot Nothing Then
                AutoStartParameters.EliminateQuotedIdentifiers = CF.ParseCommandLineValues(parameters, "/EliminateQuotedIdentifiers", ":", False)
            End If

            'directive: /RemovePartialLine
            Dim cmdRemovePartialLine As String = CF.ParseCommandLineValues(parameters, "/RemovePartialLine", ":", False)
            If cmdRemovePartialLine IsNot Nothing Then
                AutoStartParameters.RemovePartialLine = CF.ParseCommandLineValues(parameters, "/RemovePartialLine", ":", False)
            End If

            'directive: /EnforceTextQualifier
            Dim cmdEnforceTextQualifier As String = CF.ParseCommandLineValues(parameters, "/EnforceTextQualifier", ":", False)
            If cmdEnforceTextQualifier IsNot Nothing Then
                AutoStartParameters.EnforceTextQualifier = CF.ParseCommandLineValues(parameters, "/EnforceTextQualifier", ":", False)
            End If

            'directive: /OptimizeColumnDataTypes
            Dim cmdOptimizeColumnDataTypes As String = CF.ParseCommandLineValues(parameters, "/OptimizeColumnDataTypes", ":", False)
            If cmdOptimizeColumnDataTypes IsNot Nothing Then
                AutoStartParameters.OptimizeColumnDataTypes = CF.ParseCommandLineValues(parameters, "/OptimizeColumnDataTypes", ":", False)
            End If

            'directive: /ConsoleMode
            Dim cmdConsoleMode As String = CF.ParseCommandLineValues(parameters, "/ConsoleMode", ":", False)
            If cmdConsoleMode IsNot Nothing Then
                AutoStartParameters.ConsoleMode = CF.ParseCommandLineValues(parameters, "/ConsoleMode", ":", False)
            End If

            'directive: /TargetServerAddress
            Dim cmdTargetServerAddress As String = CF.ParseCommandLineValues(parameters, "/TargetServerAddress", ":", False)
            'directive: /TargetServerDatabase
            Dim cmdTargetServerDatabase As String = CF.ParseCommandLineValues(parameters, "/TargetServerDatabase", ":", False)
            'directive: /TargetServerUsername
            Dim cmdTargetServerUsername As String = CF.ParseCommandLineValues(parameters, "/TargetServerUsername", ":", False)
            'directive: /TargetServerPassword
            Dim cmdTargetServerPassword As String = CF.ParseCommandLineValues(parameters, "/TargetServerPassword", ":", False)
            'directive: /TargetServerConnectionToken
            Dim cmdTargetServerConnectionToken As String = CF.ParseCommandLineValues(parameters, "/TargetServerConnectionToken", ":", True)
            ' These are assigned even when the directive is absent, so each field takes whatever
            ' ParseCommandLineValues returns in that case. ProcessStartupParameters treats Nothing
            ' as "not given".
            AutoStartParameters.TargetServerAddress = cmdTargetServerAddress
            AutoStartParameters.TargetServerDatabase = cmdTargetServerDatabase
            AutoStartParameters.TargetServerUsername = cmdTargetServerUsername
            AutoStartParameters.TargetServerPassword = cmdTargetServerPassword
            AutoStartParameters.TargetServerConnectionToken = cmdTargetServerConnectionToken


            Dim cmdOutputTableName As String = CF.ParseCommandLineValues(parameters, "/OutputTableName", ":", False)
            AutoStartParameters.OutputTableName = cmdOutputTableName

        Catch ex As Exception
            ReportError(ex, "", DLLogger.LogSeverity_Enum.CriticalError, False, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Applies the recorded directives to the form in a fixed order: input options, table name,
    ''' connection settings, imports, the drop box, and finally the export. The whole block is
    ''' skipped when AutoStartParameters.Done is True.
    ''' </summary>
    Public Sub ProcessStartupParameters()
        Try
            With AutoStartParameters
                If .Done = False Then
                    ' These checks compare with Nothing, which for a value type means its default.
                    ' A limit of 0, or a False option, therefore leaves the control unchanged
                    ' instead of being applied.
                    If .LimitInputSizeKb <> Nothing Then
                        txtLimitInputSize.Text = .LimitInputSizeKb
                    End If
                    If .EliminateQuotedIdentifiers <> Nothing Then
                        chkEliminateQuotedIdentifiers.Checked = .EliminateQuotedIdentifiers
                    End If
                    If .EnforceTextQualifier <> Nothing Then
                        chkTextQualifier.Checked = .EnforceTextQualifier
                    End If
                    If .RemovePartialLine <> Nothing Then
                        chkRemovePartialLine.Checked = .RemovePartialLine
                    End If
                    If .OptimizeColumnDataTypes <> Nothing Then
                        chkOptimizeColumnDataTypes.Checked = .OptimizeColumnDataTypes
                    End If

                    If .OutputTableName IsNot Nothing Then
                        cboOutputTable.Text = .OutputTableName
                    End If


                    'check to see if we have a target server to connect to
                    Dim requireNavigation As Boolean
                    requireNavigation = False
                    ' Navigation to the connection tab is triggered by an explicit address,
                    ' database, username or password. A connection token on its own does not
                    ' trigger it.
                    If (.TargetServerAddress IsNot Nothing) Or
                        (.TargetServerDatabase IsNot Nothing) Or
                        (.TargetServerPassword IsNot Nothing) Or
                        (.TargetServerUsername IsNot Nothing) _
                        Then requireNavigation = True

                    If .ConsoleMode Then MyLogger.LogType += DLLogger.LogDataType_Enum.LogToConsole

                    If .TargetServerConnectionToken IsNot Nothing Then
                        Try
                            If sqllib IsNot Nothing Then sqllib = New GalteZa.SqlLib

                            ' The token is decoded into a complete settings object first, so the
                            ' individual Target* directives below can override parts of it.
                            DlsqlAuthDialog1.ConnectionSettings = sqllib.DeSerializeSettingsFromBase64(.TargetServerConnectionToken)

                        Catch ex As Exception
                            ReportError(ex, "", DLLogger.LogSeverity_Enum.CriticalError, False, Nothing)
                        End Try
                    End If

                    If requireNavigation = True Then
                        TabControl1.SelectTab(2)
                    End If

                    If .TargetServerAddress IsNot Nothing Then
                        DlsqlAuthDialog1.ConnectionSettings.Server_Address = .TargetServerAddress
                    End If

                    If .TargetServerDatabase IsNot Nothing Then
                        DlsqlAuthDialog1.ConnectionSettings.Database = .TargetServerDatabase
                    End If

                    If .TargetServerUsername IsNot Nothing Then
                        ' Supplying a username or a password switches authentication to SQL Server
                        ' authentication.
                        DlsqlAuthDialog1.ConnectionSettings.Authentication_Type = SQLLibConnectionSettings.Authentication_Type_Enum.SQ_Server_Authentication
                        DlsqlAuthDialog1.ConnectionSettings.Username = .TargetServerUsername
                    End If

                    If .TargetServerPassword IsNot Nothing Then
                        DlsqlAuthDialog1.ConnectionSettings.Authentication_Type = SQLLibConnectionSettings.Authentication_Type_Enum.SQ_Server_Authentication
                        DlsqlAuthDialog1.ConnectionSettings.Password = .TargetServerPassword
                    End If

                    If requireNavigation = True Then
                        ' Pushes the changed settings into the dialog's controls. This only
                        ' happens when navigation was required, so a token-only start does not
                        ' refresh them here.
                        DlsqlAuthDialog1.ApplySettingsToUI()
                    End If

                    If .ImportFromFile IsNot Nothing Then
                        ' Kept for the BULK INSERT and bcp scripts, as a file chosen in the window is.
                        LastFileName = .ImportFromFile
                        _Import(.ImportFromFile, Nothing, Nothing)
                        ' The import directives are cleared after use, so a later call does not
                        ' import the same data again.
                        .ImportFromFile = Nothing
                        TabControl1.SelectTab(1)
                    End If

                    If .ImportClipboard = True Then
                        _Import(Nothing, Nothing, Nothing)
                        .ImportClipboard = False
                        TabControl1.SelectTab(1)
                    End If

                    If .DisableTableOverwriteWarning = True Then
                        ' Unchecking the drop box also means the export below passes False for
                        ' dropping, so an existing table is not dropped.
                        chkDropTable.Checked = False
                    End If

                    ' This runs last, so the export sees the imported data and every setting
                    ' applied above.
                    If .ExecuteCreateTable = True Then
                        ExecuteCreateTable()
                    End If

                End If

            End With

        Catch ex As Exception
            ReportError(ex, "", DLLogger.LogSeverity_Enum.CriticalError, False, Nothing)
        End Try
    End Sub


    Private Sub Button1_Click(sender As Object, e As EventArgs)
        GoLoadingCircle.Active = True
        GoLoadingCircle.Visible = True
    End Sub
    ''' <summary>
    ''' Mirrors CF progress in the status bar and text, pumping messages so the change is drawn. At
    ''' 100 it starts TimerDelayedProgressBarEffect rather than hiding the bar immediately.
    ''' </summary>
    Private Sub CF_ProgressChanged(progText As String, prComplete As Integer) Handles CF.ProgressChanged
        ToolStripProgressBar1.Visible = True
        ToolStripProgressBar1.Value = prComplete
        txtStatus.Text = progText
        My.Application.DoEvents()
        If prComplete = 100 Then
            TimerDelayedProgressBarEffect.Enabled = True
        End If
    End Sub
    Private Sub sqllib_BulkCopyProgressChanged(TableName As String, RowsCopied As Long, TotalRows As Long) Handles sqllib.BulkCopyProgressChanged
        ' The bar is only updated when the rounded percentage changes. For example, 250 of 1000
        ' rows gives 25, and later events that still round to 25 skip the update.
        If ToolStripProgressBar1.Value <> CInt((RowsCopied * 100) / TotalRows) Then
            My.Application.DoEvents()
            ToolStripProgressBar1.Value = (RowsCopied * 100) / TotalRows
        End If
        ' Messages are also pumped every 50 copied rows, which keeps the window responsive during
        ' long copies.
        If RowsCopied Mod 50 = 0 Then
            System.Windows.Forms.Application.DoEvents()
        End If
    End Sub

    ''' <summary>
    ''' Each tab change refreshes the wizard navigation keys and the tab-specific context, and stops
    ''' the Next button's flashing.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        EnableDisableWizardKeys(TabControl1)
        EnableRelevantTabContext(TabControl1)
        btnNext.FlashAlphaAnimation = False
    End Sub

    ''' <summary>
    ''' Runs on a BackgroundWorker thread and only sets the three public properties, leaving the
    ''' controls untouched.
    ''' </summary>
    Private Sub bgBetaChecker_DoWork(sender As Object, e As DoWorkEventArgs) Handles bgBetaChecker.DoWork
        Dim policyServices As New GalteZa.Common.DLPolicyServices
        Try
            policyServices.MyLogger = MyLogger
            policyServices.TBDateStringEnc = CheckString
            IsTrialExpired = Not regData.IsValid
            ' Counts the day boundaries from now until the expiry date. For example, an expiry ten
            ' days ahead gives 10, and a date already past gives a negative number.
            TrialExpiresInDays = CInt(DateDiff(DateInterval.Day, Now, regData.ExpirationDate))
            IsNewVersionAvailable = mdlMain.isNewVersionAvailable()
            policyServices = Nothing
        Catch ex As Exception
            ReportError(ex, "", DLLogger.LogSeverity_Enum.CriticalError, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Loads a usage page in a hidden WebBrowser and pumps the message loop until the page reports
    ''' Complete or 10 seconds pass. It then logs how long that took and disposes of the browser.
    ''' </summary>
    Public Sub TouchAnalytics()
        Try
            analyticsBrowser = New WebBrowser
            analyticsBrowser.ScriptErrorsSuppressed = True

            Dim url As String

            url = "http://www.analytics.example/app_usage.html?product=" & Replace(Me.ProductName, " ", "")
            analyticsBrowser.Navigate(url)
            analyticsBrowser.Refresh(WebBrowserRefreshOption.Completely)
            WriteDebug("Touching " & url, "", DLLogger.LogSeverity_Enum.Information)


            Dim sw As New Stopwatch
            sw.Start()
            ' The loop calls DoEvents instead of sleeping, so the browser can load the page and
            ' the window keeps repainting while this method waits.
            While Not analyticsBrowser.ReadyState = WebBrowserReadyState.Complete And
                    sw.ElapsedMilliseconds < 10000
                Application.DoEvents()
            End While
            sw.Stop()
            MyLogger.WriteToLog("TOA: Render complete after " & sw.ElapsedMilliseconds & "ms", DLLogger.LogSeverity_Enum.Information, "LoadOnlineResources")

            analyticsBrowser.Dispose()
            analyticsBrowser = Nothing
        Catch ex As Exception
            ReportError(ex, "", DLLogger.LogSeverity_Enum.CriticalError, False, Nothing)
        End Try
    End Sub

End Class
