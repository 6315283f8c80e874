Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Globalization
Imports System.Reflection
Imports System.Text
Imports System.Threading.Tasks
Imports MySqlConnector
Imports Npgsql
Imports UCRepositoryWrapper

Namespace GalteZa
''' <summary>
''' Talks to the destination server named by Settings: SQL Server (System.Data.SqlClient), MySQL and
''' MariaDB (MySqlConnector), PostgreSQL (Npgsql) and Oracle (ODP.NET, Oracle.ManagedDataAccess.Client,
''' when the machine has it registered: ClipTable does not ship it). Connection strings and
''' catalogue queries come from the templates in UCRepositoryWrapper.SQLLibConfig; every value sent
''' with a query travels as a parameter.
''' </summary>
Public Class SqlLib

    Public Enum Connection_Status_Enum
        Connection_Status_Unknown = 0
        Connection_Status_Init = 1
        ''' <summary>Callers spell success four ways: one value.</summary>
        Connection_Status_Online = 2
        Connected = 2
        ConnectionSucceeded = 2
        Connection_OK = 2
    End Enum

    Public Enum SQLServerEdition_Enum
        Unknown = 0
        OnPremise = 1
        SQLAzure = 2
    End Enum

    ''' <summary>
    ''' One column type: DataLength 0 means the type takes no length, -1 means MAX.
    ''' </summary>
    Public Structure StructSQLDataType
        Public DataType As String
        Public DataLength As Integer
    End Structure

    Public Event ConnectionStatusChanged(ByVal cs As Connection_Status_Enum)
    Public Event BulkCopyProgressChanged(ByVal TableName As String, ByVal RowsCopied As Long, ByVal TotalRows As Long)
    Public Event CancelRequestAccepted(ByVal FunctionName As String, ByVal CancelMessage As String)

    Public Property Settings As New SQLLibConnectionSettings
    Public Property LoggerObject As DLLogger
    ''' <summary>Set while an export runs (e.g. by a cancel button); the export stops before its next batch.</summary>
    Public Property CancelRequested As Boolean
    Public ReadOnly Property LastConnectionStatusString As String = ""
    Public ReadOnly Property SQLServerEdition As SQLServerEdition_Enum = SQLServerEdition_Enum.Unknown
    ''' <summary>The INSERT text of the last export run with InsertStatementOnly.</summary>
    Public ReadOnly Property LastInsertStatement As String = ""

    Private Shared ReadOnly Property Cfg As SQLLibConfig
        Get
            Return SQLLibConfig.Default
        End Get
    End Property
    Private Shared ReadOnly SystemDatabases() As String = {"master", "tempdb", "model", "msdb", "information_schema", "mysql", "performance_schema", "sys", "template0", "template1"}
    ''' <summary>Column types per .NET type, in dialect order: SQL Server, MySQL, PostgreSQL, Oracle.</summary>
    Private Shared ReadOnly TypeMap As New Dictionary(Of String, String()) From {
        {"System.Boolean", {"BIT", "BOOLEAN", "BOOLEAN", "NUMBER(1)"}},
        {"System.Byte", {"TINYINT", "TINYINT UNSIGNED", "SMALLINT", "NUMBER(3)"}},
        {"System.Int16", {"SMALLINT", "SMALLINT", "SMALLINT", "NUMBER(5)"}},
        {"System.Int32", {"INT", "INT", "INTEGER", "NUMBER(10)"}},
        {"System.Int64", {"BIGINT", "BIGINT", "BIGINT", "NUMBER(19)"}},
        {"System.Single", {"REAL", "FLOAT", "REAL", "BINARY_FLOAT"}},
        {"System.Double", {"FLOAT", "DOUBLE", "DOUBLE PRECISION", "BINARY_DOUBLE"}},
        {"System.Decimal", {"DECIMAL(38,10)", "DECIMAL(38,10)", "NUMERIC", "NUMBER"}},
        {"System.DateTime", {"DATETIME", "DATETIME", "TIMESTAMP", "TIMESTAMP"}},
        {"System.Guid", {"UNIQUEIDENTIFIER", "CHAR(36)", "UUID", "CHAR(36)"}}}

    Public Sub New()
    End Sub

    Public Sub New(ByVal Logger As DLLogger)
        LoggerObject = Logger
    End Sub

