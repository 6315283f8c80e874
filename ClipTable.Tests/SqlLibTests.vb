Imports ClipTable.GalteZa
Imports Xunit
Imports ServerType = ClipTable.GalteZa.SQLLibConnectionSettings.Server_Type_Enum
Imports Status = ClipTable.GalteZa.SqlLib.Connection_Status_Enum

''' <summary>
''' SqlLib against the live MariaDB and PostgreSQL that .ci/start-db.sh starts (host, user and
''' password from CLIPTABLE_DB_HOST / _USER / _PASSWORD, default 127.0.0.1 / cliptable / cliptable;
''' database cliptable_test).
''' </summary>
Public Class SqlLibTests

    Private Shared Function Env(name As String) As String
        Return If(Environment.GetEnvironmentVariable(name), "")
    End Function

    ''' <summary>A SqlLib set up as the auth dialog fills it for SQL authentication.</summary>
    Private Shared Function Lib1(t As ServerType, Optional password As String = Nothing) As SqlLib
        Dim l As New SqlLib(New DLLogger)
        l.Settings = New SQLLibConnectionSettings With {.Server_Type = t, .Server_Address = If(Env("CLIPTABLE_DB_HOST") <> "", Env("CLIPTABLE_DB_HOST"), "127.0.0.1"),
            .Username = If(Env("CLIPTABLE_DB_USER") <> "", Env("CLIPTABLE_DB_USER"), "cliptable"), .Password = If(password, If(Env("CLIPTABLE_DB_PASSWORD") <> "", Env("CLIPTABLE_DB_PASSWORD"), "cliptable")),
            .Database = "cliptable_test", .Authentication_Type = SQLLibConnectionSettings.Authentication_Type_Enum.SQ_Server_Authentication, .ConnectionTimeout = 10}
        Return l
    End Function

    ''' <summary>A grid table as the importer makes it: typed columns, strings with MaxLength.</summary>
    Private Shared Function Grid(name As String) As DataTable
        Dim dt As New DataTable(name)
        dt.Columns.Add("Name", GetType(String)).MaxLength = 12
        dt.Columns.Add("Qty", GetType(Integer))
        dt.Columns.Add("Price", GetType(Decimal))
        dt.Columns.Add("Day", GetType(DateTime))
        dt.Columns.Add("Ok", GetType(Boolean))
        dt.Rows.Add("O'Neil \ x", 3, 12.5D, #2024-02-29 13:45:10#, True)
        dt.Rows.Add("Zoë", -7, 0D, #1999-12-31#, False)
        dt.Rows.Add(DBNull.Value, DBNull.Value, DBNull.Value, DBNull.Value, DBNull.Value)
        Return dt
    End Function

    Private Shared Function Q(l As SqlLib, name As String) As String
        Return If(l.Settings.Server_Type = ServerType.Server_Type_MySQL, "`" & name & "`", """" & name & """")
    End Function

    Private Shared Function ReadBack(l As SqlLib, table As String) As DataTable
        Return l.OpenDataTableArrayAsync({"SELECT * FROM " & Q(l, table)}, "")(0)
    End Function

    ' J7: the dialog's test button and database list
    <Theory, InlineData(ServerType.Server_Type_MySQL), InlineData(ServerType.Server_Type_PostgreSQL)>
    Public Sub ConnectionTestAndDatabaseList(t As ServerType)
        Dim l = Lib1(t), seen As New List(Of Status)
        AddHandler l.ConnectionStatusChanged, Sub(cs) seen.Add(cs)
        Assert.Equal(Status.Connected, l.ValidateConnectionStatusAsync())
        Assert.Equal(New Status() {Status.Connection_Status_Init, Status.ConnectionSucceeded}, seen.ToArray)
        Assert.StartsWith("Connected to ", l.LastConnectionStatusString)
        Dim dbs = l.GetDatabasesList(True, False).Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString).ToList
        Assert.Contains("cliptable_test", dbs)
        Assert.DoesNotContain(If(t = ServerType.Server_Type_MySQL, "information_schema", "template1"), l.GetDatabasesList(False, False).Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString))
    End Sub

    <Theory, InlineData(ServerType.Server_Type_MySQL), InlineData(ServerType.Server_Type_PostgreSQL)>
    Public Sub WrongPasswordSaysLoginFailed(t As ServerType)
        Dim l = Lib1(t, "wrong")
        Assert.Equal(Status.Connection_Status_LoginFailed, l.ValidateConnectionStatus())
        Assert.StartsWith("Login failed", l.LastConnectionStatusString)
        Assert.Null(l.GetDatabasesList(True, False))
    End Sub

    <Fact>
    Public Sub UnreachableServerAndMissingOracleProvider()
        Dim l = Lib1(ServerType.Server_Type_PostgreSQL)
        l.Settings.Server_Port = 1
        Assert.Equal(Status.Connection_Status_Offline, l.ValidateConnectionStatus())
        l.Settings.Server_Type = ServerType.Server_Type_Oracle
        Assert.Equal(Status.Connection_Status_NoProvider, l.ValidateConnectionStatus())
        Assert.Contains("Oracle.ManagedDataAccess.Client", l.LastConnectionStatusString)
    End Sub

    ' J8: the output-table drop-down
    <Theory, InlineData(ServerType.Server_Type_MySQL), InlineData(ServerType.Server_Type_PostgreSQL)>
    Public Sub TableList(t As ServerType)
        Dim l = Lib1(t), table = "ct_list_" & CInt(t)
        l.ExecuteCommand("DROP TABLE IF EXISTS " & Q(l, table))
        Assert.False(l.ObjectExists(table))
        l.ExecuteCommand("CREATE TABLE " & Q(l, table) & " (a INT)")
        Assert.Contains(table, l.GetTables().Rows.Cast(Of DataRow).Select(Function(r) r("Name").ToString))
        Assert.True(l.ObjectExists(table))
        Assert.False(l.ObjectExists(table & "' OR '1'='1"))
        l.ExecuteCommand("DROP TABLE " & Q(l, table))
    End Sub

    ' J9: the create script and data size on tab 4, as mdlMain.DataGridToCreateTableStatement asks
    <Fact>
    Public Sub CreateScriptInEachDialect()
        Dim l As New SqlLib, dt = Grid("sales.Orders")
        Dim expect As New Dictionary(Of ServerType, String()) From {
            {ServerType.SqlServer, {"CREATE TABLE [sales].[Orders] (", "[ID] INT IDENTITY(1,1) PRIMARY KEY,", "[Name] NVARCHAR(12) NULL,", "[Price] DECIMAL(38,10) NULL,", "[Ok] BIT NULL"}},
            {ServerType.Server_Type_MySQL, {"CREATE TABLE `sales`.`Orders` (", "`ID` INT AUTO_INCREMENT PRIMARY KEY,", "`Name` VARCHAR(12) NULL,", "`Day` DATETIME NULL,", "`Ok` BOOLEAN NULL"}},
            {ServerType.Server_Type_PostgreSQL, {"CREATE TABLE ""sales"".""Orders"" (", """ID"" SERIAL PRIMARY KEY,", """Qty"" INTEGER NULL,", """Day"" TIMESTAMP NULL,"}},
            {ServerType.Server_Type_Oracle, {"""ID"" NUMBER GENERATED BY DEFAULT AS IDENTITY PRIMARY KEY,", """Name"" NVARCHAR2(12) NULL,"}}}
        For Each e In expect
            l.Settings.Server_Type = e.Key
            Dim sql = l.ShowCreateTableSQLSyntaxFromDataTable(dt, False, "", True, False, True, False, False)
            For Each part In e.Value
                Assert.Contains(part, sql)
            Next
        Next
        Assert.DoesNotContain("ID", l.ShowCreateTableSQLSyntaxFromDataTable(dt, False, "t", False, False, True, False, False))
        ' 3 sampled rows of a 300-row table count 100 times
        Dim big = Grid("t"), one = New SqlLib().GetDatatableSizeInBytes(big, True, 0)
        For i = 1 To 99 : big.Merge(Grid("t")) : Next
        Assert.Equal(one * 100, New SqlLib().GetDatatableSizeInBytes(big, False, 3))
    End Sub

    <Fact>
    Public Sub TypeMappingByDialectAndLength()
        Dim l As New SqlLib
        Dim cases = {(ServerType.SqlServer, 4000, "NVARCHAR", 4000), (ServerType.SqlServer, 4001, "NVARCHAR", -1), (ServerType.SqlServer, -1, "NVARCHAR", -1),
                     (ServerType.Server_Type_MySQL, 1000, "VARCHAR", 1000), (ServerType.Server_Type_MySQL, 1001, "LONGTEXT", 0),
                     (ServerType.Server_Type_PostgreSQL, -1, "TEXT", 0), (ServerType.Server_Type_Oracle, 2001, "NCLOB", 0)}
        For Each c In cases
            l.Settings.Server_Type = c.Item1
            Dim r = l.ConvertDataTableTypeToSQLTypeAndSize("System.String", c.Item2)
            Assert.Equal((c.Item3, c.Item4), (r.DataType, r.DataLength))
        Next
        l.Settings.Server_Type = ServerType.Server_Type_MySQL
        Assert.Equal("TINYINT UNSIGNED", l.ConvertDataTableTypeToSQLTypeAndSize("System.Byte", 255).DataType)
        Assert.Equal(0, l.ConvertDataTableTypeToSQLTypeAndSize("System.Int64", 255).DataLength)
    End Sub

    ' J10: export as GoGoGo calls it, then the drop / append / truncate branches
    <Theory, InlineData(ServerType.Server_Type_MySQL), InlineData(ServerType.Server_Type_PostgreSQL)>
    Public Sub ExportDropCreateAppendTruncate(t As ServerType)
        Dim l = Lib1(t), dt = Grid("ct_export_" & CInt(t)), progress As New List(Of Long)
        AddHandler l.BulkCopyProgressChanged, Sub(tn, done, total) progress.Add(done)
        Assert.Equal(3L, l.ExportMemoryDataTableToServer(dt, False, True, True, 2, True, False, True))
        Assert.Equal({2L, 3L}, progress)
        Dim back = ReadBack(l, dt.TableName)
        Assert.Equal({"ID", "Name", "Qty", "Price", "Day", "Ok"}, back.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName))
        Dim r = back.Select("Qty = -7")(0)
        Assert.Equal(("Zoë", 0D, #1999-12-31#, False), (CStr(r("Name")), CDec(r("Price")), CDate(r("Day")), CBool(r("Ok"))))
        Assert.Equal("O'Neil \ x", back.Select("Qty = 3")(0)("Name"))
        Assert.Equal(1, back.Select("Qty IS NULL AND Name IS NULL").Length)
        l.ExportMemoryDataTableToServer(dt, False, True, False, 500, True, False, True)
        Assert.Equal(6, ReadBack(l, dt.TableName).Rows.Count)
        l.ExportMemoryDataTableToServer(dt, True, True, False, 500, True, False, True)
        Assert.Equal(3, ReadBack(l, dt.TableName).Rows.Count)
        l.ExportMemoryDataTableToServer(dt, False, True, True, 500, False, False, True)
        Assert.Equal(5, ReadBack(l, dt.TableName).Columns.Count)
        l.ExecuteCommand("DROP TABLE " & Q(l, dt.TableName))
        Assert.Throws(Of InvalidOperationException)(Function() l.ExportMemoryDataTableToServer(dt, False, False, False, 500, False, False, True))
    End Sub

    <Theory, InlineData(ServerType.Server_Type_MySQL), InlineData(ServerType.Server_Type_PostgreSQL)>
    Public Sub CancelStopsBeforeTheNextBatch(t As ServerType)
        Dim l = Lib1(t), dt = Grid("ct_cancel_" & CInt(t)), message As String = Nothing
        AddHandler l.BulkCopyProgressChanged, Sub(tn, done, total) l.CancelRequested = True
        AddHandler l.CancelRequestAccepted, Sub(fn, msg) message = msg
        Assert.Equal(1L, l.ExportMemoryDataTableToServer(dt, False, True, True, 1, False, False, True))
        Assert.Equal("export cancelled after 1 of 3 rows", message)
        Assert.Equal(1, ReadBack(l, dt.TableName).Rows.Count)
        l.ExecuteCommand("DROP TABLE " & Q(l, dt.TableName))
    End Sub

    ' J11: INSERT statements only: text, no server touched; the text itself runs on the server
    <Theory, InlineData(ServerType.Server_Type_MySQL), InlineData(ServerType.Server_Type_PostgreSQL)>
    Public Sub InsertStatementsOnly(t As ServerType)
        Dim l = Lib1(t), dt = Grid("ct_insert_" & CInt(t))
        l.ExecuteCommand("DROP TABLE IF EXISTS " & Q(l, dt.TableName))
        Assert.Equal(3L, l.ExportMemoryDataTableToServer(dt, False, True, True, 2, False, True, True))
        Assert.False(l.ObjectExists(dt.TableName))
        Assert.Equal(2, l.LastInsertStatement.Split({"INSERT INTO"}, StringSplitOptions.None).Length - 1)
        Assert.Contains(If(t = ServerType.Server_Type_MySQL, "'O''Neil \\ x'", "'O''Neil \ x'"), l.LastInsertStatement)
        l.ExecuteCommand(l.ShowCreateTableSQLSyntaxFromDataTable(dt, False, "", False, False, True, False, False))
        l.ExecuteCommand(l.LastInsertStatement)
        Assert.Equal("O'Neil \ x", ReadBack(l, dt.TableName).Select("Qty = 3")(0)("Name"))
        l.ExecuteCommand("DROP TABLE " & Q(l, dt.TableName))
    End Sub

    ' J13: /TargetServerConnectionToken
    <Fact>
    Public Sub ConnectionTokenFillsTheSettings()
        Dim token = Convert.ToBase64String(Text.Encoding.UTF8.GetBytes("Server_Type=Server_Type_PostgreSQL;Server_Address=127.0.0.1;Database=cliptable_test;Username=cliptable;Password=""p;w"";Authentication_Type=2;Encrypt=true"))
        Dim s = New SqlLib().DeSerializeSettingsFromBase64(token)
        Assert.Equal((ServerType.Server_Type_PostgreSQL, "p;w", SQLLibConnectionSettings.Authentication_Type_Enum.SQ_Server_Authentication, True), (s.Server_Type, s.Password, s.Authentication_Type, s.Encrypt))
        Assert.Throws(Of FormatException)(Function() New SqlLib().DeSerializeSettingsFromBase64(Convert.ToBase64String(Text.Encoding.UTF8.GetBytes("Colour=red"))))
    End Sub

End Class
