' Handles the main form's grid editing, import and execute option menus, licence and update
' notices, navigation links and cosmetic timers. Every grid edit reads DataGridView1.DataSource as
' a DataTable, changes that table and often binds it again, so DataGridView1_DataBindingComplete
' runs afterwards and turns off header sorting on any new columns. Grid column indexes are used
' directly as DataTable column indexes throughout, so the two must stay in the same order. The
' sqllib field is shared: fillTablelist replaces it, the cancel button flags it, and its
' CancelRequestAccepted event reports back to the status box. The summary links and the drop
' handlers move the user between tab 1, which holds the grid, and tab 2, which holds the output
' settings.
Imports System.ComponentModel
Imports ClipTable.GalteZa
Imports ClipTable.GalteZa.DLLogger
Imports ClipTable.GalteZa.Effects
Imports GalteZa.DLImporter
Imports GalteZaUC
Imports GalteZa.UserControls
Imports Ascend.Windows.Controls
Imports UCRepository
Imports UCRepositoryWrapper
Imports GalteZa.DLCoreEngine
Imports ClipTable.GalteZa.DLCoreEngineCs

Partial Public Class frmMainScreen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs after bgBetaChecker finishes, on the UI thread, so it may change controls directly. For
    ''' a trial licence it either locks table creation because the trial has expired, or shows the
    ''' remaining days. It then announces a newer version if one exists, and finally makes the Next
    ''' button flash only while the first tab is showing.
    ''' </summary>
    Private Sub BetaCheckWorkerDone()
        Try

            'Check for beta expiry

            TouchAnalytics()

            ' Only trial licences are checked; any other licence type skips straight to the
            ' new-version check.
            If regData.LicenseType = DLRegData.LicenseTypeEnum.Trial Then

                If IsTrialExpired = True Then
                    'Trial has expired show a dialog
                    frmTrialMessage.ShowDialog()

                    '[20141228]
                    txtBetaExpiredMainWindow.Visible = True
                    ' Both execute buttons are disabled, the main one and its options drop-down,
                    ' so no route to table creation is left open.
                    btnGoGoGo.Enabled = False
                    btnGoGoGo_Options.Enabled = False

                    lblTableCreationDisabledMessage.Visible = True
                    '[/20141228]
                Else
                    ' The warning label appears only from 1 to 7 days left; 8 or more, or 0, shows
                    ' no label.
                    If TrialExpiresInDays > 0 And TrialExpiresInDays < 8 Then
                        lblBetaExpiredMessage.Visible = True
                    End If

                    ' Appends to the existing caption, giving for example "... - (Trial, 5 Day/s
                    ' left)"; a second call would append again.
                    Me.Text = Me.Text & String.Format(" - (Trial, {0} Day/s left)", TrialExpiresInDays)
                End If
            End If

            If IsNewVersionAvailable = True Then

                '[20141228]
                BetaPop = New DLPopup
                ' Assigning a new DLPopup to BetaPop also wires BetaPop_MessageClick, so clicking
                ' the message opens the About handler.
                With BetaPop
                    .PopupMethod = DLPopup.PopupMethod_Enum.InCorner
                    .PopupMessage = "New version is now available for download" & vbNewLine & "Click the [About] button to upgrade"
                    .PopupTitle = "New Version Found"
                    ' PopupAutoCloseTimer is set to 5, so the popup closes by itself unless the
                    ' user acts on it.
                    .PopupAutoCloseTimer = 5

                    .Show()
                End With

                '[/20141228]


            End If


            If TabControl1.SelectedIndex = 0 Then
                btnNext.FlashAlphaAnimation = True

            Else
                btnNext.FlashAlphaAnimation = False
            End If

        Catch ex As Exception
            ReportError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Logs whatever UserState the worker reports, prefixed with the worker name.
    ''' </summary>
    Private Sub bgBetaChecker_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles bgBetaChecker.ProgressChanged
            WriteDebug("bgBetaChecker:" & e.UserState, "", LogSeverity_Enum.DebugInfo)

    End Sub

    ''' <summary>
    ''' Applies the check results first, then resets the contact links to alpha 0 and starts
    ''' TimerContactUsFadeIn, which raises the alpha one step per tick.
    ''' </summary>
    Private Sub bgBetaChecker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgBetaChecker.RunWorkerCompleted
            'Check for beta expiry
            BetaCheckWorkerDone()
            ContactLinks1.MinimumAlpha = 0
            ContactLinks1.Visible = True
            TimerContactUsFadeIn.Enabled = True

    End Sub

    ''' <summary>
    ''' Sorts the grid by the column of the first selected cell; with nothing selected it does
    ''' nothing.
    ''' </summary>
    Private Sub __SortByColumn(ByVal sortDirection As System.ComponentModel.ListSortDirection)
        Try
            With DataGridView1
                If .SelectedCells.Count > 0 Then
                    .Sort(.Columns(.SelectedCells.Item(0).ColumnIndex), sortDirection)
                End If
            End With
        Catch ex As Exception
            ReportError(ex)
        End Try
    End Sub


    ''' <summary>
    ''' Renames the column of the first selected cell in four places at once (grid Name,
    ''' DataPropertyName, HeaderText and the DataTable column) so the binding still matches after
    ''' the table is set as DataSource again.
    ''' </summary>
    Private Sub __RenameColumn()
        Dim dt As DataTable = Nothing
        Try
            With DataGridView1
                If .SelectedCells.Count > 0 Then
                    Dim t As String = .Columns(.SelectedCells.Item(0).ColumnIndex).Name
                    Dim a As String = InputBox("Enter new name for column", "ClipTable", t)
                    a = Trim(a)
                    ' Trim plus these tests skip blank input, which is also what InputBox returns
                    ' on Cancel, and a name that has not changed.
                    If a <> "" And a <> t Then
                        Dim dc As Integer = DataGridView1.SelectedCells.Item(0).ColumnIndex
                        dt = .DataSource
                        .Columns(dc).Name = a
                        .Columns(dc).DataPropertyName = a
                        .Columns(dc).HeaderText = a
                        ' dc is a grid column index reused on the DataTable, which relies on both
                        ' having the same column order.
                        dt.Columns(dc).ColumnName = a
                        DataGridView1.DataSource = dt



                    End If
                End If
            End With
        Catch ex As Exception
            ReportError(ex, "__RenameColumn", LogSeverity_Enum.Error, True)

        End Try
    End Sub

    ''' <summary>
    ''' Deletes the DataTable column at the first selected cell's grid index, then rebinds so the
    ''' grid rebuilds its columns.
    ''' </summary>
    Private Sub __RemoveColumn()
        With DataGridView1
            If .SelectedCells.Count > 0 Then
                .BeginEdit(False)
                Dim dt As DataTable = .DataSource
                ' The edit ends before the removal, or its value lands in the next column.
                .EndEdit()
                dt.Columns.RemoveAt(DataGridView1.SelectedCells.Item(0).ColumnIndex)
                ' Unbound and bound again so the grid drops the removed column too (Mono keeps it).
                .DataSource = Nothing
                .DataSource = dt
                .Refresh()

            End If
        End With
    End Sub


    ''' <summary>
    ''' Deletes rows through their bound DataRowView, committing any open edit first so values do
    ''' not shift into neighbouring rows.
    ''' </summary>
    Private Sub __RemoveRow()
        With DataGridView1
            If .SelectedCells.Count > 0 Then
                .BeginEdit(False)
                ' The loop count comes from SelectedRows, but each pass deletes the row of the
                ' first selected cell; with cells selected but no whole row, n is -1 and the loop
                ' does not run.
                Dim n As Integer = DataGridView1.SelectedRows.Count - 1
                ' Mono keeps the cell in edit mode while its row goes, and the EndEdit below would
                ' then write its value into the row that moves up: the edit ends first.
                .EndEdit()
                ' Layout is suspended during the deletes and resumed afterwards, so the grid lays
                ' itself out again only once.
                DataGridView1.SuspendLayout()
                For index As Integer = 0 To n
                    ' Mono's Rows.RemoveAt removes the current row, not the given one, so the row is
                    ' deleted through its DataRowView.
                    CType(DataGridView1.Rows(DataGridView1.SelectedCells.Item(0).RowIndex).DataBoundItem, DataRowView).Delete()
                Next
                DataGridView1.ResumeLayout()


                .EndEdit()
                .Refresh()
            End If
        End With

    End Sub

    ''' <summary>
    ''' Swaps the selected column for a String column with the same name and position, copying each
    ''' value as text and sizing MaxLength to the longest text seen.
    ''' </summary>
    Private Sub __ConvertSelectedColumnToString()

        With DataGridView1
            If .SelectedCells.Count > 0 Then
                Dim dt As DataTable = .DataSource
                Dim tempColumn As New DataColumn
                Dim targetColumn As DataColumn = dt.Columns(DataGridView1.SelectedCells.Item(0).ColumnIndex)
                ' maxLen starts at 1 and only grows: for values 7 and 12345 it ends at 5, and a
                ' column of empty or DBNull values keeps 1.
                Dim maxLen As Integer = 1
                tempColumn.ColumnName = targetColumn.ColumnName
                tempColumn.DataType = Type.GetType("System.String")
                tempColumn.MaxLength = maxLen
                ' The old column is renamed first because a DataTable cannot hold two columns with
                ' the same name while the new one is added.
                targetColumn.ColumnName = "______rmv"
                dt.Columns.Add(tempColumn)

                For Each dr In dt.Rows
                    If dr.Item(targetColumn).ToString.Length > maxLen Then
                        maxLen = dr.Item(targetColumn).ToString.Length
                        tempColumn.MaxLength = maxLen
                    End If
                    ' The copy relies on the column conversion; each value is stored into a String
                    ' column, so the text form is what remains.
                    dr.Item(tempColumn) = dr.Item(targetColumn)
                Next

                ' SetOrdinal puts the new column in the old one's place before the old column is
                ' removed, so the grid order does not change.
                tempColumn.SetOrdinal(targetColumn.Ordinal)
                dt.Columns.Remove(targetColumn)

                .DataSource = dt

            End If
        End With


    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem1.Click

        __RemoveColumn()

    End Sub

    ''' <summary>
    ''' Clicking a header selects the whole column, so the first selected cell used by sort, rename,
    ''' remove and convert lies in that column.
    ''' </summary>
    Private Sub DataGridView1_ColumnHeaderMouseClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.ColumnHeaderMouseClick
        Try
            DataGridView1.Columns(e.ColumnIndex).Selected = True
        Catch ex As Exception
            ReportError(ex)
        End Try

    End Sub


    Private Sub __ResetColumnsSortMode()
        For Each c In DataGridView1.Columns
            c.SortMode = DataGridViewColumnSortMode.NotSortable

        Next

    End Sub
    ''' <summary>
    ''' Every bind makes each column NotSortable, so header clicks select a column (see
    ''' ColumnHeaderMouseClick) instead of sorting it. The column widths are fitted only when some
    ''' column was actually changed, which usually means a fresh set of columns.
    ''' </summary>
    Private Sub DataGridView1_DataBindingComplete(sender As System.Object, e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles DataGridView1.DataBindingComplete
        Dim autosize As Boolean = False
        Dim c As DataGridViewColumn
        For Each c In DataGridView1.Columns
            If c.SortMode <> DataGridViewColumnSortMode.NotSortable Then
                c.SortMode = DataGridViewColumnSortMode.NotSortable
                autosize = True
            End If
        Next
        If autosize Then DataGridView1.AutoResizeColumns()
    End Sub

    ''' <summary>
    ''' On right-click, selects the cell under the pointer so the context menu actions work on it.
    ''' </summary>
    Private Sub DataGridView1_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseDown
        Try

            If e.Button = System.Windows.Forms.MouseButtons.Right And DataGridView1.Columns.Count > 0 Then
                Dim hti As DataGridView.HitTestInfo = DataGridView1.HitTest(e.X, e.Y)
                Dim row As Integer = 0
                Dim col As Integer = 0

                ' Indexes of 0 or less fall back to 0: a right-click on a column header (RowIndex
                ' -1) selects the cell in row 0 of that column, and one on a row header selects
                ' column 0.
                If hti.RowIndex > 0 Then
                    row = hti.RowIndex
                End If

                If hti.ColumnIndex > 0 Then
                    col = hti.ColumnIndex
                End If

                DataGridView1.Item(col, row).Selected = True

            End If

        Catch ex As Exception
            ReportError(ex)
        End Try

    End Sub

    Private Sub SortAscendingToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SortAscendingToolStripMenuItem.Click
        __SortByColumn(System.ComponentModel.ListSortDirection.Ascending)
    End Sub

    Private Sub SortDescendingToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SortDescendingToolStripMenuItem.Click
        __SortByColumn(System.ComponentModel.ListSortDirection.Descending)
    End Sub


    ''' <summary>
    ''' Left empty; changes to this box are handled by the shared AnyCheckChanged handler further
    ''' down.
    ''' </summary>
    Private Sub chkStringIsXML_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkStringIsXML.CheckedChanged

    End Sub


    ''' <summary>
    ''' Shows the reimport notice; nothing in this code hides it again.
    ''' </summary>
    Private Sub AnyCheckChanged()
        lblPleaseReimport.Visible = True
    End Sub

#Region "Import options menu"

    Private Sub ImportOptionsToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles ImportOptionsToolStripMenuItem.Click
        _showAdvancedImportOptions()
    End Sub

    Private Sub btnImportContextMenu_ButtonClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles btnImportContextMenu.ButtonClick
        ' Opens the menu just below the button's bottom-left corner; the same offset is used for
        ' the other drop-down buttons.
        cMenuImportOptions.Show(btnImportContextMenu, New Point(1, btnImportContextMenu.Height))
    End Sub

    Private Sub ImportFromClipboardToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ImportFromClipboardToolStripMenuItem.Click
        _ImportClick(Nothing, Nothing)

    End Sub

    Private Sub ImportFromFileToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ImportFromFileToolStripMenuItem.Click
        _importFromFile(Nothing)
    End Sub

    ''' <summary>
    ''' Only the drop-table option enables the identity checkbox; truncate and append disable it.
    ''' CheckedChanged fires on both check and uncheck, so the state follows whichever of the three
    ''' changed last.
    ''' </summary>
    Private Sub chkDropTable_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkDropTable.CheckedChanged
        chkCreateIdentity.Enabled = True
    End Sub

    Private Sub chkTruncateTable_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkTruncateTable.CheckedChanged
        chkCreateIdentity.Enabled = False
    End Sub

    Private Sub chkAppendTable_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkAppendTable.CheckedChanged
        chkCreateIdentity.Enabled = False

    End Sub

    ''' <summary>
    ''' Writes the hex form of "hello" and its round trip back to text on the console.
    ''' </summary>
    Private Sub Button1_Click_1(sender As System.Object, e As System.EventArgs) Handles Button1.Click

        Dim s As String
        s = CF.StringToHex("hello")
        Console.WriteLine(s)
        Console.WriteLine(CF.HexToString(s))

    End Sub

    ''' <summary>
    ''' Typing a delimiter updates its hex view on every key release.
    ''' </summary>
    Private Sub txtManualColumnDelimiter_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtManualColumnDelimiter.KeyUp
        txtManualColumnDelimiterHex.Text = CF.StringToHex(txtManualColumnDelimiter.Text)
    End Sub

    Private Sub txtManualColumnDelimiterHex_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtManualColumnDelimiterHex.KeyUp
        ' The text box is updated only while the hex is valid, so a half-typed hex value does not
        ' overwrite the delimiter.
        If CF.isValidHexString(txtManualColumnDelimiterHex.Text) Then
            txtManualColumnDelimiter.Text = CF.HexToString(txtManualColumnDelimiterHex.Text)
        End If
    End Sub

    Private Sub chkFixedColNumberEnabled_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkFixedColNumberEnabled.CheckedChanged
        PanelFixedColNumber.Enabled = chkFixedColNumberEnabled.Checked
    End Sub

    Private Sub chkAutomaticallyDetectXMLString_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkAutomaticallyDetectXMLString.CheckedChanged
        ' Manual XML marking is offered only while automatic detection is off.
        chkStringIsXML.Enabled = Not chkAutomaticallyDetectXMLString.Checked
    End Sub

#End Region

#Region "pre v2 ChangeScreens - featured in pre-initialize upload"

    ''' <summary>
    ''' Tab 2 holds the output settings; each of these helpers selects that tab, or tab 1 with the
    ''' grid, and focuses the related control. ReportError handles any failure.
    ''' </summary>
    Private Sub __changetablename()
        Try
            TabControl1.SelectTab(2)
            cboOutputTable.Select()
        Catch ex As Exception
            ReportError(ex)
        End Try
    End Sub

    Private Sub __changeServerDetails()
        Try
            TabControl1.SelectTab(2)
            DlsqlAuthDialog1.Select()
        Catch ex As Exception
            ReportError(ex)
        End Try
    End Sub

    Private Sub __changeTableOptions()
        Try
            TabControl1.SelectTab(2)
            gbTableOptions.Select()
        Catch ex As Exception
            ReportError(ex)
        End Try
    End Sub

    Private Sub __changeImportData()
        Try
            TabControl1.SelectTab(1)
            DataGridView1.Select()
        Catch ex As Exception
            ReportError(ex)
        End Try
    End Sub

#End Region

    Private Sub btnChangeDestinationTableName_ButtonClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles btnChangeDestinationTableName.ButtonClick
        __changetablename()
    End Sub

    Private Sub RenameColumnToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles RenameColumnToolStripMenuItem.Click
        __RenameColumn()
    End Sub

    Private Sub RemoveSelectedRowToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles RemoveSelectedRowToolStripMenuItem.Click
        __RemoveRow()
    End Sub

    ''' <summary>
    ''' Runs the full import again with the grid's current DataTable as the source, so hand edits
    ''' are analysed afresh.
    ''' </summary>
    Private Sub __ReAnalyzeCurrentDataInGrid()
        Try
            _Import(Nothing, Nothing, DataGridView1.DataSource)
        Catch ex As Exception
            ReportError(ex)
        End Try

    End Sub

    Private Sub ReAnalyzeCurrentGridDataToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles ReAnalyzeCurrentGridDataToolStripMenuItem1.Click
        __ReAnalyzeCurrentDataInGrid()
    End Sub

    Private Sub ReAnalyzeCurrentGridDataToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ReAnalyzeCurrentGridDataToolStripMenuItem.Click
        __ReAnalyzeCurrentDataInGrid()
    End Sub

    ''' <summary>
    ''' Handling DataError stops the grid from showing its own error dialog; the failure is logged
    ''' as critical instead.
    ''' </summary>
    Private Sub DataGridView1_DataError(sender As Object, e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        ReportError(e.Exception, "DataGrid.DataError", LogSeverity_Enum.CriticalError, True)
    End Sub


    Private Sub BetaPop_MessageClick(sender As Object, e As System.EventArgs) Handles BetaPop.MessageClick
        btnAbout_ButtonClick(sender, e)
    End Sub

    Private Sub btnDebug_Click(sender As System.Object, e As System.EventArgs) Handles btnDebug.Click
        Form2.Show()
    End Sub

    Private Sub lblSummaryTableName_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblSummaryTableName.LinkClicked
        __changetablename()
    End Sub

    Private Sub lblSummaryServer_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblSummaryServer.LinkClicked
        __changeServerDetails()
    End Sub

    Private Sub lblSummaryRows_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblSummaryRows.LinkClicked
        __changeImportData()
    End Sub

    Private Sub lblSummaryCreate_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblSummaryCreate.LinkClicked
        __changeTableOptions()
    End Sub

    Private Sub lblSummaryDatabase_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblSummaryDatabase.LinkClicked
        __changeServerDetails()
    End Sub

    Private Sub lblSummaryDataSize_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblSummaryDataSize.LinkClicked
        __changeImportData()
    End Sub

    Private Sub btnCancelClipboardImport_ButtonClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles btnCancelClipboardImport.ButtonClick
        CF.stringToDataTableCancel()
    End Sub

    ''' <summary>
    ''' Cancel only raises a flag on sqllib; the status text changes when sqllib raises
    ''' CancelRequestAccepted.
    ''' </summary>
    Private Sub btnCancelCreateTable_ButtonClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles btnCancelCreateTable.ButtonClick
        sqllib.CancelRequested = True
    End Sub

    Private Sub sqllib_CancelRequestAccepted(ByVal FunctionName As String, ByVal CancelMessage As String) Handles sqllib.CancelRequestAccepted
        txtStatus.Text = "Operation Cancelled" & " - " & CancelMessage
    End Sub

#Region "GoGo Options"

    Private Sub btnGoGoGo_Options_ButtonClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles btnGoGoGo_Options.ButtonClick
        cMenuExecuteOptions.Show(btnGoGoGo_Options, New Point(1, btnGoGoGo_Options.Height))
    End Sub

    ''' <summary>
    ''' Runs the execute routine with True, for INSERT statements only.
    ''' </summary>
    Private Sub GenerateINSERTStatementsOnlyToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles GenerateINSERTStatementsOnlyToolStripMenuItem.Click
        GoGoGo(True)
    End Sub

    Private Sub GenerateBULKINSERTStatementToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles GenerateBULKINSERTStatementToolStripMenuItem.Click
        ShowBulkInsertWindowScript()
    End Sub

    Private Sub GenerateBCPINCommandToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles GenerateBCPINCommandToolStripMenuItem.Click
        ShowBCPInWindowScript()
    End Sub

#End Region

    Private Sub ConvertSelectedColumnToStringToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ConvertSelectedColumnToStringToolStripMenuItem.Click
        __ConvertSelectedColumnToString()

    End Sub

    ''' <summary>
    ''' Keeps a String column's MaxLength at least as long as any value typed into it, binding the
    ''' table again when the limit grows.
    ''' </summary>
    Private Sub DataGridView1_CellValueChanged(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        ' During edit increase the maxlength of string columns that do not contain the new value

        Try
            ' Cell values are assigned to a String; a DBNull value makes this throw, and the Catch
            ' reports it.
            Dim s As String = DataGridView1.Item(e.ColumnIndex, e.RowIndex).Value
            Dim dt As DataTable = DataGridView1.DataSource
            ' The grid column index is used on the DataTable directly, which relies on both having
            ' the same column order.
            If dt.Columns(e.ColumnIndex).DataType = Type.GetType("System.String") Then
                If dt.Columns(e.ColumnIndex).MaxLength < s.Length Then
                    dt.Columns(e.ColumnIndex).MaxLength = s.Length
                    DataGridView1.DataSource = dt
                End If
            End If
        Catch ex As Exception
            ReportError(ex)
        End Try
    End Sub

    Private Sub DlAlphaButton1_ButtonClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles DlAlphaButton1.ButtonClick
        _ChooseServerFromRepository()
    End Sub

    ''' <summary>
    ''' The timer turns itself off before fading, so the fade-in runs once.
    ''' </summary>
    Private Sub TimerFadeInEffect_Tick(sender As System.Object, e As System.EventArgs) Handles TimerFadeInEffect.Tick
        TimerFadeInEffect.Enabled = False
        Dim fx As New Effects.DLEffects
        fx.FormFadeIn(Me)

    End Sub


    ''' <summary>
    ''' Raises the contact links' alpha by 1 per tick and stops at 190, so starting from 0 the fade
    ''' takes 190 ticks.
    ''' </summary>
    Private Sub TimerContactUsFadeIn_Tick(sender As System.Object, e As System.EventArgs) Handles TimerContactUsFadeIn.Tick
        ContactLinks1.MinimumAlpha += 1
        If ContactLinks1.MinimumAlpha >= 190 Then
            TimerContactUsFadeIn.Enabled = False
        End If

    End Sub

    Private Sub DataGridView1_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    ''' <summary>
    ''' Drops on the grid, its tab page or the tab control all arrive here.
    ''' </summary>
    Private Sub DataGridView1_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles DataGridView1.DragDrop, TabPage2.DragDrop, TabControl1.DragDrop
        WriteDebug("DG:DragDrop")
        Try
            ' Text data is imported directly; if a drop also carries files, both imports run, text
            ' first.
            If e.Data.GetDataPresent(GetType(System.String)) Then
                _importFromString(DirectCast(e.Data.GetData(GetType(System.String)), String))
            End If


            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                ' Only the first dropped file is imported; the rest are ignored.
                Dim entries() As String = DirectCast(e.Data.GetData(DataFormats.FileDrop), String())
                TabControl1.SelectedIndex = 1


                _importFromFile(entries(0))
            End If

        Catch ex As Exception
            ReportError(ex, "DataGridView1_DragDrop")
        End Try
    End Sub

    Private Sub DataGridView1_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles DataGridView1.DragEnter, TabPage2.DragEnter, TabControl1.DragEnter
        ' Every drag is accepted as a copy, whatever its data; the drop handler decides what to
        ' use.
        e.Effect = DragDropEffects.Copy
        WriteDebug("DG:DragEnter")


    End Sub

    Private Sub DataGridView1_DragLeave(sender As Object, e As System.EventArgs) Handles DataGridView1.DragLeave, TabPage2.DragLeave, TabControl1.DragLeave
        WriteDebug("DG:DragLeave")

    End Sub

    Private Sub DataGridView1_DragOver(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles DataGridView1.DragOver, TabPage2.DragOver, TabControl1.DragOver

    End Sub

    ''' <summary>
    ''' Fades the tips label out, changes its text, fades it back in, then advances the index and
    ''' wraps it. With three tips the order is 0, 1, 2, 0.
    ''' </summary>
    Private Sub TimerTipsScroll_Tick(sender As System.Object, e As System.EventArgs) Handles TimerTipsScroll.Tick
        Try
            Dim fx As New Effects.DLEffects
            fx.LabelFade(lblImportTips, Color.RoyalBlue, Color.Transparent, False)
            lblImportTips.Text = ImportTips.Item(ImportTipsCurrent)
            fx.LabelFade(lblImportTips, Color.RoyalBlue, Color.Transparent, True)
            ImportTipsCurrent += 1


            If ImportTipsCurrent >= ImportTips.Count Then
                ImportTipsCurrent = 0
            End If

        Catch ex As Exception
            ReportError(ex)
        End Try


    End Sub

    ''' <summary>
    ''' Toggles the log panel; on showing it brings panelImportOptions to the front and attaches
    ''' MyLogger to the console.
    ''' </summary>
    Private Sub btnShowImportLog_ButtonClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles btnShowImportLog.ButtonClick
        PanelProcessLog.Visible = Not PanelProcessLog.Visible
        If PanelProcessLog.Visible Then
            panelImportOptions.BringToFront()
            DLProcessLogConsole.loggerObject = MyLogger
        End If
    End Sub

    Private Sub DLProcessLogConsole_AskToGoInvisible() Handles DLProcessLogConsole.AskToGoInvisible
        PanelProcessLog.Visible = False
    End Sub

    ''' <summary>
    ''' Fills the table drop-down from the server currently set in DlsqlAuthDialog1.
    ''' </summary>
    Private Sub fillTablelist()
        Try

            ' Replaces the shared sqllib field; since its event is handled with Handles, the new
            ' instance is wired to CancelRequestAccepted.
            sqllib = New SqlLib(MyLogger)
            With sqllib
                .Settings = DlsqlAuthDialog1.ConnectionSettings

                ' ConnectionTimeout is set to 5 so an unreachable server does not hold up the
                ' drop-down for long.
                .Settings.ConnectionTimeout = 5 ' no more than 5'

                If .ValidateConnectionStatus() = SqlLib.Connection_Status_Enum.Connection_OK Then


                    ' The list is cleared only after the connection check passes, so a failed
                    ' check leaves the previous entries in place.
                    cboOutputTable.Items.Clear()
                    Dim dt As DataTable = sqllib.GetTables
                    For Each dr As DataRow In dt.Rows
                        cboOutputTable.Items.Add(dr.Item("Name"))
                    Next
                End If
            End With
            ' Clears the shared field again, so sqllib holds Nothing after the list is filled
            ' until other code assigns it.
            sqllib = Nothing

        Catch ex As Exception
            ReportError(ex)
        End Try

    End Sub


    Private Sub cboOutputTable_DropDown(sender As System.Object, e As System.EventArgs) Handles cboOutputTable.DropDown
        fillTablelist()

    End Sub

    ''' <summary>
    ''' One-shot timer that hides the progress bar after a delay.
    ''' </summary>
    Private Sub TimerDelayedProgressBarEffect_Tick(sender As System.Object, e As System.EventArgs) Handles TimerDelayedProgressBarEffect.Tick
        TimerDelayedProgressBarEffect.Enabled = False
        ToolStripProgressBar1.Visible = False
    End Sub

    Private Sub btnHelpRepository_ButtonClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles btnHelpRepository.ButtonClick
        Dim newfrm As New frmQuickHelp
        ' Starts the help form on the shared repository intro page under the html folder.
        newfrm.StartupObject = "\html\" & "SharedRepositoryIntro.htm"
        newfrm.Show()
    End Sub

    ''' <summary>
    ''' Any change to one of these import options marks the current import as out of date through
    ''' the notice label.
    ''' </summary>
    Private Sub AnyCheckChanged(sender As Object, e As EventArgs) Handles chktreatEmptyStringAsNull.CheckedChanged, chkTreatNullAsDbNull.CheckedChanged, chkTextQualifier.CheckedChanged, chkRemoveSpecialCharsFromFieldName.CheckedChanged, chkManualColumnDelimiter.CheckedChanged, chkLimitInputSize.CheckedChanged, chkHeaders.CheckedChanged, chkEliminateQuotedIdentifiers.CheckedChanged, chkEliminateCommaSeparatorInNumbers.CheckedChanged, chkStringIsXML.CheckedChanged
        AnyCheckChanged()
    End Sub

    Private Sub btnImportFileContextMenu_ButtonClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles btnImportFileContextMenu.ButtonClick
        cMenuImportOptions.Show(btnImportFileContextMenu, New Point(1, btnImportFileContextMenu.Height))

    End Sub

    Private Sub btnImportFile_ButtonClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles btnImportFile.ButtonClick
        _importFromFile(Nothing)

    End Sub

    Private Sub txtManualColumnDelimiter_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtManualColumnDelimiter.TextChanged

    End Sub

    ''' <summary>
    ''' Row delimiter counterpart of the column delimiter hex view.
    ''' </summary>
    Private Sub txtManualRowDelimiter_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtManualRowDelimiter.KeyUp
        txtManualRowDelimiterHex.Text = CF.StringToHex(txtManualRowDelimiter.Text)
    End Sub

    Private Sub txtManualRowDelimiter_TextChanged(sender As Object, e As EventArgs) Handles txtManualRowDelimiter.TextChanged

    End Sub

    Private Sub txtManualColumnDelimiterHex_TextChanged(sender As Object, e As EventArgs) Handles txtManualColumnDelimiterHex.TextChanged

    End Sub

End Class
