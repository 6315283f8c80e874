''' <summary>
''' Builds script text that loads a delimited file into a SQL Server table, either as a T-SQL BULK
''' INSERT statement or as a bcp command line. The one function appends, in order, the configured
''' header, an optional drop, an optional create-table statement built from the grid's columns, and
''' then the load command. Field and row delimiters are taken from CFObject's current delimiters and
''' escaped before they are inserted.
''' </summary>
Public Class ClipTableCore
    Public Enum BulkImportTypeEnum
        BulkInsertBulkImportType
        BcpInBulkImportType
    End Enum

    Public Function GenerateBulkBcpInsertStatement(BulkImportType As BulkImportTypeEnum, ConnectionSettings As GalteZa.SQLLibConnectionSettings, dg As DataGridView, LastFileName As String,
                                                   CFObject As GalteZa.Common.DLCommonFunctions, Optional OutputTableName As String = "<table name>", Optional includeCreateTable As _
            Boolean = False, Optional IncludeDropTable As Boolean = False, Optional FileContainsHeaders As Boolean = True) As String


        ' With an empty file name, this placeholder stays in the script, so the output remains a
        ' complete template to fill in.
        Dim retStr As String = "", LastInputFile As String = "<Insert file here>"

        If LastFileName <> "" Then
            LastInputFile = LastFileName
        End If

        retStr = retStr & My.Settings.BulkInsertHeader & vbCrLf

        ' add IF OBJECT_ID('test') IS NOT NULL DROP TABLE test; GO; code at the beginning
        If IncludeDropTable = True Then
            ' The drop comes before the create so that a rerun replaces any existing table; GO
            ' closes each batch.
            retStr = retStr & "IF OBJECT_ID('" & OutputTableName & "') IS NOT NULL DROP TABLE " & OutputTableName & vbCrLf & vbCrLf & "GO" & vbCrLf & vbCrLf
        End If

        If includeCreateTable = True Then
            ' add create table statement 
            retStr = retStr & DataGridToCreateTableStatement(dg, OutputTableName, False, ConnectionSettings.Server_Type) & vbCrLf & vbCrLf & "GO" & vbCrLf & vbCrLf

        End If

        ' Any value other than the two members yields only the header and the optional drop and
        ' create text.
        If BulkImportType = BulkImportTypeEnum.BulkInsertBulkImportType Then

            ' add main bulk insert
            retStr = retStr & "BULK INSERT " & ConnectionSettings.Database & ".dbo." & OutputTableName & vbCrLf & _
                            "FROM '" & LastInputFile & "'" & vbCrLf & _
                            "WITH (FIELDTERMINATOR = '" & CFObject.ConvertStringToValidEscapeSequences(CFObject.CurrentDelimiters.Field) & _
                            "', ROWTERMINATOR = '" & CFObject.ConvertStringToValidEscapeSequences(CFObject.CurrentDelimiters.Row) & "'" & vbCrLf

            If FileContainsHeaders = True Then
                ' FIRSTROW = 2 skips the header line; without it the closing parenthesis follows
                ' the ROWTERMINATOR line directly.
                retStr = retStr & " , FIRSTROW = 2" & vbCrLf
            End If


            retStr = retStr & ");"
        ElseIf BulkImportType = BulkImportTypeEnum.BcpInBulkImportType Then
            retStr = retStr & "/* Copy the part below into a (cmd) console window and run " & vbCrLf
            retStr = retStr & "Note: local server with trusted auth is assumed. */ " & vbCrLf
            retStr = retStr & "bcp " & ConnectionSettings.Database & ".dbo." & OutputTableName & " IN """ & LastInputFile & """ -c -t " & CFObject.ConvertStringToValidEscapeSequences(CFObject.CurrentDelimiters.Field) &
                             " -r " & CFObject.ConvertStringToValidEscapeSequences(CFObject.CurrentDelimiters.Row) & " -T"
            If FileContainsHeaders = True Then
                retStr = retStr & " -F 2" & vbCrLf
            End If

        End If

        Return retStr
    End Function
End Class