#Region "Connection"

    ''' <summary>0 SQL Server (also any other type), 1 MySQL, 2 PostgreSQL, 3 Oracle.</summary>
    Private Function Dialect() As Integer
        Select Case Settings.Server_Type
            Case SQLLibConnectionSettings.Server_Type_Enum.Server_Type_MySQL
                Return 1
            Case SQLLibConnectionSettings.Server_Type_Enum.Server_Type_PostgreSQL
                Return 2
            Case SQLLibConnectionSettings.Server_Type_Enum.Server_Type_Oracle
                Return 3
            Case Else
                Return 0
        End Select
    End Function

    Private Function ForDialect(ByVal SQLServer As String, ByVal MySQL As String, ByVal PostgreSQL As String, ByVal Oracle As String) As String
        Return {SQLServer, MySQL, PostgreSQL, Oracle}(Dialect())
    End Function

    Public ReadOnly Property ConnectionString As String
        Get
            Return BuildConnectionString(Settings.Database)
        End Get
    End Property

    ''' <summary>
    ''' Fills the server type's template; values are quoted as connection-string values, so a
    ''' password holding ";" stays one value.
    ''' </summary>
    Private Function BuildConnectionString(ByVal DatabaseName As String) As String
        Dim s As SQLLibConnectionSettings = Settings
        Dim server As String = s.Server_Address
        ' With no database chosen PostgreSQL would pick one named after the user; use the maintenance one.
        If Dialect() = 2 AndAlso String.IsNullOrEmpty(DatabaseName) Then DatabaseName = "postgres"
        Dim t As String = ForDialect(Cfg.SQLConnString_DotNet_TrustedAuthentication, Cfg.SQLConnString_MySQL_Connector, Cfg.SQLConnString_PostgreSQL_ODBC, Cfg.SQLConnString_Oracle_OLEDB_DotNet)
        If Dialect() = 0 Then
            If s.useDAC Then server = "admin:" & server
            If s.Server_Port > 0 Then server = server & "," & s.Server_Port
            If s.Authentication_Type = SQLLibConnectionSettings.Authentication_Type_Enum.Authentication_Type_SQL Then t = Cfg.SQLConnString_DotNet_SQLAuthentication
        End If
        Dim mars As String = ""
        If s.Use_Mars Then mars = "MultipleActiveResultSets=True"
        Dim encrypt As String = ""
        If s.Encrypt Then encrypt = "Encrypt=True"
        t = t.Trim.Replace("{ServerName}", CsValue(server)).Replace("{DatabaseName}", CsValue(DatabaseName)).Replace("{Username}", CsValue(s.Username)).Replace("{Password}", CsValue(s.Password)) _
            .Replace("{Protocol}", {"", "Network Library=dbmssocn", "Network Library=dbnmpntw", "Network Library=dbmslpcm"}(s.Server_Protocol)) _
            .Replace("{Mars}", mars).Replace("{Timeout}", "Connect Timeout=" & s.ConnectionTimeout).Replace("{Encrypt}", encrypt)
        Dim b As New DbConnectionStringBuilder With {.ConnectionString = t}
        ' The PostgreSQL template names an ODBC driver and the Oracle one an OLE DB provider; the
        ' ADO.NET providers take the other keys.
        b.Remove("Driver")
        b.Remove("Provider")
        b.Remove("OLEDB.NET")
        If Dialect() = 1 OrElse Dialect() = 2 Then
            If s.Server_Port > 0 Then b("Port") = s.Server_Port
            b(ForDialect("", "Connection Timeout", "Timeout", "")) = s.ConnectionTimeout
            If s.Encrypt Then b(ForDialect("", "SslMode", "SSL Mode", "")) = ForDialect("", "Required", "Require", "")
        End If
        Return b.ConnectionString
    End Function

    Private Shared Function CsValue(ByVal Value As String) As String
        If Value Is Nothing Then Return ""
        If Value.IndexOfAny(";'""={}".ToCharArray) < 0 AndAlso Value.Trim = Value Then Return Value
        Return """" & Value.Replace("""", """""") & """"
    End Function

    Private Function OpenConnection(Optional ByVal DatabaseName As String = Nothing) As DbConnection
        If DatabaseName Is Nothing Then DatabaseName = Settings.Database
        Dim cs As String = BuildConnectionString(DatabaseName)
        Dim cn As DbConnection
        Select Case Settings.Server_Type
            Case SQLLibConnectionSettings.Server_Type_Enum.Server_Type_SQLServer
                cn = New SqlConnection(cs)
            Case SQLLibConnectionSettings.Server_Type_Enum.Server_Type_MySQL
                cn = New MySqlConnection(cs)
            Case SQLLibConnectionSettings.Server_Type_Enum.Server_Type_PostgreSQL
                cn = New NpgsqlConnection(cs)
            Case SQLLibConnectionSettings.Server_Type_Enum.Server_Type_Oracle
                Try
                    cn = DbProviderFactories.GetFactory("Oracle.ManagedDataAccess.Client").CreateConnection()
                Catch ex As ArgumentException
                    Throw New NotSupportedException("Oracle needs the ADO.NET provider Oracle.ManagedDataAccess.Client (ODP.NET), which is not installed on this machine.", ex)
                End Try
                cn.ConnectionString = cs
            Case Else
                Throw New NotSupportedException("There is no connection provider for server type " & Settings.Server_Type.ToString)
        End Select
        Try
            cn.Open()
        Catch
            cn.Dispose()
            Throw
        End Try
        Return cn
    End Function

    Public Function ValidateConnectionStatus() As Connection_Status_Enum
        RaiseEvent ConnectionStatusChanged(Connection_Status_Enum.Connection_Status_Init)
        Dim status As Connection_Status_Enum = TestConnection()
        RaiseEvent ConnectionStatusChanged(status)
        Return status
    End Function

    ''' <summary>
    ''' Connects on a worker thread while the calling UI thread keeps pumping messages, so spinners
    ''' and the timeout countdown go on; the events are raised on the calling thread.
    ''' </summary>
    Public Function ValidateConnectionStatusAsync() As Connection_Status_Enum
        RaiseEvent ConnectionStatusChanged(Connection_Status_Enum.Connection_Status_Init)
        Dim work As Task(Of Connection_Status_Enum) = Task.Run(AddressOf TestConnection)
        Do Until work.Wait(25)
            If System.Windows.Forms.Application.MessageLoop Then System.Windows.Forms.Application.DoEvents()
        Loop
        RaiseEvent ConnectionStatusChanged(work.Result)
        Return work.Result
    End Function

    ''' <summary>
    ''' Opens a connection and reads the server version. Any failure (refused login, unreachable
    ''' server, missing provider) gives Connection_Status_Unknown; the reason is in LastConnectionStatusString.
    ''' </summary>
    Private Function TestConnection() As Connection_Status_Enum
        _SQLServerEdition = SQLServerEdition_Enum.Unknown
        Try
            Using cn As DbConnection = OpenConnection(), cmd As DbCommand = NewCommand(cn, ForDialect(Cfg.sql_GetVersion_SQLServer, Cfg.sql_GetVersion_MySQL, Cfg.sql_GetVersion_PostgreSQL, Cfg.sql_GetVersion_Oracle))
                Dim version As New List(Of String)
                Using r As DbDataReader = cmd.ExecuteReader()
                    If r.Read() Then
                        For i As Integer = 0 To r.FieldCount - 1
                            version.Add(Convert.ToString(r(i), CultureInfo.InvariantCulture))
                        Next
                    End If
                End Using
                Dim versionText As String = Join(version.ToArray, " ").Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries).FirstOrDefault
                If Dialect() = 0 Then
                    _SQLServerEdition = SQLServerEdition_Enum.OnPremise
                    If versionText Like "*Azure*" Then _SQLServerEdition = SQLServerEdition_Enum.SQLAzure
                End If
                _LastConnectionStatusString = "Connected to " & Settings.Server_Address & ": " & versionText
                Return Connection_Status_Enum.Connection_Status_Online
            End Using
        Catch ex As Exception
            ReportError(ex, "TestConnection", DLLogger.LogSeverity_Enum.LogSeverity_Warning)
            _LastConnectionStatusString = "Connection failed: " & ex.Message
            Return Connection_Status_Enum.Connection_Status_Unknown
        End Try
    End Function

#End Region

#Region "Queries"

    Private Function NewCommand(ByVal cn As DbConnection, ByVal SQLText As String) As DbCommand
        Dim cmd As DbCommand = cn.CreateCommand()
        cmd.CommandText = SQLText
        cmd.CommandTimeout = Settings.QueryTimeout
        Return cmd
    End Function

    Private Shared Sub AddParameter(ByVal cmd As DbCommand, ByVal Name As String, ByVal Value As Object)
        Dim p As DbParameter = cmd.CreateParameter()
        p.ParameterName = Name
        p.Value = Value
        If Value Is Nothing Then p.Value = DBNull.Value
        cmd.Parameters.Add(p)
    End Sub

    ''' <summary>Parameter marker: ODP.NET takes ":name" (bound in order), the other providers "@name".</summary>
    Private Function Marker(ByVal Name As String) As String
        If Dialect() = 3 Then Return ":" & Name
        Return "@" & Name
    End Function

    Private Function OpenDataTable(ByVal SQLText As String, Optional ByVal DatabaseName As String = Nothing) As DataTable
        Dim dt As New DataTable
        Using cn As DbConnection = OpenConnection(DatabaseName), cmd As DbCommand = NewCommand(cn, SQLText), r As DbDataReader = cmd.ExecuteReader()
            dt.Load(r)
        End Using
        Return dt
    End Function

    ''' <summary>
    ''' Databases on the server, one per row in column 0. MySQL is asked without a default database,
    ''' since a plain login may not open the system database. With RaiseErrors False a failure is
    ''' logged and Nothing returned.
    ''' </summary>
    Public Function GetDatabasesList(Optional ByVal IncludeSystemDatabases As Boolean = True, Optional ByVal RaiseErrors As Boolean = False) As DataTable
        Try
            Dim database As String = Nothing
            If Dialect() = 1 Then database = ""
            Dim dt As DataTable = OpenDataTable(ForDialect(Cfg.sql_GetDataBases_SQLServer, Cfg.sql_GetDatabases_MySQL, Cfg.sql_GetDatabases_PostgreSQL, Cfg.sql_GetDatabases_Oracle), database)
            If Not IncludeSystemDatabases Then
                For Each dr As DataRow In dt.Select()
                    If SystemDatabases.Contains(dr(0).ToString.ToLowerInvariant) Then dt.Rows.Remove(dr)
                Next
            End If
            Return dt
        Catch ex As Exception When Not RaiseErrors
            ReportError(ex, "GetDatabasesList")
            Return Nothing
        End Try
    End Function

    ''' <summary>The tables of Settings.Database, in a column named "Name".</summary>
    Public Function GetTables() As DataTable
        Dim dt As DataTable = OpenDataTable(ForDialect(Cfg.sql_ListTables_Simple_SQLServer, Cfg.sql_ListTables_Simple_MySQL, Cfg.sql_ListTables_Simple_PostgreSQL, "SELECT table_name AS name FROM user_tables"))
        dt.Columns(0).ColumnName = "Name"
        Return dt
    End Function

    ''' <summary>True when the table (SQL Server: any object) exists in Settings.Database.</summary>
    Public Function ObjectExists(ByVal ObjectName As String) As Boolean
        Dim sql As String = ForDialect(Cfg.sql_objectExists_SQLServer, Cfg.sql_objectExists_MySQL, Cfg.sql_objectExists_PostgreSQL, Cfg.sql_objectExists_Oracle)
        Using cn As DbConnection = OpenConnection(), cmd As DbCommand = NewCommand(cn, sql.Replace("'{database}'", Marker("database")).Replace("'{object_name}'", Marker("object_name")))
            If sql.Contains("{database}") Then AddParameter(cmd, "@database", Settings.Database)
            AddParameter(cmd, "@object_name", ObjectName)
            Return Convert.ToInt64(cmd.ExecuteScalar()) <> 0
        End Using
    End Function

    ''' <summary>Runs SQLText and returns the rows affected; with RaiseErrors False a failure is logged and -1 returned.</summary>
    Public Function ExecuteCommand(ByVal SQLText As String, Optional ByVal RaiseErrors As Boolean = True) As Long
        Try
            Using cn As DbConnection = OpenConnection(), cmd As DbCommand = NewCommand(cn, SQLText)
                Return cmd.ExecuteNonQuery()
            End Using
        Catch ex As Exception When Not RaiseErrors
            ReportError(ex, "ExecuteCommand")
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Runs each query on its own connection at the same time and returns the results in the same
    ''' order. An empty Database means Settings.Database.
    ''' </summary>
    Public Function OpenDataTableArrayAsync(ByVal SQLTextArray() As String, ByVal Database As String) As DataTable()
        If String.IsNullOrEmpty(Database) Then Database = Nothing
        Dim work As New List(Of Task(Of DataTable))
        For Each q As String In SQLTextArray
            work.Add(Task.Factory.StartNew(New Func(Of Object, DataTable)(AddressOf OpenDataTableTask), {q, Database}))
        Next
        Dim results As New List(Of DataTable)
        For Each t As Task(Of DataTable) In work
            results.Add(t.GetAwaiter().GetResult())
        Next
        Return results.ToArray
    End Function

    ''' <summary>OpenDataTable on a worker thread; State is {SQL text, database}.</summary>
    Private Function OpenDataTableTask(ByVal State As Object) As DataTable
        Dim args() As String = CType(State, String())
        Return OpenDataTable(args(0), args(1))
    End Function

#End Region

#Region "Create table and export"

    ''' <summary>
    ''' The column type for a .NET type name (e.g. "System.Int32") in the dialect of
    ''' Settings.Server_Type. Strings take MaxLength; no length (or one too long for a short type)
    ''' gives the server's long text type.
    ''' </summary>
    Public Function ConvertDataTableTypeToSQLTypeAndSize(ByVal DotNetTypeName As String, ByVal MaxLength As Integer) As StructSQLDataType
        Dim r As New StructSQLDataType
        If TypeMap.ContainsKey(DotNetTypeName) Then
            r.DataType = TypeMap(DotNetTypeName)(Dialect())
        ElseIf MaxLength > 0 AndAlso MaxLength <= {4000, 1000, Integer.MaxValue, 2000}(Dialect()) Then
            r.DataType = ForDialect("NVARCHAR", "VARCHAR", "VARCHAR", "NVARCHAR2")
            r.DataLength = MaxLength
        Else
            r.DataType = ForDialect("NVARCHAR", "LONGTEXT", "TEXT", "NCLOB")
            If Dialect() = 0 Then r.DataLength = -1
        End If
        Return r
    End Function

    Private Shared Function TypeText(ByVal t As StructSQLDataType) As String
        If t.DataLength = 0 Then Return t.DataType
        If t.DataLength < 0 Then Return t.DataType & "(MAX)"
        Return t.DataType & "(" & t.DataLength & ")"
    End Function

    Private Function QuoteName(ByVal Name As String) As String
        Dim q As String = ForDialect("[]", "``", """""", """""")
        Return q(0) & Name.Replace(q(1), q(1) & q(1)) & q(1)
    End Function

    ''' <summary>"schema.table" is quoted part by part.</summary>
    Private Function QuoteTable(ByVal Name As String) As String
        Return String.Join(".", Name.Split("."c).Select(AddressOf QuoteName))
    End Function

    Private Shared Function IdentityName(ByVal dt As DataTable) As String
        Dim name As String = "ID"
        Do While dt.Columns.Contains(name)
            name &= "_"
        Loop
        Return name
    End Function

    ''' <summary>
    ''' CREATE TABLE for dt in the dialect of Settings.Server_Type, named TableName (or dt.TableName
    ''' when empty), column types from ConvertDataTableTypeToSQLTypeAndSize. The identity column "ID"
    ''' (made unique) is the primary key. AllowNulls marks the columns NULL (else NOT NULL).
    ''' IncludeDropTable, IncludeInsertStatements, AddBatchSeparators and IfNotExists are ignored: every caller passes False.
    ''' </summary>
    Public Function ShowCreateTableSQLSyntaxFromDataTable(ByVal dt As DataTable, ByVal IncludeDropTable As Boolean, ByVal TableName As String, ByVal CreateIdentityColumn As Boolean,
                                                          ByVal IncludeInsertStatements As Boolean, ByVal AllowNulls As Boolean, ByVal AddBatchSeparators As Boolean, ByVal IfNotExists As Boolean) As String
        If String.IsNullOrEmpty(TableName) Then TableName = dt.TableName
        Dim nullText As String = " NOT NULL"
        If AllowNulls Then nullText = " NULL"
        Dim lines As New List(Of String)
        If CreateIdentityColumn Then lines.Add(QuoteName(IdentityName(dt)) & " " & ForDialect("INT IDENTITY(1,1)", "INT AUTO_INCREMENT", "SERIAL", "NUMBER GENERATED BY DEFAULT AS IDENTITY") & " PRIMARY KEY")
        For Each c As DataColumn In dt.Columns
            lines.Add(QuoteName(c.ColumnName) & " " & TypeText(ConvertDataTableTypeToSQLTypeAndSize(c.DataType.FullName, c.MaxLength)) & nullText)
        Next
        Return "CREATE TABLE " & QuoteTable(TableName) & " (" & vbCrLf & "    " & String.Join("," & vbCrLf & "    ", lines) & vbCrLf & ")"
    End Function

    ''' <summary>Rows per INSERT: SQL Server takes at most 2100 parameters and 1000 rows, Oracle one row.</summary>
    Private Function RowsPerBatch(ByVal BatchSize As Integer, ByVal ColumnCount As Integer) As Integer
        Dim most As Integer = 1000
        If Dialect() = 3 Then most = 1
        Return Math.Max(1, Math.Min(Math.Min(BatchSize, most), 2000 \ Math.Max(1, ColumnCount)))
    End Function

    Private Function InsertHead(ByVal dt As DataTable, ByVal TableName As String) As String
        Dim names As New List(Of String)
        For Each c As DataColumn In dt.Columns
            names.Add(QuoteName(c.ColumnName))
        Next
        Return "INSERT INTO " & QuoteTable(TableName) & " (" & String.Join(", ", names) & ") VALUES "
    End Function

    ''' <summary>INSERT statements with the values written out as literals: text for the user, never executed here.</summary>
    Private Function InsertStatementText(ByVal dt As DataTable, ByVal TableName As String, ByVal BatchSize As Integer) As String
        Dim rows() As DataRow = dt.Select()
        Dim perBatch As Integer = RowsPerBatch(BatchSize, dt.Columns.Count)
        Dim sql As New StringBuilder
        For first As Integer = 0 To rows.Length - 1 Step perBatch
            Dim values As New List(Of String)
            For Each r As DataRow In rows.Skip(first).Take(perBatch)
                values.Add("(" & String.Join(", ", r.ItemArray.Select(AddressOf SqlLiteral)) & ")")
            Next
            sql.Append(InsertHead(dt, TableName)).Append(vbCrLf & "    ").Append(String.Join("," & vbCrLf & "    ", values)).AppendLine(";")
        Next
        Return sql.ToString
    End Function

    Private Function SqlLiteral(ByVal Value As Object) As String
        If Value Is Nothing OrElse IsDBNull(Value) Then Return "NULL"
        Dim code As TypeCode = Type.GetTypeCode(Value.GetType)
        If code = TypeCode.Boolean AndAlso CBool(Value) Then Return ForDialect("1", "TRUE", "TRUE", "1")
        If code = TypeCode.Boolean Then Return ForDialect("0", "FALSE", "FALSE", "0")
        If code >= TypeCode.SByte AndAlso code <= TypeCode.Decimal Then Return Convert.ToString(Value, CultureInfo.InvariantCulture)
        If code = TypeCode.DateTime AndAlso Dialect() = 3 Then Return "TIMESTAMP '" & CDate(Value).ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture) & "'"
        If code = TypeCode.DateTime Then Return "'" & CDate(Value).ToString("yyyy-MM-ddTHH:mm:ss.fff", CultureInfo.InvariantCulture) & "'"
        Dim text As String = Convert.ToString(Value, CultureInfo.InvariantCulture).Replace("'", "''")
        If Dialect() = 1 Then text = text.Replace("\", "\\")
        Return ForDialect("N'", "'", "'", "'") & text & "'"
    End Function

    ''' <summary>
    ''' Copies dt into the table dt.TableName: drops it first when DropTable and it exists, creates it
    ''' (CreateTable) when missing, else truncates it when TruncateTable, else appends. Rows go in
    ''' batches of multi-row INSERTs whose values are parameters; BulkCopyProgressChanged follows
    ''' each batch when ReportProgress. Setting CancelRequested stops before the next batch and
    ''' raises CancelRequestAccepted. InsertStatementOnly writes the INSERT text to
    ''' LastInsertStatement instead and touches no server. Returns the rows inserted (or written).
    ''' </summary>
    Public Function ExportMemoryDataTableToServer(ByVal dt As DataTable, ByVal TruncateTable As Boolean, ByVal CreateTable As Boolean, ByVal DropTable As Boolean, ByVal BatchSize As Integer,
                                                  ByVal CreateIdentityColumn As Boolean, ByVal InsertStatementOnly As Boolean, ByVal ReportProgress As Boolean) As Long
        CancelRequested = False
        Dim rows() As DataRow = dt.Select()
        Dim table As String = dt.TableName
        If InsertStatementOnly Then
            _LastInsertStatement = InsertStatementText(dt, table, BatchSize)
            Return rows.Length
        End If
        Dim exists As Boolean = ObjectExists(table)
        Dim perBatch As Integer = RowsPerBatch(BatchSize, dt.Columns.Count)
        Dim inserted As Long = 0
        Using cn As DbConnection = OpenConnection()
            If exists AndAlso DropTable Then
                NewCommand(cn, "DROP TABLE " & QuoteTable(table)).ExecuteNonQuery()
                exists = False
            End If
            If Not exists Then
                If Not CreateTable Then Throw New InvalidOperationException("Table " & table & " does not exist.")
                NewCommand(cn, ShowCreateTableSQLSyntaxFromDataTable(dt, False, table, CreateIdentityColumn, False, True, False, False)).ExecuteNonQuery()
            ElseIf TruncateTable Then
                NewCommand(cn, "TRUNCATE TABLE " & QuoteTable(table)).ExecuteNonQuery()
            End If
            For first As Integer = 0 To rows.Length - 1 Step perBatch
                If CancelRequested Then
                    RaiseEvent CancelRequestAccepted("ExportMemoryDataTableToServer", "export cancelled after " & inserted & " of " & rows.Length & " rows")
                    Exit For
                End If
                Dim batch() As DataRow = rows.Skip(first).Take(perBatch).ToArray
                Using cmd As DbCommand = NewCommand(cn, "")
                    Dim values As New List(Of String)
                    For r As Integer = 0 To batch.Length - 1
                        Dim markers As New List(Of String)
                        For c As Integer = 0 To dt.Columns.Count - 1
                            markers.Add(Marker("p" & r & "_" & c))
                            AddParameter(cmd, "@p" & r & "_" & c, batch(r)(c))
                        Next
                        values.Add("(" & String.Join(", ", markers) & ")")
                    Next
                    cmd.CommandText = InsertHead(dt, table) & String.Join(", ", values)
                    cmd.ExecuteNonQuery()
                End Using
                inserted += batch.Length
                If ReportProgress Then RaiseEvent BulkCopyProgressChanged(table, inserted, rows.Length)
            Next
        End Using
        Return inserted
    End Function

    ''' <summary>
    ''' Estimated size of the table's values as UTF-8 text: all rows when CountAllRows, else the
    ''' first SampleRows rows scaled up to the row count.
    ''' </summary>
    Public Function GetDatatableSizeInBytes(ByVal dt As DataTable, ByVal CountAllRows As Boolean, ByVal SampleRows As Integer) As Double
        Dim rows() As DataRow = dt.Select()
        If rows.Length = 0 Then Return 0
        Dim sample As Integer = rows.Length
        If Not CountAllRows Then sample = Math.Min(rows.Length, Math.Max(1, SampleRows))
        Dim bytes As Double = 0
        For Each r As DataRow In rows.Take(sample)
            For Each v As Object In r.ItemArray
                bytes = bytes + Encoding.UTF8.GetByteCount(Convert.ToString(v, CultureInfo.InvariantCulture))
            Next
        Next
        Return Math.Round(bytes * rows.Length / sample)
    End Function

#End Region

    ''' <summary>
    ''' Reads a connection token: base64 of UTF-8 text "Name=Value;Name=Value" (connection-string
    ''' quoting) whose names are SQLLibConnectionSettings properties; enums take a member name or
    ''' number. Names left out keep their defaults.
    ''' </summary>
    Public Function DeSerializeSettingsFromBase64(ByVal Token As String) As SQLLibConnectionSettings
        Dim s As New SQLLibConnectionSettings
        Dim b As New DbConnectionStringBuilder With {.ConnectionString = Encoding.UTF8.GetString(Convert.FromBase64String(Token))}
        For Each key As String In b.Keys
            Dim p As PropertyInfo = GetType(SQLLibConnectionSettings).GetProperty(key, BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase)
            If p Is Nothing Then Throw New FormatException("Unknown setting in connection token: " & key)
            If p.PropertyType.IsEnum Then
                p.SetValue(s, [Enum].Parse(p.PropertyType, CStr(b(key)), True))
            Else
                p.SetValue(s, Convert.ChangeType(b(key), p.PropertyType, CultureInfo.InvariantCulture))
            End If
        Next
        Return s
    End Function

    Public Sub ReportError(ByVal ex As Exception, Optional ByVal MoreInfo As String = "", Optional ByVal Severity As DLLogger.LogSeverity_Enum = DLLogger.LogSeverity_Enum.LogSeverity_Error)
        Dim msg As String = "[SqlLib] " & MoreInfo & ": " & ex.Message
        If LoggerObject Is Nothing Then
            Console.WriteLine(msg)
        Else
            LoggerObject.WriteToLog(msg, Severity, "SqlLib")
        End If
    End Sub

End Class
End Namespace
