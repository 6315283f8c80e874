Imports System.Windows.Forms

''' <summary>
''' Grid that keeps every column unsortable, selects the cell under a right-click, can lengthen
''' string columns of a bound DataTable as values are typed, and routes caught exceptions and data
''' errors to ReportError.
''' </summary>
Public Class DLDataGridViewExtender
    Inherits DataGridView

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ' Set by the designers; the owning form handles colours and row numbers itself.
    ''' <summary>While True, a typed value longer than its bound string column widens that column's MaxLength.</summary>
    Public Property AutoExtendFieldSize As Boolean
    Public Property ColumnColors As Dictionary(Of String, Color)
    Public Property ColumnValueColors As Dictionary(Of String, Color)
    Public Property Mylogger As GalteZa.DLLogger
    Public Property ShowRowNumber As Boolean
    Public Property WR As GalteZa.Common.DLProjectWrapper

    ''' <summary>
    ''' Overridden only to pass painting to the base grid unchanged.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
    End Sub
    Private Sub DLDataGridViewExtender_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown

        Try


            ' Only a right-click acts, and only when the grid has columns.
            If e.Button = MouseButtons.Right And Me.Columns.Count > 0 Then

                Dim hti As DataGridView.HitTestInfo = Me.HitTest(e.X, e.Y)

                Dim rowIndex As Integer = 0
                Dim columnIndex As Integer = 0


                ' A header or empty-area hit gives a negative index, which stays 0 here. So a
                ' right-click on a column header selects that column's cell in row 0. With no
                ' rows, the indexer throws and the Catch below reports it.
                If hti.RowIndex > 0 Then
                    rowIndex = hti.RowIndex
                End If

                If hti.ColumnIndex > 0 Then
                    columnIndex = hti.ColumnIndex
                End If

                Me.Item(columnIndex, rowIndex).Selected = True

            End If
        Catch ex As Exception
            ReportError(ex, "", GalteZa.DLLogger.LogSeverity_Enum.LogSeverity_Error, False, Nothing)
        End Try
    End Sub

    Private Sub DLDataGridViewExtender_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles Me.ColumnHeaderMouseClick

        Try
            ' Selects the whole column, which the grid only allows when its SelectionMode permits
            ' column selection. Otherwise the assignment throws and is reported.
            Me.Columns(e.ColumnIndex).Selected = True
        Catch ex As Exception
            ReportError(ex, "", GalteZa.DLLogger.LogSeverity_Enum.LogSeverity_Error, False, Nothing)
        End Try
    End Sub
    Private Sub ResetColumnsSortMode()
        Dim column As Object
        ' Column is late-bound as Object, so SortMode is resolved at run time for each column.
        For Each column In Columns
            column.SortMode = DataGridViewColumnSortMode.NotSortable
        Next
    End Sub

    Private Sub DLDataGridViewExtender_DataBindingComplete(sender As Object, e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles Me.DataBindingComplete
        Dim col As DataGridViewColumn
        ' Rebinding can generate new columns, so all of them are made unsortable again, then
        ' widths are fitted to the new content.
        For Each col In Me.Columns
            col.SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        Me.AutoResizeColumns()
    End Sub

    Private Sub DLDataGridViewExtender_ColumnAdded(sender As Object, e As DataGridViewColumnEventArgs) Handles Me.ColumnAdded
        If e.Column.SortMode <> DataGridViewColumnSortMode.NotSortable Then

            e.Column.SortMode = DataGridViewColumnSortMode.NotSortable

        End If

    End Sub
    Private Sub DLDataGridViewExtender_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles Me.CellValidating
        ' Widens the column before the DataRow takes the value, which it refuses past MaxLength.
        If AutoExtendFieldSize = True And TypeOf Me.DataSource Is DataTable Then
            ' The DataTable's string indexer gives Nothing when no table column has the grid
            ' column's DataPropertyName. Nothing leaves the column untouched.
            Dim col As DataColumn = CType(Me.DataSource, DataTable).Columns(Me.Columns(e.ColumnIndex).DataPropertyName)
            Dim s As String = Convert.ToString(e.FormattedValue)
            If Not col Is Nothing Then
                ' MaxLength -1 means no limit and is skipped by the > 0 test. Example: MaxLength
                ' 10 and a 14-character entry set MaxLength to 14.
                If col.DataType Is GetType(String) And col.MaxLength > 0 And col.MaxLength < s.Length Then
                    col.MaxLength = s.Length
                End If
            End If
        End If
    End Sub
    Private Sub DLDataGridViewExtender_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles Me.DataError
        ' Handling this event replaces the grid's default error dialog with ReportError.
        ReportError(e.Exception, "DataGrid.DataError", GalteZa.DLLogger.LogSeverity_Enum.LogSeverity_Error, True, Nothing)
    End Sub
    Private Sub RenameColumn()

        Dim o As DataTable = Nothing

        Try

            With Me
                If .SelectedCells.Count > 0 Then
                    Dim oldName As String = .Columns(.SelectedCells(0).ColumnIndex).Name

                    ' InputBox returns an empty string on Cancel. After Trim, Cancel or a blank
                    ' entry leaves the name unchanged.
                    Dim newName As String = InputBox("Enter new name for column", "ClipTable", oldName)

                    newName = Trim(newName)
                    If newName <> "" And newName <> oldName Then

                        Dim index As Integer = .SelectedCells(0).ColumnIndex
                        o = .DataSource

                        .Columns(index).Name = newName
                        .Columns(index).DataPropertyName = newName
                        .Columns(index).HeaderText = newName

                        ' The DataTable column is found by the grid column's index, so this relies
                        ' on both collections sharing the same order. Reassigning DataSource then
                        ' rebinds the grid to the renamed schema.
                        o.Columns(index).ColumnName = newName
                        .DataSource = o

                    End If

                End If

            End With
        Catch ex As Exception
            ReportError(ex, "__RenameColumn", GalteZa.DLLogger.LogSeverity_Enum.LogSeverity_Warning, True, Nothing)
        End Try
    End Sub
    Private Sub RemoveColumn()

        Dim o As DataTable

        Try

            With Me
                If .SelectedCells.Count > 0 Then
                    .BeginEdit(False)

                    o = .DataSource
                    ' The column removed from the bound DataTable is the one at the first selected
                    ' cell's grid column index. Other selected cells are ignored.
                    o.Columns.RemoveAt(.SelectedCells(0).ColumnIndex)


                    .EndEdit()
                    .Refresh()

                End If

            End With
        Catch ex As Exception
            ReportError(ex, "", GalteZa.DLLogger.LogSeverity_Enum.LogSeverity_Error, False, Nothing)
        End Try
    End Sub

    Private Sub RemoveRow()

        Dim o As DataTable

        Try

            With Me
                If .SelectedCells.Count > 0 Then


                    .BeginEdit(False)


                    o = .DataSource
                    ' The first selected cell's grid row index is used directly as the DataTable
                    ' row index, which assumes the grid shows the rows in table order.
                    o.Rows.RemoveAt(.SelectedCells(0).RowIndex)


                    .EndEdit()
                    .Refresh()

                End If

            End With
        Catch ex As Exception
            ReportError(ex, "", GalteZa.DLLogger.LogSeverity_Enum.LogSeverity_Error, False, Nothing)
        End Try
    End Sub
End Class

' ClipTable's GalteZaUC.UserControls.DLDataGridViewExtender is this grid.
Namespace Global.GalteZaUC.UserControls
    ''' <summary>
    ''' Adds no members, so everything comes from the base grid above.
    ''' </summary>
    Public Class DLDataGridViewExtender
        Inherits Global.ClipTable.DLDataGridViewExtender
    End Class
End Namespace
