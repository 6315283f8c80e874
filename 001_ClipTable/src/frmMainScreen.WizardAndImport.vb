' Drives the main window's wizard tabs and its import path. Ctrl-V, the Import button, a chosen
' file or a passed string all go through _ImportClick, which locks the Import button, calls
' _Import and then shows either a retry popup or a success tip, depending on the returned row
' count. _Import copies every advanced-option control into CF before each run, picks the data
' source, reports the run status and binds the resulting table to DataGridView1. Choosing a server
' in the repository window fills the connection dialog and moves the wizard to tab 2. On first
' load the same routine runs for the auto-connect server and then returns to tab 0.
Imports System.Security.Cryptography.X509Certificates
Imports ClipTable.ClipTableCore
Imports ClipTable.GalteZa
Imports ClipTable.GalteZa.Common.DLCommonFunctions
Imports ClipTable.GalteZa.Effects
Imports GalteZa.Interfaces
Imports GalteZa.Interfaces.DLGlobalInterfaces
Imports UCRepository
Imports UCRepository.GalteZaRepository.Repository.DLRepositoryCollection

Partial Public Class frmMainScreen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Created on demand by _ChooseServerFromRepository and disposed by f_RepositoryItemSelected
    ''' after each selection, so it is checked for Nothing and for IsDisposed before reuse.
    ''' </summary>
    Public WithEvents fRepository As UCRepository.frmRepositoryMain
    Private WithEvents BetaPop As DLPopup
    Private WithEvents fAbout As System.Windows.Forms.Form
    Private WithEvents analyticsBrowser As System.Windows.Forms.WebBrowser

    ''' <summary>
    ''' Has the shape of a certificate validation callback. It logs the certificate at Debug level
    ''' and accepts it only when SslPolicyErrors is None, so any name mismatch or chain error
    ''' rejects the connection.
    ''' </summary>
    Public Shared Function ValidateServerCertificate(ByVal sender As Object, ByVal certificate As X509Certificate, ByVal chain As X509Chain, ByVal sslPolicyErrors As Net.Security.SslPolicyErrors) As Boolean
        'https://msdn.microsoft.com/en-us/library/System.Windows.Forms.WebBrowser.Navigating(v=vs.110).aspx

        MyLogger.WriteToLog("Security alert popup blocked: " & certificate.ToString, DLLogger.LogSeverity_Enum.Debug, "")

        Return sslPolicyErrors = Net.Security.SslPolicyErrors.None
    End Function

    Private Sub frmMainScreen_Disposed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Disposed
        ' Drops the CF reference once the form is disposed; _Import reads CF without a Nothing
        ' check, so it relies on the form still being alive.
        CF = Nothing
    End Sub

    Private Sub frmMainScreen_KeyDown(sender As Object, e As KeyEventArgs) Handles TabControl1.KeyDown, Me.KeyDown
        ' The shortcut acts only while tab 0 or tab 1 is shown. It switches to the import tab
        ' (index 1) and runs a clipboard import, because _ImportClick with no arguments falls
        ' through to the clipboard source in _Import.
        If e.Control And e.KeyCode = Keys.V And (TabControl1.SelectedIndex <= 1) Then
            TabControl1.SelectedIndex = 1

            _ImportClick()

        End If
    End Sub


    ''' <summary>
    ''' Appends the five tip texts to ImportTips; the Load handler calls it once per load.
    ''' </summary>
    Private Sub PopulateTips()

        With ImportTips
            .Add("Copy anything to your clipboard, then click [Import] (or Ctrl-V)")
            .Add("You can also import directly from any textual file (csv, txt etc...) - Click on the context button next to the [Import]")
            .Add("New: Drag && Drop any text onto the grid and turn it immediately into a table.")
            .Add("Let the magic happen! Copy the desired data into your clipboard, then click the ""Import from Clipboard"" button")
            .Add("Need some fine tuning? Click the [Advanced] button to take some control.")
        End With

    End Sub


    Private Sub frmMainScreen_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        Try

            ' Sizes the window to 65% of the primary screen in each direction. For example, a
            ' 1920x1080 screen gives 1248x702, with the Double result converted to the Integer
            ' size on assignment.
            Me.Width = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width * (65 / 100)
            Me.Height = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height * (65 / 100)

            Me.StartPosition = FormStartPosition.CenterScreen

            ' A bad helpLocation, or a WebBrowser with no engine (Mono), is reported here, so the
            ' startup parameters, tips and auto-connect below still run.
            Try
                WebBrowser1.Url = New Uri(helpLocation)
            Catch ex As Exception
                ReportError(ex, "WebBrowser1", DLLogger.LogSeverity_Enum.Warning)
            End Try

            ' Sets the Prev/Next state for the tab selected at startup, so Prev starts disabled
            ' when tab 0 is selected.
            EnableDisableWizardKeys(TabControl1)

            DataGridView1.Font = New Font("Consolas", 9)

            ProcessStartupParameters()
            PopulateTips()

            ' Auto-connect runs only on the first load. IsFirstLoad is still True while
            ' f_RepositoryItemSelected runs here, so that routine jumps back to tab 0 after
            ' filling the connection settings; the flag is cleared only afterwards.
            If IsFirstLoad Then

                Dim AutoServer As IRepositoryServer = GetAutoConnectServerAddress()

                ' No auto-connect server, or one with no address, means no connection is
                ' attempted at startup.
                If AutoServer IsNot Nothing AndAlso AutoServer.serverAddress IsNot Nothing Then

                    f_RepositoryItemSelected(RepositoryType_Enum.Server, AutoServer, Nothing)

                End If

            End If

            ' Reached only when nothing above threw; after an exception IsFirstLoad stays True.
            IsFirstLoad = False

        Catch ex As Exception
            ReportError(ex, "Oops!", DLLogger.LogSeverity_Enum.Critical, False, Nothing)
        End Try


        ' Started outside the Try, so the background checker runs even when the setup above failed
        ' and was reported.
        bgBetaChecker.RunWorkerAsync()

    End Sub

    ''' <summary>
    ''' The tips timer runs only while the import tab (index 1) is selected and is stopped on any
    ''' other tab.
    ''' </summary>
    Private Sub EnableRelevantTabContext(ByVal TC As TabControl)

        If TC.SelectedIndex = 1 Then
            TimerTipsScroll.Enabled = True
        Else
            TimerTipsScroll.Enabled = False
        End If


    End Sub

    ''' <summary>
    ''' Prev is disabled on the first tab and Next on the last, so with a single tab both end up
    ''' disabled. Clearing FlashAlphaAnimation stops the Next button flashing on every call.
    ''' </summary>
    Private Sub EnableDisableWizardKeys(ByVal TC As TabControl)


        Dim selectedIndex As Integer = TC.SelectedIndex

        If selectedIndex = 0 Then

            btnPrev.Enabled = False

        Else

            btnPrev.Enabled = True

        End If

        If selectedIndex = TC.TabCount - 1 Then

            btnNext.Enabled = False

        Else

            btnNext.Enabled = True

        End If

        btnNext.FlashAlphaAnimation = False

    End Sub

    ''' <summary>
    ''' Moves one tab in the given direction, clamped at both ends. With four tabs, Next on index 3
    ''' stays at 3 and Prev on index 0 stays at 0; SelectTab is still called with the unchanged
    ''' index.
    ''' </summary>
    Private Sub TabControlMoveNextPrev(ByVal TC As TabControl, Optional ByVal IsNext As Boolean = True)

        Dim selectedIndex As Integer = TC.SelectedIndex

        Dim lastIndex As Integer = TC.TabCount - 1

        If IsNext And selectedIndex < lastIndex Then

            selectedIndex += 1

        End If
        If Not IsNext And selectedIndex > 0 Then

            selectedIndex -= 1

        End If

        TC.SelectTab(selectedIndex)


    End Sub

    Private Sub btnNext_ButtonClick(sender As Object, e As MouseEventArgs) Handles btnNext.ButtonClick

        TabControlMoveNextPrev(TabControl1, True)

    End Sub

    Private Sub _showAdvancedImportOptions()

        ' Each call toggles the panel. Both the Options and Apply buttons are wired to it, so
        ' Apply closes an open panel. The re-import hint is hidden on every toggle.
        panelImportOptions.Visible = Not panelImportOptions.Visible
        lblPleaseReimport.Visible = False
    End Sub

    Private Sub btnImportOptions_ButtonClick(sender As Object, e As MouseEventArgs) Handles btnImportOptions.ButtonClick, btnImportOptionsApply.ButtonClick
        _showAdvancedImportOptions()


    End Sub

#Region "Repository Handling"
    ''' <summary>
    ''' Reuses the repository window while it is alive and otherwise builds a new one with the
    ''' shared logger. Because the previous instance is disposed after each selection, the first
    ''' open after a selection creates a fresh window.
    ''' </summary>
    Public Sub _ChooseServerFromRepository()

        Dim useNewRepositoryInstance As Boolean = False
        Try

            If fRepository Is Nothing Then

                useNewRepositoryInstance = True

            ElseIf fRepository.IsDisposed Then

                useNewRepositoryInstance = True

            End If

            If useNewRepositoryInstance Then

                fRepository = New frmRepositoryMain(MyLogger)

            End If


            With fRepository

                .SuspendLayout()
                .Show()
                ' When LocationDistance reports more than 1000 between the two windows' locations,
                ' the repository window is moved onto the main form's location; a closer window
                ' keeps its place.
                If LocationDistance(.Location, Me.Location) > 1000 Then
                    .Location = Me.Location
                End If
                .ResumeLayout()

            End With

        Catch ex As Exception
            ReportError(ex, "_ChooseServerFromRepository", DLLogger.LogSeverity_Enum.Error, False, Nothing)
        End Try

    End Sub
    Private Sub btnLoadFromRepository_Click(sender As Object, e As EventArgs)

        _ChooseServerFromRepository()

    End Sub


    ''' <summary>
    ''' Only logs the clicked item's name; no other action is taken.
    ''' </summary>
    Private Sub fRepository_RepositoryContextItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles fRepository.RepositoryContextItemClicked


        WriteDebug("ClipTable senses that " & e.ClickedItem.Name & " was clicked!", "", DLLogger.LogSeverity_Enum.Info)


    End Sub

    ''' <summary>
    ''' Also called directly from the Load handler for the auto-connect server, with no group. A
    ''' ServerDetails of Nothing fails at the first log line and ends in the Catch below.
    ''' </summary>
    Private Sub f_RepositoryItemSelected(ItemType As RepositoryType_Enum, ServerDetails As IRepositoryServer, GroupDetails As IRepositoryGroup) Handles fRepository.RepositoryItemSelected

        Try

            WriteDebug("Repository info received for: " & ServerDetails.serverAddress, "", DLLogger.LogSeverity_Enum.Info)

            If Not fRepository Is Nothing Then
                fRepository.Hide()
            End If

            ' Moves the wizard to tab 2 before the connection settings are filled.
            TabControl1.SelectTab(2)

            With DlsqlAuthDialog1.ConnectionSettings
                .Server_Address = ServerDetails.serverAddress

                .Authentication_Type = ServerDetails.AuthenticationType
                .Username = ServerDetails.username
                .Password = ServerDetails.password
                .Encrypt = ServerDetails.Encrypt
                .Server_Port = ServerDetails.ServerPort

                ' A server entry with no default database connects to tempdb.
                If ServerDetails.defaultDatabase Is Nothing Then
                    .Database = "tempdb"
                Else
                    .Database = ServerDetails.defaultDatabase
                End If

                ' The server browser is switched off for other server types and back on for a SQL
                ' Server entry.
                If ServerDetails.serverType <> GalteZa.SQLLibConnectionSettings.Server_Type_Enum.SQLServer Then

                    DlsqlAuthDialog1.ServerBrowserEnabled = False

                Else

                    DlsqlAuthDialog1.ServerBrowserEnabled = True

                End If

                .Server_Type = ServerDetails.serverType
            End With

            ' Called only after every field above is set, so the dialog is refreshed from the
            ' complete set of values.
            DlsqlAuthDialog1.ApplySettingsToUI()


            If Not fRepository Is Nothing Then

                ' Disposing here is why _ChooseServerFromRepository checks IsDisposed and builds a
                ' new window next time.
                fRepository.Dispose()

            End If

            ' During the first load this returns the wizard to tab 0 instead of leaving it on the
            ' connection tab.
            If IsFirstLoad Then TabControl1.SelectTab(0)

        Catch ex As Exception
            ReportError(ex, "", DLLogger.LogSeverity_Enum.Error, False, Nothing)
        End Try

    End Sub

    Private Sub btnPrev_ButtonClick(sender As Object, e As MouseEventArgs) Handles btnPrev.ButtonClick
        TabControlMoveNextPrev(TabControl1, False)

    End Sub

    Private Sub btnRepositoryHelp_ButtonClick(sender As Object, e As MouseEventArgs) Handles btnRepositoryHelp.ButtonClick

        ' Builds an absolute path under the application's startup folder. New Uri turns that path
        ' into a file URI for the browser, and the wizard then shows tab 0.
        Dim startFile As String = Application.StartupPath & "\html\SharedRepositoryIntro.htm"

        WebBrowser1.Url = New Uri(startFile)

        TabControl1.SelectTab(0)
    End Sub

    Private Sub DlsqlAuthDialog1_ConnectionTestStatusChanged(ConnectionStatus As GalteZa.SqlLib.Connection_Status_Enum) Handles DlsqlAuthDialog1.ConnectionTestStatusChanged
        ' The label is green only for ConnectionSucceeded and red for every other status.
        lblLastConnectionStatus.Text = DlsqlAuthDialog1.SqllibConnection.LastConnectionStatusString

        If ConnectionStatus = GalteZa.SqlLib.Connection_Status_Enum.ConnectionSucceeded Then
            lblLastConnectionStatus.ForeColor = Color.Green
        Else
            lblLastConnectionStatus.ForeColor = Color.Red
        End If

        ' The identity checkbox is only ever forced on here; a later connection of another edition
        ' leaves it checked.
        If DlsqlAuthDialog1.SqllibConnection.SQLServerEdition = GalteZa.SqlLib.SQLServerEdition_Enum.SQLAzure Then

            'SQL Azure requires identity column as primary key so force an identity column in this case
            chkCreateIdentity.Checked = True

        End If

    End Sub

#End Region

    ''' <summary>
    ''' The source is chosen in this order: a filename wins, then a given DataTable, then
    ''' stringData, and the clipboard is used when all three are absent. The result is the row count
    ''' of the bound table, so an empty table, a failed read or a caught exception all return 0.
    ''' </summary>
    Private Function _Import(Optional ByVal filename As String = Nothing, Optional ByVal stringData As String = Nothing, Optional ByVal useGivenDataTable As DataTable = Nothing) As Long

        'returns the number of imported rows, 0 when nothing was imported
        Dim importedRowCount As Long = 0

        Try

            LoadingCircleShow()
            Me.Cursor = Cursors.WaitCursor

            CF.LoggerObject = MyLogger

            txtStatus.ForeColor = Color.Black
            txtStatus.Text = "Importing..."

            ' A non-numeric size limit is reset to 1024 before it is copied into
            ' CF.LimitInputSizeKb. For example, "abc" becomes 1024, while an unchecked limit
            ' passes 0.
            If Not IsNumeric(txtLimitInputSize.Text) Then
                txtLimitInputSize.Text = 1024
            End If

            Dim dt As DataTable = Nothing

            Try

                ' The grid is unbound first, so a failed import leaves it empty rather than
                ' showing the previous table.
                DataGridView1.DataSource = Nothing

                If chkLimitInputSize.Checked Then
                    CF.LimitInputSizeKb = txtLimitInputSize.Text
                Else
                    CF.LimitInputSizeKb = 0
                End If

                '#1. Options go here
                CF.treatEmptyStringAsNull = chktreatEmptyStringAsNull.Checked
                ' Every option is read from its control on each run, so changes in the advanced
                ' panel take effect only on the next import.
                CF.headersIncluded = chkHeaders.Checked
                CF.treatNullStringAsNull = chkTreatNullAsDbNull.Checked
                CF.removeSpecialCharsFromFieldName = chkRemoveSpecialCharsFromFieldName.Checked
                CF.EliminateQuotedIdentifiers = chkEliminateQuotedIdentifiers.Checked
                CF.UseTextQualifier = chkTextQualifier.Checked
                CF.TextQualifier = txtTextQualifier.Text
                CF.EliminateCommaSeparatorInNumbers = chkEliminateCommaSeparatorInNumbers.Checked

                CF.OverrideColumnDelimiter = chkManualColumnDelimiter.Checked
                CF.OverrideColumnDelimiterString = txtManualColumnDelimiter.Text

                CF.OverrideRowDelimiter = chkManualRowDelimiter.Checked
                CF.OverrideRowDelimiterString = txtManualRowDelimiter.Text

                CF.IsXMLString = chkStringIsXML.Checked
                CF.AutomaticallyDetectXMLString = chkAutomaticallyDetectXMLString.Checked

                CF.FixedColNumberEnabled = chkFixedColNumberEnabled.Checked
                CF.FixedColNumberAutoCalculate = chkFixedColNumberAutoCalculate.Checked
                CF.fixedColNumberValue = txtFixedColNumberValue.Text

                CF.OptimizeColumnDataTypes = chkOptimizeColumnDataTypes.Checked
                CF.AutomaticallyDetectJsonString = chkAutomaticallyDetectJSONString.Checked

                CF.RemovePartialLine = chkRemovePartialLine.Checked
                CF.IgnoreSerialDelimiterAppearance = chkIgnoreSerialDelimiterAppearance.Checked

                If filename Is Nothing Then

                    '##################################################################################
                    'If neither filename nor datatable were given that means this is a clipboard or String import, populate clipboard/stringData
                    '##################################################################################
                    If useGivenDataTable Is Nothing Then

                        'neither filename, stringData or useGivenDataTable was given. import from clipboard
                        If stringData = Nothing Then
                            ' In VB a String compared with Nothing also equals "", so an empty
                            ' stringData falls through to the clipboard as well.
                            dt = CF.ClipboardToDataTable()
                        Else
                            dt = CF.stringToDataTable(stringData, True, True, False, Nothing)
                        End If

                    Else

                        'a datatable was explicitly given. import it into the grid, but first optimize it
                        dt = CF.OptimizeDatatableDataTypes(useGivenDataTable)

                    End If

                Else

                    ' A missing file raises here and is reported by the Catch below, which leaves
                    ' dt as Nothing and the return value at 0.
                    If System.IO.File.Exists(filename) Then

                        dt = CF.FileToDataTable(filename)

                    Else

                        Throw New Exception("File not found - " & filename)

                    End If

                End If

                ' Truncation is checked first. A truncated but successful run gets the dark red
                ' warning and a yellow size-limit checkbox, while a clean success restores the
                ' checkbox colour by copying it from another checkbox.
                If CF.IsDataTruncated And CF.LastImportRunStatus = LastImportRunStatusEnum.ImportSucceeded Then

                    txtStatus.ForeColor = Color.DarkRed
                    txtStatus.Text = "Clipboard data is larger than allowed, Data has been truncated. Click on Advanced options to modify"
                    chkLimitInputSize.BackColor = Color.Yellow

                ElseIf CF.LastImportRunStatus = LastImportRunStatusEnum.ImportSucceeded Then

                    txtStatus.ForeColor = Color.DarkGreen
                    txtStatus.Text = "Clipboard data imported successfully"
                    chkLimitInputSize.BackColor = chkManualColumnDelimiter.BackColor
                ElseIf CF.LastImportRunStatus = LastImportRunStatusEnum.ImportFailed Then

                    txtStatus.ForeColor = Color.DarkRed
                    txtStatus.Text = "Import Failed"
                ElseIf CF.LastImportRunStatus = LastImportRunStatusEnum.ImportPartial Then
                    txtStatus.ForeColor = Color.DarkOrange
                    txtStatus.Text = "Import partially done"
                End If

            Catch ex As Exception

                ReportError(ex, "Import", DLLogger.LogSeverity_Enum.Error, True, Nothing)

            Finally
                ' Runs whether or not reading failed, so the spinner is hidden on every path.
                LoadingCircleHide()

            End Try

            'Assign the final created datatable
            If Not dt Is Nothing Then
                'Finally we have our datatable!! now let's assign it to the datagrid
                importedRowCount = dt.Rows.Count
                ' Column sort modes are reset before the new table is bound.
                __ResetColumnsSortMode()

                DataGridView1.DataSource = dt


            End If

        Catch ex As Exception
            ReportError(ex, "", DLLogger.LogSeverity_Enum.Error, False, Nothing)
        Finally
            ' Restores the WaitCursor set at the start on every path through this function.
            Me.Cursor = Cursors.Default

        End Try

        Return importedRowCount

    End Function

    ''' <summary>
    ''' With forceFilename the dialog is skipped and the file is used only if it exists. Otherwise
    ''' the user picks a file, and a cancelled dialog leaves chosenFile empty, so nothing is
    ''' imported.
    ''' </summary>
    Private Sub _importFromFile(Optional ByVal forceFilename As String = Nothing)

        Dim chosenFile As String = ""

        Try


            Dim ofd = New OpenFileDialog()

            If forceFilename Is Nothing Then

                ofd.Filter =
            "supported files|*.txt;*.csv;*.tsv;*.log;*.json;*.xml|All files (*.*)|*.*"
                ofd.FilterIndex = 1
                ofd.RestoreDirectory = True

                If ofd.ShowDialog() = DialogResult.OK AndAlso ofd.CheckFileExists Then

                    chosenFile = ofd.FileName

                End If

            Else

                If FileIO.FileSystem.FileExists(forceFilename) Then
                    chosenFile = forceFilename
                End If
            End If
            ofd.Dispose()

            If Not chosenFile = "" Then

                WriteDebug("Loading file -> " & chosenFile, "", DLLogger.LogSeverity_Enum.Info)

                ' Set before importing; the BULK INSERT and bcp script builders later read
                ' LastFileName.
                LastFileName = chosenFile

                _ImportClick(chosenFile)


            End If


        Catch ex As Exception
            ReportError(ex, "", DLLogger.LogSeverity_Enum.Error, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Routed through _ImportClick rather than _Import, so the button locking and the empty-result
    ''' popup apply to string imports too.
    ''' </summary>
    Private Sub _importFromString(ByVal stringData As String)

        _ImportClick(Nothing, stringData)

    End Sub

    ''' <summary>
    ''' DoEvents lets the spinner paint before the import, which runs synchronously on the UI
    ''' thread, holds up the message loop.
    ''' </summary>
    Private Sub LoadingCircleShow()
        LoadingCircle1.Visible = True
        LoadingCircle1.Active = True
        Application.DoEvents()
    End Sub

    Private Sub LoadingCircleHide()
        LoadingCircle1.Active = False
        LoadingCircle1.Visible = False
        Application.DoEvents()
    End Sub

    Private Sub _ImportClick(Optional filename As String = Nothing, Optional stringData As String = Nothing)

        Dim importedRowCount As Long = 0

        Try

            Application.DoEvents()

            ' The Import button is disabled and the cancel button shown only while _Import runs;
            ' the Finally restores both even on failure.
            btnImport.Enabled = False
            btnCancelClipboardImport.Visible = True

            importedRowCount = _Import(filename, stringData)

        Catch ex As Exception

            ReportError(ex, "", DLLogger.LogSeverity_Enum.Error, False, Nothing)

        Finally
            btnImport.Enabled = True
            btnCancelClipboardImport.Visible = False
        End Try


        ' Zero rows covers an empty clipboard, unreadable data, an empty table and any failure
        ' inside _Import. All of these get the same modal warning and the default tip text,
        ' followed by an early return.
        If importedRowCount = 0 Then

            Dim pop As New DLPopup(DLPopup.MessageStyle_Enum.Warning, "Clipboard is either empty or contains invalid data" & vbCrLf & "Please copy a valid tabular data and try again" & vbCrLf & vbCrLf & "For more information, please refer to the welcome screen") With {.PopupTitle = "Let's try that again!", .PopupColorStyle = DLPopup.ColorStyle_Enum.Warning}
            pop.ShowDialog()

            Dim fxem As New DLEffects

            ' The tip label is faded out, its text is swapped, and it is faded back in; the
            ' success tip below uses the same sequence.
            fxem.LabelFade(lblImportTips, Color.RoyalBlue, Color.Transparent, False)

            lblImportTips.Text = "Let the magic happen! Copy the desired data into your clipboard, then click the ""Import from Clipboard"" button"

            fxem.LabelFade(lblImportTips, Color.RoyalBlue, Color.Transparent, True)


            Return

        End If

        Dim fx As New DLEffects

        fx.LabelFade(lblImportTips, Color.RoyalBlue, Color.Transparent, False)

        lblImportTips.Text = "Tip: in order to modify fields/data/data types, right click the grid. You may also click the [Advanced Options] button for more options"

        fx.LabelFade(lblImportTips, Color.RoyalBlue, Color.Transparent, True)

    End Sub

    Private Sub ShowBulkInsertWindowScript()
        ' Builds a BULK INSERT script from the current grid, the connection settings,
        ' LastFileName, the CF options and the target table name, then shows it in a non-modal
        ' viewer.
        Dim stmt As String = ClipTableCore.GenerateBulkBcpInsertStatement(BulkImportTypeEnum.BulkInsertBulkImportType, DlsqlAuthDialog1.ConnectionSettings, DataGridView1, LastFileName, CF, cboOutputTable.Text, chkDropTable.Checked, chkDropTable.Checked, chkHeaders.Checked)

        Dim f As New frmSQLViewer

        f.DlsqlEditor1.Text = stmt

        f.Show()

    End Sub

    Private Sub ShowBCPInWindowScript()
        ' Uses the same generator and arguments as the BULK INSERT script, but with the bcp import
        ' type.
        Dim stmt As String = ClipTableCore.GenerateBulkBcpInsertStatement(BulkImportTypeEnum.BcpInBulkImportType, DlsqlAuthDialog1.ConnectionSettings, DataGridView1, LastFileName, CF, cboOutputTable.Text, chkDropTable.Checked, chkDropTable.Checked, chkHeaders.Checked)

        Dim f As New frmSQLViewer

        f.DlsqlEditor1.Text = stmt

        f.Show()

    End Sub

    Private Sub btnImport_ButtonClick(sender As Object, e As MouseEventArgs) Handles btnImport.ButtonClick
        _ImportClick()
    End Sub

    Private Sub _showAboutWindow()

        ' Handles three cases: with no window yet one is created, a live window is focused, and a
        ' disposed one is replaced. In every case the window is faded in afterwards.
        If fAbout Is Nothing Then
            fAbout = New frmAbout
        ElseIf Not fAbout.IsDisposed Then
            fAbout.Focus()
        Else
            fAbout = Nothing
            fAbout = New frmAbout
        End If

        Dim fx As New GalteZa.Effects.DLEffects
        fx.FormFadeIn(fAbout, 1.0, 0.0, True)

    End Sub

    Private Sub btnAbout_ButtonClick(sender As Object, e As MouseEventArgs) Handles btnAbout.ButtonClick
        _showAboutWindow()
    End Sub

End Class
