<System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "10.0.0.0")> _
Public NotInheritable Class SQLLibConfig
    Inherits Global.System.Configuration.ApplicationSettingsBase

    Private Shared defaultInstance As SQLLibConfig = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New SQLLibConfig), SQLLibConfig)

    Public Shared ReadOnly Property [Default]() As SQLLibConfig
        Get
            Return defaultInstance
        End Get
    End Property

    <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Driver={SQL Server}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ";Server={ServerName}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ";Database={DatabaseName}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ";Uid={Username}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ";Pwd={Password};{Protocol}")> _
    Public ReadOnly Property SQLConnString_ODBC() As String
        Get
            Return CType(Me("SQLConnString_ODBC"), String)
        End Get
    End Property

    <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Provider=SQLOLEDB" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ";Data Source={ServerName}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ";Initial Catalog={DatabaseName}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ";User ID={Username}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ";Password={Password};Persist Security Info=True" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ";{Protocol}")> _
    Public ReadOnly Property SQLConnString_OLEDB_SQLAuthentication() As String
        Get
            Return CType(Me("SQLConnString_OLEDB_SQLAuthentication"), String)
        End Get
    End Property

    <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Provider=SQLOLEDB.1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ";Data Source={ServerName}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ";Initial Catalog={DatabaseName}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ";User ID={Username}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ";Password={Password};Persist Security Info=True" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ";{Protocol}")> _
    Public ReadOnly Property SQLConnString_OLEDB_1() As String
        Get
            Return CType(Me("SQLConnString_OLEDB_1"), String)
        End Get
    End Property

    <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Provider=SQLNCLI" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ";Server={ServerName}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ";Database={DatabaseName}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ";UID={Username}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ";PWD={Password};{Protocol}")> _
    Public ReadOnly Property SQLConnString_OLEDB_2005_SQLAuthentication() As String
        Get
            Return CType(Me("SQLConnString_OLEDB_2005_SQLAuthentication"), String)
        End Get
    End Property

    <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Data Source={ServerName};Initial Catalog={DatabaseName};User Id={Username};Passwor" & _
        "d={Password};{Protocol};{Mars};{Timeout};{Encrypt}")> _
    Public ReadOnly Property SQLConnString_DotNet_SQLAuthentication() As String
        Get
            Return CType(Me("SQLConnString_DotNet_SQLAuthentication"), String)
        End Get
    End Property

    <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Data Source={ServerName};Initial Catalog={DatabaseName};Trusted_Connection=True;{Pr" & _
        "otocol};{Mars};{Timeout};{Encrypt}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))> _
    Public ReadOnly Property SQLConnString_DotNet_TrustedAuthentication() As String
        Get
            Return CType(Me("SQLConnString_DotNet_TrustedAuthentication"), String)
        End Get
    End Property

    <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Provider=Microsoft.Jet.OLEDB.4.0;;" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Data Source={DatabaseName};" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Password={Password};" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Jet OLEDB:Database Password={Password}Mode=Share Deny None")> _
    Public ReadOnly Property AccessConnString_OleDb() As String
        Get
            Return CType(Me("AccessConnString_OleDb"), String)
        End Get
    End Property

    <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Driver={Microsoft Access Driver (*.mdb)};" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Dbq={DatabaseName};")> _
    Public ReadOnly Property AccessConnString_Odbc() As String
        Get
            Return CType(Me("AccessConnString_Odbc"), String)
        End Get
    End Property

    <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Server={ServerName};Database={DatabaseName};Uid={Username};Pwd={Password};")> _
    Public ReadOnly Property SQLConnString_MySQL_Connector() As String
        Get
            Return CType(Me("SQLConnString_MySQL_Connector"), String)
        End Get
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("SELECT name AS DBName FROM master..sysdatabases")> _
    Public Property sql_GetDataBases_SQLServer() As String
        Get
            Return CType(Me("sql_GetDataBases_SQLServer"), String)
        End Get
        Set(ByVal value As String)
            Me("sql_GetDataBases_SQLServer") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("SHOW DATABASES;")> _
    Public Property sql_GetDatabases_MySQL() As String
        Get
            Return CType(Me("sql_GetDatabases_MySQL"), String)
        End Get
        Set(ByVal value As String)
            Me("sql_GetDatabases_MySQL") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Driver={MySQL ODBC 5.1 Driver};Server={ServerName};Database={DatabaseName};User={User" & _
        "name}; Password={Password};Option=3;")> _
    Public Property SQLConnString_MySQL_Provider() As String
        Get
            Return CType(Me("SQLConnString_MySQL_Provider"), String)
        End Get
        Set(ByVal value As String)
            Me("SQLConnString_MySQL_Provider") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("SELECT SERVERPROPERTY('productversion') AS SQLVersion, SERVERPROPERTY ('productlevel" & _
        "') AS SQLServicePack, SERVERPROPERTY ('edition') AS SQLEdition")> _
    Public Property sql_GetVersion_SQLServer() As String
        Get
            Return CType(Me("sql_GetVersion_SQLServer"), String)
        End Get
        Set(ByVal value As String)
            Me("sql_GetVersion_SQLServer") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Provider=MSOLAP;Data Source={ServerName};Initial Catalog={DatabaseName};User Id={Userna" & _
        "me};Password={Password};")> _
    Public Property SQLConnString_OLAP_OLEDB() As String
        Get
            Return CType(Me("SQLConnString_OLAP_OLEDB"), String)
        End Get
        Set(ByVal value As String)
            Me("SQLConnString_OLAP_OLEDB") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("select REPLACE(sc.name + '.' + st.name ,'dbo.','') as name" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "from sys.tables st " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "LEFT JOIN sys.schemas sc ON st.schema_id=sc.schema_id" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "order by st.name" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))> _
    Public Property sql_ListTables_Simple_SQLServer() As String
        Get
            Return CType(Me("sql_ListTables_Simple_SQLServer"), String)
        End Get
        Set(ByVal value As String)
            Me("sql_ListTables_Simple_SQLServer") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("select * from sys.objects WHERE type_desc={object_type}")> _
    Public Property sql_ListObjects_SQLServer() As String
        Get
            Return CType(Me("sql_ListObjects_SQLServer"), String)
        End Get
        Set(ByVal value As String)
            Me("sql_ListObjects_SQLServer") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("SELECT @@VERSION")> _
    Public Property sql_GetVersion_MySQL() As String
        Get
            Return CType(Me("sql_GetVersion_MySQL"), String)
        End Get
        Set(ByVal value As String)
            Me("sql_GetVersion_MySQL") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("SELECT ISNULL(object_id('{object_name}'),0)")> _
    Public Property sql_objectExists_SQLServer() As String
        Get
            Return CType(Me("sql_objectExists_SQLServer"), String)
        End Get
        Set(ByVal value As String)
            Me("sql_objectExists_SQLServer") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("SELECT COUNT(1) FROM information_schema.`TABLES` WHERE table_schema = '{database}' AN" & _
        "D table_name = '{object_name}';")> _
    Public Property sql_objectExists_MySQL() As String
        Get
            Return CType(Me("sql_objectExists_MySQL"), String)
        End Get
        Set(ByVal value As String)
            Me("sql_objectExists_MySQL") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("SHOW TABLES;")> _
    Public Property sql_ListTables_Simple_MySQL() As String
        Get
            Return CType(Me("sql_ListTables_Simple_MySQL"), String)
        End Get
        Set(ByVal value As String)
            Me("sql_ListTables_Simple_MySQL") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("SELECT * FROM information_schema.`TABLES` WHERE table_schema = '{database}'")> _
    Public Property sql_ListTables_Full_MySQL() As String
        Get
            Return CType(Me("sql_ListTables_Full_MySQL"), String)
        End Get
        Set(ByVal value As String)
            Me("sql_ListTables_Full_MySQL") = value
        End Set
    End Property

    <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Provider=SQLNCLI10" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ";Server={ServerName}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ";Database={DatabaseName}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ";UID={Username}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ";PWD={Password};{Protocol}")> _
    Public ReadOnly Property SQLConnString_OLEDB_2008_SQLAuthentication() As String
        Get
            Return CType(Me("SQLConnString_OLEDB_2008_SQLAuthentication"), String)
        End Get
    End Property

    <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("SELECT '{db_name}' AS DatabaseName, " & vbCrLf & _
        "CAST(so.name AS VARCHAR(500)) COLLATE Latin1_General_CI_AI AS [name], " & vbCrLf & _
        "CAST(ss.name AS VARCHAR(500)) COLLATE Latin1_General_CI_AI AS [Schema], " & vbCrLf & _
        "so.type_desc, create_date, modify_date" & vbCrLf & _
        vbTab & "FROM {db_name}.sys.objects so" & vbTab & vbCrLf & _
        vbTab & "INNER JOIN {db_name}.sys.schemas ss ON ss.[schema_id] = so.[schema_id]" & vbCrLf & _
        vbTab & "LEFT JOIN {db_name}.sys.sql_modules sm ON so.object_id=sm.object_id" & vbCrLf & _
        vbTab & "WHERE " & vbCrLf & _
        vbTab & vbTab & "{object_type_filter}" & vbCrLf & _
        vbTab & "AND" & vbCrLf & _
        vbTab & "(" & vbCrLf & _
        vbTab & vbTab & "so.name like '{search_string}'" & vbCrLf & _
        vbTab & "OR" & vbCrLf & _
        vbTab & vbTab & "1=0" & vbCrLf & _
        vbTab & ")" & vbCrLf & _
        vbTab & "-- sm.definition LIKE '{search_string}'" & vbCrLf & _
        vbTab & vbTab & vbCrLf)> _
    Public ReadOnly Property sql_SearchString_Template_Basic_SQLServer() As String
        Get
            Return CType(Me("sql_SearchString_Template_Basic_SQLServer"), String)
        End Get
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("-- Using same output fields as SQL Server (for now..)" & vbCrLf & _
        "(SELECT " & vbCrLf & _
        vbTab & " '{db_name}' AS DatabaseName," & vbCrLf & _
        vbTab & "TABLE_NAME AS `Name`" & vbCrLf & _
        vbTab & ",TABLE_TYPE AS `type_desc`" & vbCrLf & _
        vbTab & ",CREATE_TIME AS `create_date`" & vbCrLf & _
        vbTab & ",UPDATE_TIME AS `modify_date`" & vbCrLf & _
        " FROM `information_schema`.tables  " & vbCrLf & _
        " WHERE TABLE_SCHEMA = '{db_name}'" & vbCrLf & _
        " AND TABLE_NAME like '{search_string}')  " & vbCrLf & _
        " UNION" & vbCrLf & _
        "  (SELECT  " & vbCrLf & _
        vbTab & " '{db_name}' AS DatabaseName," & vbCrLf & _
        "   ROUTINE_NAME AS `Name`" & vbCrLf & _
        vbTab & ",ROUTINE_TYPE AS `type_desc`" & vbCrLf & _
        "  " & vbTab & ",CREATED AS `create_date`" & vbCrLf & _
        "   ,LAST_ALTERED AS `modify_date`" & vbCrLf & _
        "  FROM `information_schema`.ROUTINES " & vbCrLf & _
        "  WHERE ROUTINE_SCHEMA = '{db_name}'  " & vbCrLf & _
        "  AND ROUTINE_NAME like '{search_string}')  " & vbCrLf & _
        "  ORDER BY `Name`;")> _
    Public Property sql_SearchString_Template_Basic_MySQL() As String
        Get
            Return CType(Me("sql_SearchString_Template_Basic_MySQL"), String)
        End Get
        Set(ByVal value As String)
            Me("sql_SearchString_Template_Basic_MySQL") = value
        End Set
    End Property

    <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("SELECT '{db_name}' AS [Database], AVG(CAST(CHECKSUM(name) AS BIGINT)) AS ObjectChecksum F" & _
        "ROM {db_name}.sys.objects (NOLOCK)")> _
    Public ReadOnly Property sql_ObjectsChecksum_SqlServer() As String
        Get
            Return CType(Me("sql_ObjectsChecksum_SqlServer"), String)
        End Get
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("----- 2005 Version" & vbCrLf & _
        "WITH A AS (" & vbCrLf & _
        "SELECT" & vbCrLf & _
        vbTab & "MIN(os.physical_memory_in_bytes/1024/1024) AS OS_physical_memory_in_mb" & vbCrLf & _
        vbTab & ",MIN(mem.OS_free_physical_memory_in_mb) AS OS_free_physical_memory_in_mb" & vbCrLf & _
        vbTab & ",MIN(mem.OS_free_physical_memory_in_PR) AS OS_free_physical_memory_in_PR" & vbCrLf & _
        vbTab & ",CASE  -- If ""no limit"" (2147483647) - set value to machine's total memory" & vbCrLf & _
        vbTab & vbTab & "WHEN MIN(config.SQL_Server_maximum)=2147483647 THEN MIN(os.physical_memory_in_bytes/1024/1024) " & vbCrLf & _
        vbTab & vbTab & "ELSE CAST(MIN(config.SQL_Server_maximum) AS BIGINT) " & vbCrLf & _
        vbTab & vbTab & "END AS SQL_Maximum_memory_mb" & vbCrLf & _
        vbTab & ",CASE " & vbCrLf & _
        vbTab & vbTab & "WHEN SUM(virtual_memory_committed_kb)/1024<=MIN(config.SQL_Server_maximum) THEN SUM(virtual_memory_committed_kb)/1024 " & vbCrLf & _
        vbTab & vbTab & "ELSE CAST(MIN(config.SQL_Server_maximum) AS BIGINT)" & vbCrLf & _
        vbTab & "END AS SQL_Total_committed_mb" & vbCrLf & _
        vbTab & "-- ^^ Using a trick to make sure the commited value is not higher than the max-config value. This happens sometimes with a small difference" & vbCrLf & _
        vbTab & "-- ^^ We want to keep it the same for the % calc below" & vbCrLf & _
        vbCrLf & _
        "FROM" & vbCrLf & _
        vbTab & "sys.dm_os_memory_clerks" & vbCrLf & _
        "CROSS JOIN sys.dm_os_sys_info os" & vbCrLf & _
        "CROSS JOIN (" & vbCrLf & _
        vbTab & vbTab & vbTab & "SELECT" & vbCrLf & _
        vbTab & vbTab & vbTab & vbTab & "cfg.value_in_use AS SQL_Server_maximum" & vbCrLf & _
        vbTab & vbTab & vbTab & "FROM" & vbCrLf & _
        vbTab & vbTab & vbTab & vbTab & "sys.configurations AS cfg" & vbCrLf & _
        vbTab & vbTab & vbTab & "WHERE" & vbCrLf & _
        vbTab & vbTab & vbTab & vbTab & "[Name]='max server memory (MB)'" & vbCrLf & _
        vbTab & ") AS config" & vbCrLf & _
        "CROSS JOIN" & vbCrLf & _
        vbTab & "(" & vbCrLf & _
        vbTab & "SELECT CAST(-1 AS BIGINT) AS OS_free_physical_memory_in_mb, CAST(-1 AS BIGINT) AS OS_free_physical_memory_in_PR " & vbCrLf & _
        vbTab & vbCrLf & _
        vbTab & ") AS mem" & vbCrLf & _
        ") " & vbCrLf & _
        "SELECT " & vbCrLf & _
        vbTab & "A.OS_physical_memory_in_mb " & vbCrLf & _
        vbTab & ",A.OS_free_physical_memory_in_mb" & vbCrLf & _
        vbTab & ",A.OS_free_physical_memory_in_PR" & vbCrLf & _
        vbTab & ",A.SQL_Maximum_memory_mb" & vbCrLf & _
        vbTab & ",A.SQL_Total_committed_mb" & vbCrLf & _
        vbTab & ",(A.SQL_Total_committed_mb*100)/A.SQL_Maximum_memory_mb AS SQL_Memory_commited_PR" & vbCrLf & _
        vbTab & ",(A.SQL_Maximum_memory_mb*100)/A.OS_physical_memory_in_mb AS OS_SQL_Memory_ratio_PR" & vbCrLf & _
        vbTab & "FROM A;" & vbCrLf & _
        vbCrLf)> _
    Public Property sql_memoryinfo_SQLServer_2005() As String
        Get
            Return CType(Me("sql_memoryinfo_SQLServer_2005"), String)
        End Get
        Set(ByVal value As String)
            Me("sql_memoryinfo_SQLServer_2005") = value
        End Set
    End Property

    <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("SELECT MIN(row_count) AS row_count from sys.dm_db_partition_stats WHERE [object_id] =" & _
        " object_id('{object_name}')")> _
    Public ReadOnly Property sql_rowcount_table_quick_SQLServer() As String
        Get
            Return CType(Me("sql_rowcount_table_quick_SQLServer"), String)
        End Get
    End Property

    <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("SELECT COUNT(1) AS row_count FROM {object_name}")> _
    Public ReadOnly Property sql_rowcount_table_regular_SQLServer() As String
        Get
            Return CType(Me("sql_rowcount_table_regular_SQLServer"), String)
        End Get
    End Property

    <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("SELECT COUNT(1) AS row_count FROM ({object_name}) A")> _
    Public ReadOnly Property sql_rowcount_tablequery_SQLServer() As String
        Get
            Return CType(Me("sql_rowcount_tablequery_SQLServer"), String)
        End Get
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("----- 2008+ Version" & vbCrLf & _
        "WITH A AS (" & vbCrLf & _
        "SELECT" & vbCrLf & _
        vbTab & "MIN(os.physical_memory_in_bytes/1024/1024) AS OS_physical_memory_in_mb" & vbCrLf & _
        vbTab & ",MIN(mem.OS_free_physical_memory_in_mb) AS OS_free_physical_memory_in_mb" & vbCrLf & _
        vbTab & ",MIN(mem.OS_free_physical_memory_in_PR) AS OS_free_physical_memory_in_PR" & vbCrLf & _
        vbTab & ",CASE  -- If ""no limit"" (2147483647) - set value to machine's total memory" & vbCrLf & _
        vbTab & vbTab & "WHEN MIN(config.SQL_Server_maximum)=2147483647 THEN MIN(os.physical_memory_in_bytes/1024/1024) " & vbCrLf & _
        vbTab & vbTab & "ELSE CAST(MIN(config.SQL_Server_maximum) AS BIGINT) " & vbCrLf & _
        vbTab & vbTab & "END AS SQL_Maximum_memory_mb" & vbCrLf & _
        vbTab & ",CASE " & vbCrLf & _
        vbTab & vbTab & "WHEN SUM(virtual_memory_committed_kb)/1024<=MIN(config.SQL_Server_maximum) THEN SUM(virtual_memory_committed_kb)/1024 " & vbCrLf & _
        vbTab & vbTab & "ELSE CAST(MIN(config.SQL_Server_maximum) AS BIGINT)" & vbCrLf & _
        vbTab & "END AS SQL_Total_committed_mb" & vbCrLf & _
        vbTab & "-- ^^ Using a trick to make sure the commited value is not higher than the max-config value. This happens sometimes with a small difference" & vbCrLf & _
        vbTab & "-- ^^ We want to keep it the same for the % calc below" & vbCrLf & _
        vbCrLf & _
        "FROM" & vbCrLf & _
        vbTab & "sys.dm_os_memory_clerks" & vbCrLf & _
        "CROSS JOIN sys.dm_os_sys_info os" & vbCrLf & _
        "CROSS JOIN (" & vbCrLf & _
        vbTab & vbTab & vbTab & "SELECT" & vbCrLf & _
        vbTab & vbTab & vbTab & vbTab & "cfg.value_in_use AS SQL_Server_maximum" & vbCrLf & _
        vbTab & vbTab & vbTab & "FROM" & vbCrLf & _
        vbTab & vbTab & vbTab & vbTab & "sys.configurations AS cfg" & vbCrLf & _
        vbTab & vbTab & vbTab & "WHERE" & vbCrLf & _
        vbTab & vbTab & vbTab & vbTab & "[Name]='max server memory (MB)'" & vbCrLf & _
        vbTab & ") AS config" & vbCrLf & _
        "CROSS JOIN" & vbCrLf & _
        vbTab & "(" & vbCrLf & _
        vbTab & "SELECT mem.available_physical_memory_kb/1024 AS OS_free_physical_memory_in_mb, (mem.available_physical_memory_kb*100/mem.total_physical_memory_kb) AS OS_free_physical_memory_in_PR " & vbCrLf & _
        vbTab & "FROM sys.dm_os_sys_memory mem" & vbCrLf & _
        vbTab & ") AS mem" & vbCrLf & _
        ") " & vbCrLf & _
        "SELECT " & vbCrLf & _
        vbTab & "A.OS_physical_memory_in_mb " & vbCrLf & _
        vbTab & ",A.OS_free_physical_memory_in_mb" & vbCrLf & _
        vbTab & ",A.OS_free_physical_memory_in_PR" & vbCrLf & _
        vbTab & ",A.SQL_Maximum_memory_mb" & vbCrLf & _
        vbTab & ",A.SQL_Total_committed_mb" & vbCrLf & _
        vbTab & ",(A.SQL_Total_committed_mb*100)/A.SQL_Maximum_memory_mb AS SQL_Memory_commited_PR" & vbCrLf & _
        vbTab & ",(A.SQL_Maximum_memory_mb*100)/A.OS_physical_memory_in_mb AS OS_SQL_Memory_ratio_PR" & vbCrLf & _
        vbTab & "FROM A;")> _
    Public Property sql_memoryinfo_SQLServer_2008() As String
        Get
            Return CType(Me("sql_memoryinfo_SQLServer_2008"), String)
        End Get
        Set(ByVal value As String)
            Me("sql_memoryinfo_SQLServer_2008") = value
        End Set
    End Property

    <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Provider=SQLOLEDB" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ";Data Source={ServerName}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ";Initial Catalog={DatabaseName}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ";Integrated Security=SSPI" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ";Persist Security Info=Tru" & _
        "e" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ";{Protocol}")> _
    Public ReadOnly Property SQLConnString_OLEDB_TrustedAuthentication() As String
        Get
            Return CType(Me("SQLConnString_OLEDB_TrustedAuthentication"), String)
        End Get
    End Property

    <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Provider=SQLNCLI10" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ";Server={ServerName}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ";Database={DatabaseName}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ";integrated Security=SSPI" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ";{Protocol}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "")> _
    Public ReadOnly Property SQLConnString_OLEDB_2008_TrustedAuthentication() As String
        Get
            Return CType(Me("SQLConnString_OLEDB_2008_TrustedAuthentication"), String)
        End Get
    End Property

    <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Provider=SQLNCLI" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ";Server={ServerName}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ";Database={DatabaseName}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ";integrated Security=SSPI" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ";{Protocol}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "")> _
    Public ReadOnly Property SQLConnString_OLEDB_2005_TrustedAuthentication() As String
        Get
            Return CType(Me("SQLConnString_OLEDB_2005_TrustedAuthentication"), String)
        End Get
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("SELECT a.*" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "FROM OPENROWSET('{Provider}', '{ConnectionString}'," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "     'SELECT 1 AS OK " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "      ') AS a;")> _
    Public Property sql_openrowset_test() As String
        Get
            Return CType(Me("sql_openrowset_test"), String)
        End Get
        Set(ByVal value As String)
            Me("sql_openrowset_test") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("declare @c1 INT, @c2 INT, @d1 DATETIME, @d2 DATETIME, @ms INT" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "begin        " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & vbTab & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & vbTab & "SELECT @c1 = @@CPU_BUSY, @d1 = GETDATE()" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & vbTab & "WA" & _
        "ITFOR DELAY '0:00:01.000'" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & vbTab & "SELECT @c2 = @@CPU_BUSY, @d2 = GETDATE()" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & vbTab & "SELECT @ms = DA" & _
        "TEDIFF(ms,@d1, @d2)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & vbTab & "SELECT ROUND((@c2-@c1)*(1000/CAST(@ms AS FLOAT)),2) AS [cpu]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "end" & vbTab & " ")> _
    Public Property sql_cpu_SQLServer() As String
        Get
            Return CType(Me("sql_cpu_SQLServer"), String)
        End Get
        Set(ByVal value As String)
            Me("sql_cpu_SQLServer") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("/*" & vbCrLf & _
        "This script provides helpful information on table rows/size for selected database" & vbCrLf & _
        "Modified on 7/2/2010 by Dan" & vbCrLf & _
        "Modified on 2/6/2010 by Dan - merged with table_rank" & vbCrLf & _
        "Modified on 1/8/2011 by Dan - Added last_update, better date for Excel compatibility" & vbCrLf & _
        "Fixed avg size per row on 25/05/2010 by Dan" & vbCrLf & _
        "Modified on 8/1/2012 by Dan - Added table size out of total DB size (using 2 derived q's)" & vbCrLf & _
        "Modified on 9/1/2012 by Dan - Supporting schema names (well, about 80%)" & vbCrLf & _
        "10/01/2012, Dan, Fixed div/0 error in some cases... Pushed into sqlLib" & vbCrLf & _
        vbCrLf & _
        "Note regarding (missing) filegroups" & vbCrLf & _
        "Table may belong to multiple filegroups, and since we want to display 1 line per table, filegroup may be misleading" & vbCrLf & _
        "*/" & vbCrLf & _
        "DECLARE @t Table ( tableName varchar(2000)," & vbCrLf & _
        "    numberofRows varchar(100)," & vbCrLf & _
        "    reservedSize varchar(50), -- TOTAL" & vbCrLf & _
        "    dataSize varchar(50), -- 1" & vbCrLf & _
        "    indexSize varchar(50), -- 2" & vbCrLf & _
        "    unusedSize varchar(50), -- 3 : 1+2+3 = TOTAL" & vbCrLf & _
        "    create_date SMALLDATETIME," & vbCrLf & _
        "    modify_date SMALLDATETIME" & vbCrLf & _
        ")" & vbCrLf & _
        vbCrLf & _
        vbTab & "-- Note: special (i mean, VERY special) table names may cause problem. can be recreated on my local Sandbox database." & vbCrLf & _
        vbTab & "INSERT INTO @t (tableName,numberofRows,reservedSize,dataSize,indexSize,unusedSize) " & vbCrLf & _
        vbTab & "-- EXEC sp_MSforeachtable @command1=""EXEC sp_spaceused  (SELECT QUOTENAME(?,''''))"";" & vbCrLf & _
        vbTab & "-- EXEC sp_MSforeachtable @command1=""EXEC sp_spaceused  (SELECT QUOTENAME('?'))"";" & vbCrLf & _
        vbTab & "EXEC sp_MSforeachtable @command1=""EXEC sp_spaceused '?'"";" & vbCrLf & _
        vbTab & vbCrLf & _
        vbTab & "--select quotename('[,-./0123456789:;<=>?@ABCDEFGHIJKLMNOPQRSTUVWXYZ[\]]^_`abcdefghijklmn]')" & vbCrLf & _
        vbCrLf & _
        vbTab & vbCrLf & _
        vbTab & "UPDATE @t SET create_date=st.create_date, modify_date=st.modify_date " & vbCrLf & _
        vbTab & "FROM @t t" & vbCrLf & _
        vbTab & "INNER JOIN sys.tables st ON t.tablename=st.name;" & vbCrLf & _
        vbTab & vbCrLf & _
        vbTab & "-- Temporary workaround to support schemas:" & vbCrLf & _
        vbTab & "-- sp_spaceused does not support schemas, which means it cannot be used" & vbCrLf & _
        vbTab & "-- for now, I will keep using it but will update the schema." & vbCrLf & _
        vbTab & "-- If a table appears in more than one schema, name will appear [n] times with the same size data" & vbCrLf & _
        vbTab & "-- Dan, Jan 2012" & vbCrLf & _
        vbCrLf & _
        "/*Combined with Rank*/" & vbCrLf & _
        vbTab & "DECLARE @tRank TABLE (table_name VARCHAR(1000), last_update SMALLDATETIME, table_rank_read BIGINT, table_rank_write BIGINT, table_rank_overall BIGINT);" & vbCrLf & _
        vbTab & "WITH AllDates AS" & vbCrLf & _
        vbTab & "(" & vbCrLf & _
        vbTab & vbTab & vbTab & "SELECT " & vbCrLf & _
        vbTab & vbTab & vbTab & "object_name(object_id) AS table_name," & vbCrLf & _
        vbTab & vbTab & vbTab & "last_user_seek AS gen_date" & vbCrLf & _
        vbTab & vbTab & vbTab & "from sys.dm_db_index_usage_stats" & vbCrLf & _
        vbTab & vbTab & vbTab & "WHERE database_id=db_id() AND object_id>100 AND OBJECTPROPERTY(object_id,'ISTABLE')=1" & vbCrLf & _
        vbTab & vbTab & "UNION" & vbCrLf & _
        vbTab & vbTab & vbTab & "SELECT " & vbCrLf & _
        vbTab & vbTab & vbTab & "object_name(object_id) AS table_name," & vbCrLf & _
        vbTab & vbTab & vbTab & "last_user_scan AS gen_date" & vbCrLf & _
        vbTab & vbTab & vbTab & "from sys.dm_db_index_usage_stats" & vbCrLf & _
        vbTab & vbTab & vbTab & "WHERE database_id=db_id() AND object_id>100 AND OBJECTPROPERTY(object_id,'ISTABLE')=1" & vbCrLf & _
        vbTab & vbTab & vbTab & vbCrLf & _
        vbTab & vbTab & "UNION" & vbCrLf & _
        vbTab & vbTab & vbTab & "SELECT " & vbCrLf & _
        vbTab & vbTab & vbTab & "object_name(object_id) AS table_name," & vbCrLf & _
        vbTab & vbTab & vbTab & "last_user_lookup AS gen_date" & vbCrLf & _
        vbTab & vbTab & vbTab & "from sys.dm_db_index_usage_stats" & vbCrLf & _
        vbTab & vbTab & vbTab & "WHERE database_id=db_id() AND object_id>100 AND OBJECTPROPERTY(object_id,'ISTABLE')=1" & vbCrLf & _
        vbTab & vbTab & "UNION" & vbCrLf & _
        vbTab & vbTab & vbTab & "SELECT name as table_name, ISNULL(modify_date,create_date) AS gen_date" & vbCrLf & _
        vbTab & vbTab & vbTab & "FROM sys.tables" & vbCrLf & _
        vbTab & ")" & vbCrLf & _
        vbTab & "INSERT @tRank(table_name,last_update, table_rank_read,table_rank_write,table_rank_overall)" & vbCrLf & _
        vbTab & "SELECT " & vbCrLf & _
        vbTab & vbTab & "a.table_name, " & vbCrLf & _
        vbTab & vbTab & "MAX(gen_date) AS last_updated," & vbCrLf & _
        vbTab & vbTab & "ISNULL(DATEDIFF(second,MAX(gen_date),GETDATE()),999999999) AS [table_rank_read] -- LOWER IS BETTER!" & vbCrLf & _
        vbTab & vbTab & ",ISNULL(DATEDIFF(second,MAX(b.last_user_update),GETDATE()),999999999) AS [table_rank_write]" & vbCrLf & _
        vbTab & vbTab & ",CASE " & vbCrLf & _
        vbTab & vbTab & vbTab & "WHEN ISNULL(DATEDIFF(second,MAX(gen_date),GETDATE()),999999999)<ISNULL(DATEDIFF(second,MAX(b.last_user_update),GETDATE()),999999999) THEN ISNULL(DATEDIFF(second,MAX(gen_date),GETDATE()),999999999) ELSE ISNULL(DATEDIFF(second,MAX(b.last_user_update),GETDATE()),999999999) " & vbCrLf & _
        vbTab & vbTab & "END AS table_rank_total--overall" & vbCrLf & _
        vbTab & "FROM" & vbCrLf & _
        vbTab & vbTab & "AllDates A" & vbCrLf & _
        vbTab & "LEFT JOIN" & vbCrLf & _
        vbTab & vbTab & "(" & vbCrLf & _
        vbTab & vbTab & vbTab & "SELECT " & vbCrLf & _
        vbTab & vbTab & vbTab & "object_name(object_id) AS table_name," & vbCrLf & _
        vbTab & vbTab & vbTab & "ISNULL(last_user_update, last_system_update) AS last_user_update --> including system updates as writes as well" & vbCrLf & _
        vbTab & vbTab & vbTab & "FROM sys.dm_db_index_usage_stats" & vbCrLf & _
        vbTab & vbTab & vbTab & "WHERE database_id=db_id() AND object_id>100 AND OBJECTPROPERTY(object_id,'ISTABLE')=1" & vbTab & vbTab & vbCrLf & _
        vbTab & vbTab & ") b ON a.table_name=b.table_name --> Last user update (for rank_write_" & vbCrLf & _
        vbTab & "GROUP BY a.table_name;" & vbCrLf & _
        vbTab & vbCrLf & _
        vbTab & vbCrLf & _
        "WITH A AS" & vbCrLf & _
        "(" & vbTab & vbTab & vbCrLf & _
        vbTab & "SELECT " & vbCrLf & _
        vbTab & vbTab & "tableName" & vbCrLf & _
        vbTab & vbTab & ",numberOfRows" & vbCrLf & _
        vbTab & vbTab & ",CAST(RTRIM(LTRIM(REPLACE(reservedSize,'KB',''))) AS BIGINT) AS Total_size_in_k" & vbCrLf & _
        vbTab & vbTab & ",CAST(RTRIM(LTRIM(REPLACE(reservedSize,'KB',''))) AS BIGINT)/1024/1024 AS Total_size_in_GB" & vbCrLf & _
        vbTab & vbTab & ",CAST(RTRIM(LTRIM(REPLACE(indexSize,'KB',''))) AS BIGINT) AS indexSize_in_k " & vbCrLf & _
        vbTab & vbTab & "--,CAST(RTRIM(LTRIM(REPLACE(reservedSize,'KB',''))) AS BIGINT) + CAST(RTRIM(LTRIM(REPLACE(indexSize,'KB',''))) AS BIGINT) AS total_size_in_k " & vbCrLf & _
        vbTab & vbTab & ",CAST(RTRIM(LTRIM(REPLACE(dataSize,'KB',''))) AS BIGINT) AS data_size_in_k " & vbCrLf & _
        vbTab & vbTab & ",CAST(RTRIM(LTRIM(REPLACE(unusedSize,'KB',''))) AS BIGINT) AS unused_size_in_k " & vbCrLf & _
        vbTab & vbTab & ",CASE WHEN CAST(numberOfRows AS INT)>0 THEN" & vbCrLf & _
        vbTab & vbTab & vbTab & vbTab & "CAST (" & vbCrLf & _
        vbTab & vbTab & vbTab & vbTab & vbTab & "(CAST(RTRIM(LTRIM(REPLACE(dataSize,'KB',''))) AS FLOAT) + CAST(RTRIM(LTRIM(REPLACE(indexSize,'KB',''))) AS FLOAT))  / CAST(numberOfRows AS FLOAT)" & vbCrLf & _
        vbTab & vbTab & vbTab & vbTab & "AS NUMERIC(19,2))" & vbCrLf & _
        vbTab & vbTab & vbTab & "ELSE" & vbCrLf & _
        vbTab & vbTab & vbTab & vbTab & "0" & vbCrLf & _
        vbTab & vbTab & vbTab & "END" & vbCrLf & _
        vbTab & vbTab & vbTab & "AS size_per_row_in_k" & vbCrLf & _
        vbTab & vbTab & ",CASE WHEN CAST(RTRIM(LTRIM(REPLACE(dataSize,'KB',''))) AS BIGINT)>0 THEN" & vbTab & vbCrLf & _
        vbTab & vbTab & vbTab & "CAST(RTRIM(LTRIM(REPLACE(indexSize,'KB',''))) AS BIGINT) * 100 / (CAST(RTRIM(LTRIM(REPLACE(dataSize,'KB',''))) AS BIGINT))-- + CAST(RTRIM(LTRIM(REPLACE(indexSize,'KB',''))) AS BIGINT))" & vbCrLf & _
        vbTab & vbTab & vbTab & "ELSE" & vbCrLf & _
        vbTab & vbTab & vbTab & "0" & vbCrLf & _
        vbTab & vbTab & "END AS index_outof_data_ratio_percent -- how much % index is out of the data" & vbCrLf & _
        vbTab & vbTab & ",create_date" & vbCrLf & _
        vbTab & vbTab & ",modify_date" & vbCrLf & _
        vbTab & vbTab & ",last_update" & vbCrLf & _
        vbTab & vbTab & ",tr.table_rank_read" & vbCrLf & _
        vbTab & vbTab & ",tr.table_rank_write" & vbCrLf & _
        vbTab & vbTab & ",tr.table_rank_overall AS table_rank_total --> for BC" & vbCrLf & _
        vbTab & vbTab & "FROM @t t" & vbCrLf & _
        vbTab & vbTab & "INNER JOIN @tRank tr ON t.tableName=tr.table_name" & vbCrLf & _
        "), B AS" & vbCrLf & _
        vbTab & "(" & vbCrLf & _
        vbTab & vbTab & "SELECT SUM(Total_size_in_k) AS Total_table_size_K FROM A" & vbCrLf & _
        vbTab & ")" & vbCrLf & _
        vbTab & "SELECT " & vbCrLf & _
        vbTab & vbTab & "--A.tableName," & vbCrLf & _
        vbTab & vbTab & "REPLACE(sc.name + '.','dbo.','') + A.tableName AS tableName, --> quick workaround to avoid writing dbo.*" & vbCrLf & _
        vbTab & vbTab & "A.numberOfRows," & vbCrLf & _
        vbTab & vbTab & "A.Total_size_in_k," & vbCrLf & _
        vbTab & vbTab & "A.Total_size_in_GB," & vbCrLf & _
        vbTab & vbTab & "A.Total_size_in_k*100.0/CASE WHEN B.Total_table_size_K>0 THEN B.Total_table_size_K ELSE 1 END AS 'PR_Size_outOf_Total_Space'," & vbCrLf & _
        vbTab & vbTab & "A.IndexSize_in_K," & vbCrLf & _
        vbTab & vbTab & "A.data_size_in_k," & vbCrLf & _
        vbTab & vbTab & "A.unused_size_in_k," & vbCrLf & _
        vbTab & vbTab & "A.index_outof_data_ratio_percent," & vbCrLf & _
        vbTab & vbTab & "A.create_date," & vbCrLf & _
        vbTab & vbTab & "A.modify_date," & vbCrLf & _
        vbTab & vbTab & "A.last_update," & vbCrLf & _
        vbTab & vbTab & "A.table_rank_read," & vbCrLf & _
        vbTab & vbTab & "A.table_rank_write," & vbCrLf & _
        vbTab & vbTab & "A.table_rank_total" & vbCrLf & _
        vbTab & "FROM A CROSS JOIN B" & vbCrLf & _
        vbTab & "INNER JOIN sys.tables st ON a.tableName=st.name" & vbCrLf & _
        vbTab & "LEFT JOIN sys.schemas sc ON st.schema_id=sc.schema_id" & vbCrLf & _
        vbTab & vbTab & "ORDER BY " & vbCrLf & _
        vbTab & vbTab & "tableName " & vbCrLf & _
        vbTab & vbTab & "-- total_size_in_k DESC --" & vbCrLf & _
        vbCrLf & _
        vbCrLf & _
        vbCrLf)> _
    Public Property sql_ListTables_Full_SQLServer() As String
        Get
            Return CType(Me("sql_ListTables_Full_SQLServer"), String)
        End Get
        Set(ByVal value As String)
            Me("sql_ListTables_Full_SQLServer") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("-- New, fixed and also supporting correct partition numbering" & vbCrLf & _
        "-- Dan, Jan, 2012" & vbCrLf & _
        "-- Added logical_name, Dan, Apr 2012" & vbCrLf & _
        vbTab & "WITH objects_per_filegroup_prep AS" & vbCrLf & _
        vbTab & "( -- note the special treatment for partition support, where we have to use destination_data_spaces otherwise the data_space_id in sys.indexes leads to nowhere" & vbCrLf & _
        vbTab & vbTab & "SELECT" & vbCrLf & _
        vbTab & vbTab & "ISNULL(dds.data_space_id,si.data_space_id) AS data_space_id," & vbCrLf & _
        vbTab & vbTab & " COUNT(DISTINCT si.[object_id]) AS numObjects" & vbCrLf & _
        vbTab & vbTab & "FROM sys.indexes si" & vbCrLf & _
        vbTab & vbTab & "INNER JOIN sys.tables st ON si.[object_id]=st.[object_id] --> the ONLY reason this join is here is to filter unwanted junk appears in sys.indexes and is not registered as system objects" & vbCrLf & _
        vbTab & vbTab & "LEFT JOIN sys.destination_data_spaces dds ON dds.partition_scheme_id = si.data_space_id -- WOW" & vbCrLf & _
        vbTab & vbTab & "WHERE si.[object_id]>100 -- exclude sys tables" & vbCrLf & _
        vbTab & vbTab & "GROUP BY si.data_space_id, dds.data_space_id" & vbCrLf & _
        vbTab & ")," & vbCrLf & _
        vbTab & "objects_per_filegroup AS" & vbCrLf & _
        vbTab & "(" & vbCrLf & _
        vbTab & vbTab & "SELECT data_space_id, SUM(numObjects) AS numObjects FROM objects_per_filegroup_prep" & vbCrLf & _
        vbTab & vbTab & "GROUP BY data_space_id" & vbCrLf & _
        vbTab & ")" & vbCrLf & _
        vbTab & "SELECT " & vbCrLf & _
        vbTab & vbTab & "db_name() as [database_name]," & vbCrLf & _
        vbTab & vbTab & "mf.filename," & vbCrLf & _
        vbTab & vbTab & "mf.name as logical_name," & vbCrLf & _
        vbTab & vbTab & "UPPER(left(mf.filename, 1)) as drive_letter, " & vbCrLf & _
        vbTab & vbTab & "ISNULL(fg1.name,'Not Applicable') AS [filegroup]," & vbCrLf & _
        vbTab & vbTab & "ISNULL(si.numObjects,0) AS num_of_tables_on_filegroup," & vbCrLf & _
        vbTab & vbTab & "vfs.size_on_disk_bytes," & vbCrLf & _
        vbTab & vbTab & "vfs.size_on_disk_bytes/1024/1024 AS size_on_disk_mb," & vbCrLf & _
        vbTab & vbTab & "vfs.size_on_disk_bytes/1024/1024/1024 AS size_on_disk_gb," & vbTab & vbTab & vbCrLf & _
        vbTab & vbTab & "vfs.num_of_writes, " & vbCrLf & _
        vbTab & vbTab & "vfs.num_of_bytes_written, " & vbCrLf & _
        vbTab & vbTab & "vfs.io_stall_write_ms, " & vbCrLf & _
        vbTab & vbTab & "fg1.data_space_id," & vbCrLf & _
        vbTab & vbTab & "vfs.num_of_reads, " & vbCrLf & _
        vbTab & vbTab & "vfs.num_of_bytes_read, " & vbCrLf & _
        vbTab & vbTab & "vfs.io_stall_read_ms," & vbCrLf & _
        vbTab & vbTab & "vfs.io_stall" & vbCrLf & _
        vbTab & "from sysfiles mf" & vbCrLf & _
        vbTab & "inner join (" & vbTab & "select distinct" & vbCrLf & _
        vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "[file_id]," & vbCrLf & _
        vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "[database_id]," & vbCrLf & _
        vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "size_on_disk_bytes," & vbCrLf & _
        vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "num_of_writes, " & vbCrLf & _
        vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "num_of_bytes_written, " & vbCrLf & _
        vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "io_stall_write_ms, " & vbCrLf & _
        vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "num_of_reads, " & vbCrLf & _
        vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "num_of_bytes_read, " & vbCrLf & _
        vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "io_stall_read_ms," & vbCrLf & _
        vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "io_stall" & vbCrLf & _
        vbTab & vbTab & vbTab & vbTab & vbTab & "from" & vbTab & vbTab & vbCrLf & _
        vbTab & vbTab & vbTab & vbTab & vbTab & "sys.dm_io_virtual_file_stats(NULL, NULL)) vfs " & vbCrLf & _
        vbTab & vbTab & vbTab & vbTab & vbTab & "on mf.fileid=vfs.file_id AND vfs.database_id=db_id() --> Limit to current database" & vbCrLf & _
        vbTab & "left join " & vbCrLf & _
        vbTab & vbTab & "( -- Making a special mockup here to later on include the LOG (FG0) in the join" & vbCrLf & _
        vbTab & vbTab & vbTab & "SELECT [name], data_space_id, [type], type_desc, is_default FROM sys.data_spaces --> Important for Denali, which has extra field" & vbCrLf & _
        vbTab & vbTab & vbTab & "UNION ALL" & vbCrLf & _
        vbTab & vbTab & vbTab & "SELECT 'LOG' as name, 0 as data_space_id, 'LG' AS type, 'LOG_FILEGROUP' AS type_desc, 0 as is_default" & vbCrLf & _
        vbTab & vbTab & ") fg1 on mf.groupid=fg1.data_space_id" & vbCrLf & _
        vbTab & "left join objects_per_filegroup si on fg1.data_space_id=si.data_space_id" & vbCrLf & _
        vbTab & "order by [filegroup],drive_letter,io_stall desc" & vbCrLf & _
        vbCrLf & _
        vbCrLf)> _
    Public Property sql_Database_File_FileGroup_Stats_SQLServer() As String
        Get
            Return CType(Me("sql_Database_File_FileGroup_Stats_SQLServer"), String)
        End Get
        Set(ByVal value As String)
            Me("sql_Database_File_FileGroup_Stats_SQLServer") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("select " & vbCrLf & _
        vbTab & "DISTINCT" & vbCrLf & _
        vbTab & "REPLACE(ISNULL(sc.name,'dbo') + '.' + st.name ,'dbo.','') as [table_name]," & vbCrLf & _
        vbTab & "st.[create_date]," & vbCrLf & _
        vbTab & "st.[modify_date]," & vbCrLf & _
        vbTab & "ISNULL(sds2.name,sds1.name) AS filegroup-- prefer 2" & vbCrLf & _
        "from " & vbCrLf & _
        vbTab & "sys.tables st" & vbCrLf & _
        "left join sys.indexes si ON st.object_id=si.object_id" & vbCrLf & _
        "LEFT JOIN sys.destination_data_spaces dds ON dds.partition_scheme_id = si.data_space_id -- WOW" & vbCrLf & _
        "left join sys.data_spaces sds1 ON si.data_space_id=sds1.data_space_id" & vbCrLf & _
        "left join sys.data_spaces sds2 ON dds.data_space_id=sds2.data_space_id" & vbCrLf & _
        "LEFT JOIN sys.schemas sc ON st.schema_id=sc.schema_id" & vbCrLf & _
        "WHERE sds1.name = '{filegroup}' OR sds2.name = '{filegroup}'" & vbCrLf & _
        "ORDER BY 1" & vbCrLf)> _
    Public Property sql_ListTables_PerFileGroup_SQLServer() As String
        Get
            Return CType(Me("sql_ListTables_PerFileGroup_SQLServer"), String)
        End Get
        Set(ByVal value As String)
            Me("sql_ListTables_PerFileGroup_SQLServer") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("/*" & vbCrLf & _
        vbTab & """Orphan"" tables finder" & vbCrLf & _
        vbTab & "The method: finding tables that are not refferences by anything." & vbCrLf & _
        vbTab & vbCrLf & _
        vbTab & "Way of work:" & vbCrLf & _
        vbTab & "------------" & vbCrLf & _
        vbTab & " First, using 'Rank' query to collect usage for all tables" & vbCrLf & _
        vbTab & " Then, combining this with tables that have no dep's" & vbCrLf & _
        vbTab & " Then, combining with tables that have no FK's (or FK to table from another table)" & vbCrLf & _
        vbTab & " The result: Orphan, untouched tables." & vbCrLf & _
        vbTab & " " & vbCrLf & _
        vbTab & vbTab & vbTab & vbCrLf & _
        vbTab & vbCrLf & _
        vbTab & "Please note:" & vbCrLf & _
        vbTab & "------------" & vbCrLf & _
        vbTab & "There are few cases where a 'good' table will be shown. " & vbCrLf & _
        vbTab & "For example:" & vbCrLf & _
        vbTab & vbTab & "table is only used by Dynamic SQL (and thus SQL does not know about the dep)" & vbCrLf & _
        vbTab & vbTab & "table is used from a different database, but has not been used (R/W) for a while (otherwise the rank query will exclude the table)" & vbCrLf & _
        vbCrLf & _
        vbCrLf & _
        "*/" & vbCrLf & _
        vbCrLf & _
        vbTab & "SET NOCOUNT ON" & vbCrLf & _
        vbCrLf & _
        vbTab & "IF OBJECT_ID('tempdb..#Rank') IS NOT NULL DROP TABLE #Rank;" & vbCrLf & _
        vbTab & "GO" & vbCrLf & _
        vbTab & vbCrLf & _
        vbTab & "WITH AllDates AS" & vbCrLf & _
        vbTab & "(" & vbCrLf & _
        vbTab & vbTab & vbTab & "SELECT " & vbCrLf & _
        vbTab & vbTab & vbTab & "object_name(object_id) AS table_name," & vbCrLf & _
        vbTab & vbTab & vbTab & "last_user_seek AS gen_date" & vbCrLf & _
        vbTab & vbTab & vbTab & "from sys.dm_db_index_usage_stats" & vbCrLf & _
        vbTab & vbTab & vbTab & "WHERE database_id=db_id() AND object_id>100 AND OBJECTPROPERTY(object_id,'ISTABLE')=1" & vbCrLf & _
        vbTab & vbTab & "UNION" & vbCrLf & _
        vbTab & vbTab & vbTab & "SELECT " & vbCrLf & _
        vbTab & vbTab & vbTab & "object_name(object_id) AS table_name," & vbCrLf & _
        vbTab & vbTab & vbTab & "last_user_scan AS gen_date" & vbCrLf & _
        vbTab & vbTab & vbTab & "from sys.dm_db_index_usage_stats" & vbCrLf & _
        vbTab & vbTab & vbTab & "WHERE database_id=db_id() AND object_id>100 AND OBJECTPROPERTY(object_id,'ISTABLE')=1" & vbCrLf & _
        vbTab & vbTab & vbTab & vbCrLf & _
        vbTab & vbTab & "UNION" & vbCrLf & _
        vbTab & vbTab & vbTab & "SELECT " & vbCrLf & _
        vbTab & vbTab & vbTab & "object_name(object_id) AS table_name," & vbCrLf & _
        vbTab & vbTab & vbTab & "last_user_lookup AS gen_date" & vbCrLf & _
        vbTab & vbTab & vbTab & "from sys.dm_db_index_usage_stats" & vbCrLf & _
        vbTab & vbTab & vbTab & "WHERE database_id=db_id() AND object_id>100 AND OBJECTPROPERTY(object_id,'ISTABLE')=1" & vbCrLf & _
        vbTab & vbTab & "UNION" & vbCrLf & _
        vbTab & vbTab & vbTab & "SELECT name as table_name, create_date AS gen_date" & vbCrLf & _
        vbTab & vbTab & vbTab & "FROM sys.tables" & vbCrLf & _
        vbTab & ")" & vbCrLf & _
        vbTab & "SELECT " & vbCrLf & _
        vbTab & vbTab & "a.table_name, ISNULL(DATEDIFF(second,MAX(gen_date),GETDATE()),999999999) AS [table_rank_read] -- LOWER IS BETTER!" & vbCrLf & _
        vbTab & vbTab & ",ISNULL(DATEDIFF(second,MAX(b.last_user_update),GETDATE()),999999999) AS [table_rank_write]" & vbCrLf & _
        vbTab & vbTab & ",CASE WHEN ISNULL(DATEDIFF(second,MAX(gen_date),GETDATE()),999999999)<ISNULL(DATEDIFF(second,MAX(b.last_user_update),GETDATE()),999999999) THEN ISNULL(DATEDIFF(second,MAX(gen_date),GETDATE()),999999999) ELSE ISNULL(DATEDIFF(second,MAX(b.last_user_update),GETDATE()),999999999) " & vbCrLf & _
        vbTab & vbTab & "END AS table_rank_total" & vbCrLf & _
        vbTab & "INTO #Rank" & vbCrLf & _
        vbTab & "FROM" & vbCrLf & _
        vbTab & vbTab & "AllDates A" & vbCrLf & _
        vbTab & "LEFT JOIN" & vbCrLf & _
        vbTab & vbTab & "(" & vbCrLf & _
        vbTab & vbTab & vbTab & "SELECT " & vbCrLf & _
        vbTab & vbTab & vbTab & "object_name(object_id) AS table_name," & vbCrLf & _
        vbTab & vbTab & vbTab & "last_user_update AS last_user_update" & vbCrLf & _
        vbTab & vbTab & vbTab & "from sys.dm_db_index_usage_stats" & vbCrLf & _
        vbTab & vbTab & vbTab & "WHERE database_id=db_id() AND object_id>100 AND OBJECTPROPERTY(object_id,'ISTABLE')=1" & vbTab & vbTab & vbCrLf & _
        vbTab & vbTab & ") b ON a.table_name=b.table_name" & vbCrLf & _
        vbTab & "GROUP BY a.table_name" & vbCrLf & _
        vbTab & "-- ORDER BY 3, 1 -- By Write" & vbCrLf & _
        vbTab & "-- ORDER BY 2, 1 -- By Read" & vbCrLf & _
        vbTab & "-- ORDER BY 4, 1 -- By Total" & vbCrLf & _
        vbTab & "-- select * from #Rank" & vbCrLf & _
        vbTab & vbCrLf & _
        vbTab & vbCrLf & _
        vbTab & "SELECT st.name as TableName" & vbCrLf & _
        vbTab & "FROM sys.tables st" & vbCrLf & _
        vbTab & "LEFT JOIN sysdepends sd ON st.object_id = sd.depid" & vbCrLf & _
        vbTab & "LEFT JOIN sys.foreign_keys fk1 ON st.object_id=fk1.parent_object_id" & vbCrLf & _
        vbTab & "LEFT JOIN sys.foreign_keys fk2 ON st.object_id=fk2.object_id" & vbCrLf & _
        vbTab & "INNER JOIN #Rank r ON st.name=r.table_name" & vbCrLf & _
        vbTab & "WHERE sd.depid IS NULL AND fk1.object_id IS NULL AND fk2.object_id IS NULL" & vbCrLf & _
        vbTab & "AND r.table_rank_total>1000000" & vbCrLf & _
        vbTab & "ORDER BY 1" & vbCrLf)> _
    Public Property sql_GetOrphanTablesList() As String
        Get
            Return CType(Me("sql_GetOrphanTablesList"), String)
        End Get
        Set(ByVal value As String)
            Me("sql_GetOrphanTablesList") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("/* Master blocker & friends ;-) " & vbCrLf & _
        vbTab & "Written by Dan Miller" & vbCrLf & _
        vbTab & "@ExampleCorp" & vbCrLf & _
        vbTab & "** YOU CAN RUN WITHOUT MARKING BLOCK **" & vbCrLf & _
        vbTab & "*/" & vbCrLf & _
        vbCrLf & _
        "-- master blocker:" & vbCrLf & _
        vbCrLf & _
        vbTab & "WITH BlockingSids AS -- that are not blocked by anything, meaning - parent blockers" & vbCrLf & _
        vbTab & "(" & vbCrLf & _
        vbTab & vbTab & "SELECT blocking_session_id, " & vbCrLf & _
        vbTab & vbTab & vbTab & vbTab & "COUNT(*) AS blocked_sessions " & vbCrLf & _
        vbTab & vbTab & vbTab & vbTab & "FROM sys.dm_exec_requests " & vbCrLf & _
        vbTab & vbTab & vbTab & vbTab & "WHERE blocking_session_id>0 " & vbCrLf & _
        vbTab & vbTab & vbTab & vbTab & "GROUP BY blocking_session_id" & vbCrLf & _
        vbTab & ")," & vbCrLf & _
        vbTab & "dmExecConnections AS" & vbCrLf & _
        vbTab & "/*" & vbCrLf & _
        vbTab & vbTab & "Reason for deriving this is to get the last_active time which is the higher value between last_read & last_write." & vbCrLf & _
        vbTab & vbTab & "connect_time is the session creation time. On connection pooling this might hold a very old value (and hence, irrelevant)" & vbCrLf & _
        vbTab & "*/" & vbCrLf & _
        vbTab & "(" & vbCrLf & _
        vbTab & vbTab & "SELECT  session_id," & vbCrLf & _
        vbTab & vbTab & vbTab & vbTab & "--connect_time," & vbCrLf & _
        vbTab & vbTab & vbTab & vbTab & "CASE WHEN last_read>last_write THEN last_read ELSE last_write END AS last_active," & vbCrLf & _
        vbTab & vbTab & vbTab & vbTab & "most_recent_sql_handle" & vbCrLf & _
        vbTab & vbTab & "FROM " & vbCrLf & _
        vbTab & vbTab & vbTab & vbTab & "sys.dm_exec_connections" & vbCrLf & _
        vbTab & ")" & vbCrLf & _
        vbTab & "SELECT s.blocking_session_id --d.Session_id, --er.blocking_session_id" & vbCrLf & _
        vbTab & vbTab & ",s.blocked_sessions" & vbCrLf & _
        vbTab & vbTab & ", [Text] AS Last_SQL, DB_NAME(dbid) AS DatabaseName" & vbCrLf & _
        vbTab & vbTab & ", d.last_active" & vbCrLf & _
        vbTab & vbTab & ",DATEDIFF(minute,d.last_active,GETDATE()) AS connect_time_minutes" & vbCrLf & _
        vbTab & vbTab & ",er.[status]" & vbCrLf & _
        vbTab & vbTab & "--, COUNT(d.session_id) AS Blocking_procs--,d.* " & vbCrLf & _
        vbTab & "FROM " & vbCrLf & _
        vbTab & vbTab & "BlockingSids s" & vbCrLf & _
        vbTab & vbTab & "INNER JOIN dmExecConnections d  ON s.blocking_session_id=d.session_id " & vbCrLf & _
        vbTab & "INNER JOIN sys.dm_exec_requests er ON d.session_id=er.session_id" & vbCrLf & _
        vbTab & "CROSS APPLY " & vbCrLf & _
        vbTab & "sys.dm_exec_sql_text(d.most_recent_sql_handle) a" & vbTab & vbCrLf & _
        vbTab & "--INNER JOIN BlockingSids s ON s.blocking_session_id=d.session_id " & vbCrLf & _
        vbTab & "--WHERE er.blocking_session_id=0" & vbCrLf & _
        vbTab)> _
    Public Property sql_GetMasterBlockersInfo() As String
        Get
            Return CType(Me("sql_GetMasterBlockersInfo"), String)
        End Get
        Set(ByVal value As String)
            Me("sql_GetMasterBlockersInfo") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("----- Active SQL Commands" & vbCrLf & _
        "select der.session_id, [text] AS [sql_text], db.name as Database_Name, DATEDIFF(second,der.start_time,GETDATE()) AS WaitTime_Sec," & vbCrLf & _
        vbTab & "start_time," & vbCrLf & _
        vbTab & "[status]," & vbCrLf & _
        vbTab & "[command]," & vbCrLf & _
        vbTab & "last_wait_type," & vbCrLf & _
        vbTab & "cpu_time," & vbCrLf & _
        vbTab & "reads," & vbCrLf & _
        vbTab & "writes" & vbCrLf & _
        "FROM sys.dm_exec_requests der" & vbCrLf & _
        "inner join master.sys.databases db on der.database_id=db.database_id" & vbCrLf & _
        "CROSS APPLY sys.dm_exec_sql_text(der.sql_handle) as stext" & vbCrLf & _
        "where der.status <> 'sleeping'")> _
    Public Property sql_GetActiveSQLCommands_SQLServer() As String
        Get
            Return CType(Me("sql_GetActiveSQLCommands_SQLServer"), String)
        End Get
        Set(ByVal value As String)
            Me("sql_GetActiveSQLCommands_SQLServer") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("-- Active Transactions?" & vbCrLf & _
        vbTab & "select  der.session_id, a.[text], open_transaction_count, DATEDIFF(second,start_time,GETDATE()) AS  time_in_sec," & vbCrLf & _
        vbTab & vbTab & "start_time," & vbCrLf & _
        vbTab & "[status]," & vbCrLf & _
        vbTab & "[command]," & vbCrLf & _
        vbTab & "last_wait_type," & vbCrLf & _
        vbTab & "cpu_time," & vbCrLf & _
        vbTab & "reads," & vbCrLf & _
        vbTab & "writes" & vbCrLf & _
        vbTab & "from " & vbCrLf & _
        vbTab & "sys.dm_exec_requests der" & vbCrLf & _
        vbTab & "CROSS APPLY " & vbCrLf & _
        vbTab & "sys.dm_exec_sql_text(der.sql_handle) a" & vbCrLf & _
        vbTab & "where open_transaction_count>0")> _
    Public Property sql_GetActiveOpenTransactions_SQLServer() As String
        Get
            Return CType(Me("sql_GetActiveOpenTransactions_SQLServer"), String)
        End Get
        Set(ByVal value As String)
            Me("sql_GetActiveOpenTransactions_SQLServer") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("SELECT " & vbCrLf & _
        vbTab & "j.name AS [job_name]," & vbCrLf & _
        vbTab & "ac.next_scheduled_run_date," & vbCrLf & _
        vbTab & "CAST(DATEDIFF(day,GETDATE(),ac.next_scheduled_run_date) AS VARCHAR(5)) + 'd:' + CONVERT(varchar(50),DATEADD(second,DATEDIFF(second,GETDATE(),ac.next_scheduled_run_date),'20100101 0:00:00'),108) AS Next_run_DayHHMMSS," & vbCrLf & _
        vbTab & "DATEDIFF(minute,GETDATE(),ac.next_scheduled_run_date) AS next_run_in_minutes," & vbCrLf & _
        vbTab & "DATEDIFF(hour,GETDATE(),ac.next_scheduled_run_date) AS next_run_in_hours," & vbCrLf & _
        vbTab & "DATEDIFF(day,GETDATE(),ac.next_scheduled_run_date) AS next_run_in_days," & vbCrLf & _
        vbTab & "ac.start_execution_date AS last_run_start," & vbCrLf & _
        vbTab & "ac.stop_execution_date AS last_run_end," & vbCrLf & _
        vbTab & "DATEDIFF(minute,ac.start_execution_date,ac.stop_execution_date) AS last_run_duration_minutes," & vbCrLf & _
        vbTab & "DATEDIFF(hour,ac.start_execution_date,ac.stop_execution_date) AS last_run_duration_hours" & vbCrLf & _
        vbCrLf & _
        vbTab & vbCrLf & _
        "FROM" & vbCrLf & _
        vbTab & "msdb..sysjobactivity ac" & vbCrLf & _
        "INNER JOIN msdb..sysjobs j ON ac.job_id=j.job_id" & vbCrLf & _
        "WHERE " & vbCrLf & _
        vbTab & "-- next_scheduled_run_date>=DATEADD(minute,5,GETDATE()) -- show quick history as well" & vbCrLf & _
        vbTab & "next_scheduled_run_date>=GETDATE()" & vbCrLf & _
        "AND" & vbCrLf & _
        vbTab & "j.enabled=1" & vbCrLf & _
        "ORDER BY " & vbCrLf & _
        vbTab & "ac.next_scheduled_run_date")> _
    Public Property sql_GetJobsOutlook_SqlServer() As String
        Get
            Return CType(Me("sql_GetJobsOutlook_SqlServer"), String)
        End Get
        Set(ByVal value As String)
            Me("sql_GetJobsOutlook_SqlServer") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute(vbCrLf & _
        "IF OBJECT_ID(N'tempdb..#CurrentlyRunning', N'U') IS NOT NULL " & vbCrLf & _
        "      drop table #CurrentlyRunning" & vbCrLf & _
        vbCrLf & _
        "IF OBJECT_ID(N'tempdb..#temp', N'U') IS NOT NULL " & vbCrLf & _
        "      drop table #temp" & vbCrLf & _
        vbCrLf & _
        "go" & vbCrLf & _
        vbCrLf & _
        "create table #temp" & vbCrLf & _
        "      (" & vbCrLf & _
        "      [Job ID] uniqueidentifier ,[Last Run Date] int ,[Last Run Time] int ,[Next Run Date]  int ,[Next Run Time] int ,[Next Run Schedule ID] int ,[Requested To Run] int ,[Request Source] int ,[Request Source ID] nvarchar(400) ,[Running] int ,[Current Step] int ,[Current Retry Attempt] int ,[State] int " & vbCrLf & _
        "      )" & vbCrLf & _
        "insert into #temp exec xp_sqlagent_enum_jobs 1,'dbo';" & vbCrLf & _
        vbCrLf & _
        "--select * from #temp" & vbCrLf & _
        "--WITH CurrentlyRunning (job_id, job_name, [Last_Run_DateTime]) AS " & vbCrLf & _
        "--    (" & vbCrLf & _
        "            SELECT t.[job id] as job_id, sj.name, t.[Current Step] as step_id, " & vbCrLf & _
        "                              MAX(sja.run_requested_date) AS [Job_start_time]" & vbCrLf & _
        "            INTO #CurrentlyRunning" & vbCrLf & _
        "            FROM #Temp t " & vbCrLf & _
        "                  INNER JOIN msdb..sysjobs sj ON t.[Job ID]=sj.[job_id] " & vbCrLf & _
        "                  INNER JOIN msdb.dbo.sysjobactivity sja ON (t.[Job ID]=sja.Job_id) AND (sja.job_history_id IS NULL) AND (sja.run_requested_date IS NOT NULL)" & vbCrLf & _
        "            WHERE t.Running=1" & vbCrLf & _
        "            GROUP BY t.[job id],sj.name, t.[Current Step];" & vbCrLf & _
        "            " & vbCrLf & _
        "            -- Updated: sysjobactivity may return more than one row, added MAX for correct calculation (+required groupping)" & vbCrLf & _
        "--    )" & vbCrLf & _
        "--SELECT * FROM #CurrentlyRunning;" & vbCrLf & _
        "-- SELECT * FROM #Temp" & vbCrLf & _
        "WITH CurrentlyRunning AS" & vbCrLf & _
        "(" & vbCrLf & _
        "      select" & vbCrLf & _
        "            sj.name as Currently_Running_JobName," & vbCrLf & _
        "            step.step_id," & vbCrLf & _
        "            step.step_name," & vbCrLf & _
        "            t.job_start_time," & vbCrLf & _
        "            DATEDIFF(minute,t.job_start_time,GETDATE()) AS [Running_Minutes]," & vbCrLf & _
        "            CAST(DATEDIFF(day,t.job_start_time,GETDATE()) AS VARCHAR(5)) + 'd:' + CONVERT(varchar(50),DATEADD(second,DATEDIFF(second,t.job_start_time,GETDATE()),'20100101 0:00:00'),108) AS Running_DayHHMMSS," & vbCrLf & _
        "                  (60*(step.last_run_duration/10000)) + (step.last_run_duration%10000/100) as last_run_duration," & vbCrLf & _
        "                  [database_name]" & vbCrLf & _
        "      from msdb..sysjobs sj" & vbCrLf & _
        "      inner join #CurrentlyRunning t ON t.[Job_ID]=sj.[job_id]" & vbCrLf & _
        "      inner join msdb..sysjobsteps step on sj.job_id=step.job_id and step.step_id = t.step_id" & vbCrLf & _
        "      " & vbCrLf & _
        "      --where " & vbCrLf & _
        "      --last_run_duration>=3600 --AND t.Running=1" & vbCrLf & _
        ")" & vbCrLf & _
        "SELECT * FROM CurrentlyRunning;-- WHERE Last_Run_DateTime>DATEADD(dd,-7,GETDATE());" & vbCrLf & _
        vbCrLf)> _
    Public Property sql_GetJobsCurrentlyRunning_SqlServer() As String
        Get
            Return CType(Me("sql_GetJobsCurrentlyRunning_SqlServer"), String)
        End Get
        Set(ByVal value As String)
            Me("sql_GetJobsCurrentlyRunning_SqlServer") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("/***********************************************************************************/" & vbCrLf & _
        "/*History runs that were longer than usual*/" & vbCrLf & _
        vbCrLf & _
        "WITH LastLongJobs AS --(History_Running_Jobname, step_name,Last_Run_DateTime,[Duration_in_Minutes]) AS" & vbCrLf & _
        "(" & vbCrLf & _
        "      SELECT" & vbCrLf & _
        "            sj.name as History_Running_JobName," & vbCrLf & _
        "            step.step_name," & vbCrLf & _
        "      CAST ( Left(cast(run_date as varchar(8)),4) + '/' + " & vbCrLf & _
        "                                          substring(cast(run_date as varchar(8)), 5,2) + '/' + " & vbCrLf & _
        "                                          Right(cast(run_date as varchar(8)), 2) + ' ' + " & vbCrLf & _
        "                                          cast( ((run_time/10000) %100) as varchar ) + ':' + " & vbCrLf & _
        "                                          cast( ((run_time/100) %100) as varchar ) + ':' +" & vbCrLf & _
        "                                          cast( (run_time %100) as varchar )   as datetime) AS Run_DateTime," & vbCrLf & _
        "            (60*(step.run_duration/10000)) + (step.run_duration%10000/100) as [Duration_in_Minutes]" & vbCrLf & _
        "      FROM" & vbCrLf & _
        vbTab & vbTab & vbTab & "msdb..sysjobs sj" & vbCrLf & _
        "      inner join (" & vbCrLf & _
        "                              SELECT " & vbCrLf & _
        "                              job_id, step_id, step_name, last_run_date run_date, last_run_time as run_time, last_run_duration as run_duration" & vbCrLf & _
        "                              from msdb..sysjobsteps step" & vbCrLf & _
        "                              " & vbCrLf & _
        "                        ) step on sj.job_id=step.job_id" & vbCrLf & _
        "      where " & vbCrLf & _
        "      run_duration/10000>=1 --AND t.Running=1" & vbCrLf & _
        ")" & vbCrLf & _
        "SELECT * FROM LastLongJobs WHERE Run_DateTime>DATEADD(dd,-7,GETDATE());" & vbCrLf)> _
    Public Property sql_GetJobsLongRunning_SqlServer() As String
        Get
            Return CType(Me("sql_GetJobsLongRunning_SqlServer"), String)
        End Get
        Set(ByVal value As String)
            Me("sql_GetJobsLongRunning_SqlServer") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute(vbCrLf & _
        "if object_id('tempdb..#t1') IS NOT NULL DROP TABLE #t1" & vbCrLf & _
        "if object_id('tempdb..#t2') IS NOT NULL DROP TABLE #t2" & vbCrLf & _
        vbTab & "select db_name(mf.database_id) as database_name, mf.physical_name, " & vbCrLf & _
        vbTab & "upper(left(mf.physical_name, 1)) as drive_letter, " & vbCrLf & _
        vbTab & "vfs.num_of_writes, vfs.num_of_bytes_written, vfs.io_stall_write_ms, " & vbCrLf & _
        vbTab & "mf.type_desc, vfs.num_of_reads, vfs.num_of_bytes_read, vfs.io_stall_read_ms," & vbCrLf & _
        vbTab & "vfs.io_stall, vfs.size_on_disk_bytes" & vbCrLf & _
        vbTab & "into #t1" & vbCrLf & _
        vbTab & "from sys.master_files mf" & vbCrLf & _
        vbTab & "join sys.dm_io_virtual_file_stats(NULL, NULL) vfs" & vbCrLf & _
        vbTab & "on mf.database_id=vfs.database_id and mf.file_id=vfs.file_id" & vbCrLf & _
        vbTab & "--order by vfs.num_of_bytes_written desc" & vbCrLf & _
        vbTab & "order by io_stall desc" & vbCrLf & _
        "WAITFOR DELAY '00:00:01'" & vbCrLf & _
        vbTab & "select db_name(mf.database_id) as database_name, mf.physical_name, " & vbCrLf & _
        vbTab & "upper(left(mf.physical_name, 1)) as drive_letter, " & vbCrLf & _
        vbTab & "vfs.num_of_writes, vfs.num_of_bytes_written, vfs.io_stall_write_ms, " & vbCrLf & _
        vbTab & "mf.type_desc, vfs.num_of_reads, vfs.num_of_bytes_read, vfs.io_stall_read_ms," & vbCrLf & _
        vbTab & "vfs.io_stall, vfs.size_on_disk_bytes" & vbCrLf & _
        vbTab & "into #t2" & vbCrLf & _
        vbTab & "from sys.master_files mf" & vbCrLf & _
        vbTab & "join sys.dm_io_virtual_file_stats(NULL, NULL) vfs" & vbCrLf & _
        vbTab & "on mf.database_id=vfs.database_id and mf.file_id=vfs.file_id" & vbCrLf & _
        vbTab & "--order by vfs.num_of_bytes_written desc" & vbCrLf & _
        vbTab & "order by io_stall desc" & vbCrLf & _
        vbCrLf & _
        vbTab & "SELECT #t2.io_stall-#t1.io_stall AS Diff, * FROM " & vbCrLf & _
        vbTab & "#t1" & vbCrLf & _
        vbTab & "INNER JOIN #t2 ON #t1.physical_name=#t2.physical_name" & vbCrLf & _
        vbTab & "WHERE #t2.io_stall>#t1.io_stall" & vbCrLf & _
        vbTab & "ORDER BY 1 DESC;")> _
    Public Property sql_GetIOActivity() As String
        Get
            Return CType(Me("sql_GetIOActivity"), String)
        End Get
        Set(ByVal value As String)
            Me("sql_GetIOActivity") = value
        End Set
    End Property

    <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Provider=PostgreSQL OLE DB Provider;Data Source={ServerName};location={DatabaseName};User ID={Username};password={Password};timeout=1000;")> _
    Public ReadOnly Property SQLConnString_PostgreSQL_OLEDB() As String
        Get
            Return CType(Me("SQLConnString_PostgreSQL_OLEDB"), String)
        End Get
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Driver={PostgreSQL}; Server={ServerName}; Port=5432; Database={DatabaseName}; Uid={Username}; Pwd={Password};")> _
    Public Property SQLConnString_PostgreSQL_ODBC() As String
        Get
            Return CType(Me("SQLConnString_PostgreSQL_ODBC"), String)
        End Get
        Set(ByVal value As String)
            Me("SQLConnString_PostgreSQL_ODBC") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("/*2005 Compatible*/" & vbCrLf & _
        vbCrLf & _
        vbTab & "DECLARE @Delay AS VARCHAR(50); SET @Delay = '0:00:01' --> Set value here. Don't go over a minute" & vbCrLf & _
        vbTab & vbCrLf & _
        vbTab & "-------------------------------------------" & vbCrLf & _
        vbTab & "DECLARE @Factor AS INT -- Auto-calculated" & vbCrLf & _
        vbTab & "SELECT @Factor = CAST(RIGHT(@Delay,2) AS INT) -- So, if for example we sample 3 seconds, diff will be /3 (to make it 1 second value)" & vbCrLf & _
        vbTab & vbCrLf & _
        vbTab & vbCrLf & _
        vbTab & "IF OBJECT_ID('tempdb..#t1') IS NOT NULL DROP TABLE #t1;" & vbCrLf & _
        vbTab & "IF OBJECT_ID('tempdb..#t2') IS NOT NULL DROP TABLE #t2;" & vbCrLf & _
        vbCrLf & _
        vbTab & "SELECT " & vbCrLf & _
        vbTab & vbTab & "DB_NAME(st.dbid) DBName" & vbCrLf & _
        vbTab & vbTab & "  ,OBJECT_SCHEMA_NAME(st.objectid,dbid) SchemaName" & vbCrLf & _
        vbTab & vbTab & "  ,OBJECT_NAME(st.objectid,dbid) StoredProcedure" & vbCrLf & _
        vbTab & vbTab & "  ,SUM(cp.usecounts) Execution_count" & vbCrLf & _
        vbTab & "INTO #t1" & vbCrLf & _
        vbTab & " FROM sys.dm_exec_cached_plans cp" & vbCrLf & _
        vbTab & vbTab & vbTab & " CROSS APPLY sys.dm_exec_sql_text(cp.plan_handle) st" & vbCrLf & _
        vbTab & " where DB_NAME(st.dbid) is not null and cp.objtype = 'proc' and DB_NAME(st.dbid)<>'msdb'" & vbCrLf & _
        vbTab & "   group by " & vbCrLf & _
        vbTab & vbTab & "-- cp.plan_handle, DB_NAME(st.dbid)," & vbCrLf & _
        vbTab & vbTab & "-- OBJECT_SCHEMA_NAME(objectid,st.dbid), " & vbCrLf & _
        vbTab & vbTab & "DB_NAME(st.dbid) " & vbCrLf & _
        vbTab & vbTab & "  ,OBJECT_SCHEMA_NAME(st.objectid,dbid) " & vbCrLf & _
        vbTab & vbTab & "  ,OBJECT_NAME(st.objectid,dbid) " & vbTab & vbTab & vbCrLf & _
        vbTab & "  , OBJECT_NAME(objectid,st.dbid) " & vbCrLf & _
        vbTab & " " & vbCrLf & _
        vbTab & " WAITFOR DELAY @Delay" & vbCrLf & _
        vbCrLf & _
        vbTab & "SELECT " & vbCrLf & _
        vbTab & vbTab & "DB_NAME(st.dbid) DBName" & vbCrLf & _
        vbTab & vbTab & "  ,OBJECT_SCHEMA_NAME(st.objectid,dbid) SchemaName" & vbCrLf & _
        vbTab & vbTab & "  ,OBJECT_NAME(st.objectid,dbid) StoredProcedure" & vbCrLf & _
        vbTab & vbTab & "  ,SUM(cp.usecounts) Execution_count" & vbCrLf & _
        vbTab & "INTO #t2" & vbCrLf & _
        vbTab & " FROM sys.dm_exec_cached_plans cp" & vbCrLf & _
        vbTab & vbTab & vbTab & " CROSS APPLY sys.dm_exec_sql_text(cp.plan_handle) st" & vbCrLf & _
        vbTab & " where DB_NAME(st.dbid) is not null and cp.objtype = 'proc' and DB_NAME(st.dbid)<>'msdb'" & vbCrLf & _
        vbTab & "   group by " & vbCrLf & _
        vbTab & vbTab & "-- cp.plan_handle, DB_NAME(st.dbid)," & vbCrLf & _
        vbTab & vbTab & "-- OBJECT_SCHEMA_NAME(objectid,st.dbid), " & vbCrLf & _
        vbTab & vbTab & "DB_NAME(st.dbid) " & vbCrLf & _
        vbTab & vbTab & "  ,OBJECT_SCHEMA_NAME(st.objectid,dbid) " & vbCrLf & _
        vbTab & vbTab & "  ,OBJECT_NAME(st.objectid,dbid) " & vbTab & vbTab & vbCrLf & _
        vbTab & "  , OBJECT_NAME(objectid,st.dbid) " & vbCrLf & _
        vbTab & " SELECT t2.*, (t2.Execution_count-t1.Execution_count)/@Factor AS ExecutionPerSecond" & vbCrLf & _
        vbTab & " FROM #t2 t2" & vbCrLf & _
        vbTab & " JOIN #t1 t1 ON t1.DBName=t2.DBName AND t2.StoredProcedure=t1.StoredProcedure" & vbCrLf & _
        vbTab & " WHERE" & vbCrLf & _
        vbTab & " t2.Execution_count-t1.Execution_count>0 --> Active EPS")> _
    Public Property sql_GetLiveExecutionStatsCount() As String
        Get
            Return CType(Me("sql_GetLiveExecutionStatsCount"), String)
        End Get
        Set(ByVal value As String)
            Me("sql_GetLiveExecutionStatsCount") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute(vbTab & "create table #cmdresults(ip varchar(255))  " & vbCrLf & _
        vbTab & "insert into #cmdresults exec xp_cmdshell 'ipconfig | find ""IPv4 Address""'  " & vbCrLf & _
        vbTab & "select ltrim(rtrim(substring(ip,charindex(':',ip)+1,len(ip)))) from #cmdresults where ip is not null  " & vbCrLf & _
        vbTab & "drop table #cmdresults" & vbCrLf)> _
    Public Property sql_getIPAddress2() As String
        Get
            Return CType(Me("sql_getIPAddress2"), String)
        End Get
        Set(ByVal value As String)
            Me("sql_getIPAddress2") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("SELECT TOP 1 local_net_address FROM sys.dm_exec_connections WHERE session_id=@@SPID --> Different method")> _
    Public Property sql_getIPAddress() As String
        Get
            Return CType(Me("sql_getIPAddress"), String)
        End Get
        Set(ByVal value As String)
            Me("sql_getIPAddress") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("select @@servername AS HostName")> _
    Public Property sql_getMachineName() As String
        Get
            Return CType(Me("sql_getMachineName"), String)
        End Get
        Set(ByVal value As String)
            Me("sql_getMachineName") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("exec master.dbo.xp_getnetname")> _
    Public Property sql_getMachineName2() As String
        Get
            Return CType(Me("sql_getMachineName2"), String)
        End Get
        Set(ByVal value As String)
            Me("sql_getMachineName2") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("exec sp_configure 'remote admin connections', 1" & vbCrLf & _
        "reconfigure")> _
    Public Property sqlConfig_EnableDAC() As String
        Get
            Return CType(Me("sqlConfig_EnableDAC"), String)
        End Get
        Set(ByVal value As String)
            Me("sqlConfig_EnableDAC") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("--- All:" & vbCrLf & _
        "WITH A AS" & vbCrLf & _
        vbTab & "(" & vbCrLf & _
        vbTab & vbTab & "select (size*8)/1024 as size_mb from sysfiles" & vbCrLf & _
        vbTab & ")" & vbCrLf & _
        "SELECT SUM(size_mb)/1024 AS size_gb, SUM(size_mb) AS size_mb FROM A;" & vbCrLf)> _
    Public Property sql_getCurrentDatabaseSize() As String
        Get
            Return CType(Me("sql_getCurrentDatabaseSize"), String)
        End Get
        Set(ByVal value As String)
            Me("sql_getCurrentDatabaseSize") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("----- Specific drive" & vbCrLf & _
        "WITH A AS" & vbCrLf & _
        vbTab & "(" & vbCrLf & _
        vbTab & vbTab & "select (size*8)/1024 as size_mb from sysfiles WHERE LEFT(filename,1)='{%1}'" & vbCrLf & _
        vbTab & ")" & vbCrLf & _
        "SELECT SUM(size_mb)/1024 AS size_gb, SUM(size_mb) AS size_mb FROM A;" & vbCrLf)> _
    Public Property sql_getCurrentDatabaseSize_SpecificDrive() As String
        Get
            Return CType(Me("sql_getCurrentDatabaseSize_SpecificDrive"), String)
        End Get
        Set(ByVal value As String)
            Me("sql_getCurrentDatabaseSize_SpecificDrive") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("/*" & vbCrLf & _
        "This script provides helpful information on table rows/size for selected database" & vbCrLf & _
        "Modified on 7/2/2010 by Dan" & vbCrLf & _
        "Modified on 2/6/2010 by Dan - merged with table_rank" & vbCrLf & _
        "Modified on 1/8/2011 by Dan - Added last_update, better date for Excel compatibility" & vbCrLf & _
        "Fixed avg size per row on 25/05/2010 by Dan" & vbCrLf & _
        "Modified on 8/1/2012 by Dan - Added table size out of total DB size (using 2 derived q's)" & vbCrLf & _
        "Modified on 9/1/2012 by Dan - Supporting schema names (well, about 80%)" & vbCrLf & _
        "10/01/2012, Dan, Fixed div/0 error in some cases... Pushed into sqlLib" & vbCrLf & _
        vbCrLf & _
        "Note regarding (missing) filegroups" & vbCrLf & _
        "Table may belong to multiple filegroups, and since we want to display 1 line per table, filegroup may be misleading" & vbCrLf & _
        "*/" & vbCrLf & _
        "DECLARE @t Table ( tableName varchar(2000)," & vbCrLf & _
        "    numberofRows varchar(100)," & vbCrLf & _
        "    reservedSize varchar(50), -- TOTAL" & vbCrLf & _
        "    dataSize varchar(50), -- 1" & vbCrLf & _
        "    indexSize varchar(50), -- 2" & vbCrLf & _
        "    unusedSize varchar(50), -- 3 : 1+2+3 = TOTAL" & vbCrLf & _
        "    create_date SMALLDATETIME," & vbCrLf & _
        "    modify_date SMALLDATETIME" & vbCrLf & _
        ")" & vbCrLf & _
        vbCrLf & _
        vbTab & "-- Note: special (i mean, VERY special) table names may cause problem. can be recreated on my local Sandbox database." & vbCrLf & _
        vbTab & "INSERT INTO @t (tableName,numberofRows,reservedSize,dataSize,indexSize,unusedSize) " & vbCrLf & _
        vbTab & "-- EXEC sp_MSforeachtable @command1=""EXEC sp_spaceused  (SELECT QUOTENAME(?,''''))"";" & vbCrLf & _
        vbTab & "-- EXEC sp_MSforeachtable @command1=""EXEC sp_spaceused  (SELECT QUOTENAME('?'))"";" & vbCrLf & _
        vbTab & "EXEC sp_MSforeachtable @command1=""EXEC sp_spaceused '?'"";" & vbCrLf & _
        vbTab & vbCrLf & _
        vbTab & "--select quotename('[,-./0123456789:;<=>?@ABCDEFGHIJKLMNOPQRSTUVWXYZ[\]]^_`abcdefghijklmn]')" & vbCrLf & _
        vbCrLf & _
        vbTab & vbCrLf & _
        vbTab & "UPDATE @t SET create_date=st.create_date, modify_date=st.modify_date " & vbCrLf & _
        vbTab & "FROM @t t" & vbCrLf & _
        vbTab & "INNER JOIN sys.tables st ON t.tablename=st.name;" & vbCrLf & _
        vbTab & vbCrLf & _
        vbTab & "-- Temporary workaround to support schemas:" & vbCrLf & _
        vbTab & "-- sp_spaceused does not support schemas, which means it cannot be used" & vbCrLf & _
        vbTab & "-- for now, I will keep using it but will update the schema." & vbCrLf & _
        vbTab & "-- If a table appears in more than one schema, name will appear [n] times with the same size data" & vbCrLf & _
        vbTab & "-- Dan, Jan 2012" & vbCrLf & _
        vbCrLf & _
        "/*Combined with Rank*/" & vbCrLf & _
        vbTab & "DECLARE @tRank TABLE (table_name VARCHAR(1000), last_update SMALLDATETIME, table_rank_read BIGINT, table_rank_write BIGINT, table_rank_overall BIGINT);" & vbCrLf & _
        vbTab & "WITH AllDates AS" & vbCrLf & _
        vbTab & "(" & vbCrLf & _
        vbTab & vbTab & vbTab & "SELECT " & vbCrLf & _
        vbTab & vbTab & vbTab & "object_name(object_id) AS table_name," & vbCrLf & _
        vbTab & vbTab & vbTab & "last_user_seek AS gen_date" & vbCrLf & _
        vbTab & vbTab & vbTab & "from sys.dm_db_index_usage_stats" & vbCrLf & _
        vbTab & vbTab & vbTab & "WHERE database_id=db_id() AND object_id>100 AND OBJECTPROPERTY(object_id,'ISTABLE')=1" & vbCrLf & _
        vbTab & vbTab & "UNION" & vbCrLf & _
        vbTab & vbTab & vbTab & "SELECT " & vbCrLf & _
        vbTab & vbTab & vbTab & "object_name(object_id) AS table_name," & vbCrLf & _
        vbTab & vbTab & vbTab & "last_user_scan AS gen_date" & vbCrLf & _
        vbTab & vbTab & vbTab & "from sys.dm_db_index_usage_stats" & vbCrLf & _
        vbTab & vbTab & vbTab & "WHERE database_id=db_id() AND object_id>100 AND OBJECTPROPERTY(object_id,'ISTABLE')=1" & vbCrLf & _
        vbTab & vbTab & vbTab & vbCrLf & _
        vbTab & vbTab & "UNION" & vbCrLf & _
        vbTab & vbTab & vbTab & "SELECT " & vbCrLf & _
        vbTab & vbTab & vbTab & "object_name(object_id) AS table_name," & vbCrLf & _
        vbTab & vbTab & vbTab & "last_user_lookup AS gen_date" & vbCrLf & _
        vbTab & vbTab & vbTab & "from sys.dm_db_index_usage_stats" & vbCrLf & _
        vbTab & vbTab & vbTab & "WHERE database_id=db_id() AND object_id>100 AND OBJECTPROPERTY(object_id,'ISTABLE')=1" & vbCrLf & _
        vbTab & vbTab & "UNION" & vbCrLf & _
        vbTab & vbTab & vbTab & "SELECT name as table_name, ISNULL(modify_date,create_date) AS gen_date" & vbCrLf & _
        vbTab & vbTab & vbTab & "FROM sys.tables" & vbCrLf & _
        vbTab & ")" & vbCrLf & _
        vbTab & "INSERT @tRank(table_name,last_update, table_rank_read,table_rank_write,table_rank_overall)" & vbCrLf & _
        vbTab & "SELECT " & vbCrLf & _
        vbTab & vbTab & "a.table_name, " & vbCrLf & _
        vbTab & vbTab & "MAX(gen_date) AS last_updated," & vbCrLf & _
        vbTab & vbTab & "ISNULL(DATEDIFF(second,MAX(gen_date),GETDATE()),999999999) AS [table_rank_read] -- LOWER IS BETTER!" & vbCrLf & _
        vbTab & vbTab & ",ISNULL(DATEDIFF(second,MAX(b.last_user_update),GETDATE()),999999999) AS [table_rank_write]" & vbCrLf & _
        vbTab & vbTab & ",CASE " & vbCrLf & _
        vbTab & vbTab & vbTab & "WHEN ISNULL(DATEDIFF(second,MAX(gen_date),GETDATE()),999999999)<ISNULL(DATEDIFF(second,MAX(b.last_user_update),GETDATE()),999999999) THEN ISNULL(DATEDIFF(second,MAX(gen_date),GETDATE()),999999999) ELSE ISNULL(DATEDIFF(second,MAX(b.last_user_update),GETDATE()),999999999) " & vbCrLf & _
        vbTab & vbTab & "END AS table_rank_total--overall" & vbCrLf & _
        vbTab & "FROM" & vbCrLf & _
        vbTab & vbTab & "AllDates A" & vbCrLf & _
        vbTab & "LEFT JOIN" & vbCrLf & _
        vbTab & vbTab & "(" & vbCrLf & _
        vbTab & vbTab & vbTab & "SELECT " & vbCrLf & _
        vbTab & vbTab & vbTab & "object_name(object_id) AS table_name," & vbCrLf & _
        vbTab & vbTab & vbTab & "ISNULL(last_user_update, last_system_update) AS last_user_update --> including system updates as writes as well" & vbCrLf & _
        vbTab & vbTab & vbTab & "FROM sys.dm_db_index_usage_stats" & vbCrLf & _
        vbTab & vbTab & vbTab & "WHERE database_id=db_id() AND object_id>100 AND OBJECTPROPERTY(object_id,'ISTABLE')=1" & vbTab & vbTab & vbCrLf & _
        vbTab & vbTab & ") b ON a.table_name=b.table_name --> Last user update (for rank_write_" & vbCrLf & _
        vbTab & "GROUP BY a.table_name;" & vbCrLf & _
        vbTab & vbCrLf & _
        vbTab & vbCrLf & _
        "WITH A AS" & vbCrLf & _
        "(" & vbTab & vbTab & vbCrLf & _
        vbTab & "SELECT " & vbCrLf & _
        vbTab & vbTab & "tableName" & vbCrLf & _
        vbTab & vbTab & ",numberOfRows" & vbCrLf & _
        vbTab & vbTab & ",CAST(RTRIM(LTRIM(REPLACE(reservedSize,'KB',''))) AS BIGINT) AS Total_size_in_k" & vbCrLf & _
        vbTab & vbTab & ",CAST(RTRIM(LTRIM(REPLACE(reservedSize,'KB',''))) AS BIGINT)/1024/1024 AS Total_size_in_GB" & vbCrLf & _
        vbTab & vbTab & ",CAST(RTRIM(LTRIM(REPLACE(indexSize,'KB',''))) AS BIGINT) AS indexSize_in_k " & vbCrLf & _
        vbTab & vbTab & "--,CAST(RTRIM(LTRIM(REPLACE(reservedSize,'KB',''))) AS BIGINT) + CAST(RTRIM(LTRIM(REPLACE(indexSize,'KB',''))) AS BIGINT) AS total_size_in_k " & vbCrLf & _
        vbTab & vbTab & ",CAST(RTRIM(LTRIM(REPLACE(dataSize,'KB',''))) AS BIGINT) AS data_size_in_k " & vbCrLf & _
        vbTab & vbTab & ",CAST(RTRIM(LTRIM(REPLACE(unusedSize,'KB',''))) AS BIGINT) AS unused_size_in_k " & vbCrLf & _
        vbTab & vbTab & ",CASE WHEN CAST(numberOfRows AS INT)>0 THEN" & vbCrLf & _
        vbTab & vbTab & vbTab & vbTab & "CAST (" & vbCrLf & _
        vbTab & vbTab & vbTab & vbTab & vbTab & "(CAST(RTRIM(LTRIM(REPLACE(dataSize,'KB',''))) AS FLOAT) + CAST(RTRIM(LTRIM(REPLACE(indexSize,'KB',''))) AS FLOAT))  / CAST(numberOfRows AS FLOAT)" & vbCrLf & _
        vbTab & vbTab & vbTab & vbTab & "AS NUMERIC(19,2))" & vbCrLf & _
        vbTab & vbTab & vbTab & "ELSE" & vbCrLf & _
        vbTab & vbTab & vbTab & vbTab & "0" & vbCrLf & _
        vbTab & vbTab & vbTab & "END" & vbCrLf & _
        vbTab & vbTab & vbTab & "AS size_per_row_in_k" & vbCrLf & _
        vbTab & vbTab & ",CASE WHEN CAST(RTRIM(LTRIM(REPLACE(dataSize,'KB',''))) AS BIGINT)>0 THEN" & vbTab & vbCrLf & _
        vbTab & vbTab & vbTab & "CAST(RTRIM(LTRIM(REPLACE(indexSize,'KB',''))) AS BIGINT) * 100 / (CAST(RTRIM(LTRIM(REPLACE(dataSize,'KB',''))) AS BIGINT))-- + CAST(RTRIM(LTRIM(REPLACE(indexSize,'KB',''))) AS BIGINT))" & vbCrLf & _
        vbTab & vbTab & vbTab & "ELSE" & vbCrLf & _
        vbTab & vbTab & vbTab & "0" & vbCrLf & _
        vbTab & vbTab & "END AS index_outof_data_ratio_percent -- how much % index is out of the data" & vbCrLf & _
        vbTab & vbTab & ",create_date" & vbCrLf & _
        vbTab & vbTab & ",modify_date" & vbCrLf & _
        vbTab & vbTab & ",last_update" & vbCrLf & _
        vbTab & vbTab & ",tr.table_rank_read" & vbCrLf & _
        vbTab & vbTab & ",tr.table_rank_write" & vbCrLf & _
        vbTab & vbTab & ",tr.table_rank_overall AS table_rank_total --> for BC" & vbCrLf & _
        vbTab & vbTab & "FROM @t t" & vbCrLf & _
        vbTab & vbTab & "INNER JOIN @tRank tr ON t.tableName=tr.table_name" & vbCrLf & _
        "), B AS" & vbCrLf & _
        vbTab & "(" & vbCrLf & _
        vbTab & vbTab & "SELECT SUM(Total_size_in_k) AS Total_table_size_K FROM A" & vbCrLf & _
        vbTab & ")" & vbCrLf & _
        vbTab & "SELECT TOP {%1}" & vbCrLf & _
        vbTab & vbTab & "--A.tableName," & vbCrLf & _
        vbTab & vbTab & "REPLACE(sc.name + '.','dbo.','') + A.tableName AS tableName, --> quick workaround to avoid writing dbo.*" & vbCrLf & _
        vbTab & vbTab & "A.numberOfRows," & vbCrLf & _
        vbTab & vbTab & "A.Total_size_in_k," & vbCrLf & _
        vbTab & vbTab & "A.Total_size_in_GB," & vbCrLf & _
        vbTab & vbTab & "A.Total_size_in_k*100.0/CASE WHEN B.Total_table_size_K>0 THEN B.Total_table_size_K ELSE 1 END AS 'PR_Size_outOf_Total_Space'," & vbCrLf & _
        vbTab & vbTab & "A.IndexSize_in_K," & vbCrLf & _
        vbTab & vbTab & "A.data_size_in_k," & vbCrLf & _
        vbTab & vbTab & "A.unused_size_in_k," & vbCrLf & _
        vbTab & vbTab & "A.index_outof_data_ratio_percent," & vbCrLf & _
        vbTab & vbTab & "A.create_date," & vbCrLf & _
        vbTab & vbTab & "A.modify_date," & vbCrLf & _
        vbTab & vbTab & "A.last_update," & vbCrLf & _
        vbTab & vbTab & "A.table_rank_read," & vbCrLf & _
        vbTab & vbTab & "A.table_rank_write," & vbCrLf & _
        vbTab & vbTab & "A.table_rank_total" & vbCrLf & _
        vbTab & "FROM A CROSS JOIN B" & vbCrLf & _
        vbTab & "INNER JOIN sys.tables st ON a.tableName=st.name" & vbCrLf & _
        vbTab & "LEFT JOIN sys.schemas sc ON st.schema_id=sc.schema_id" & vbCrLf & _
        vbTab & vbTab & "ORDER BY " & vbCrLf & _
        vbTab & vbTab & "--tableName " & vbCrLf & _
        vbTab & vbTab & "total_size_in_k DESC --" & vbCrLf & _
        vbCrLf & _
        vbCrLf)> _
    Public Property sql_ListTables_Full_TopX_SQLServer() As String
        Get
            Return CType(Me("sql_ListTables_Full_TopX_SQLServer"), String)
        End Get
        Set(ByVal value As String)
            Me("sql_ListTables_Full_TopX_SQLServer") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("/*" & vbCrLf & _
        vbTab & "(c)2012, Dan Miller" & vbCrLf & _
        vbTab & vbCrLf & _
        vbTab & "Notes:" & vbCrLf & _
        vbTab & "------" & vbCrLf & _
        vbTab & "- Return should be in PRINT and not SELECT, otherwise it will be truncated." & vbCrLf & _
        vbTab & "- Still missing: " & vbCrLf & _
        vbTab & vbTab & vbTab & "formulas, " & vbCrLf & _
        vbTab & vbTab & vbTab & "partitions, " & vbCrLf & _
        vbTab & vbTab & vbTab & "identities different than default," & vbCrLf & _
        vbTab & vbTab & vbTab & "stuff I didn't realize that was missing, yet. ;)" & vbCrLf & _
        "*/" & vbTab & vbCrLf & _
        vbTab & "DECLARE @scriptIdentity BIT = 0," & vbCrLf & _
        vbTab & vbTab & vbTab & "@AllowAllNulls BIT = 0," & vbCrLf & _
        vbTab & vbTab & vbTab & "@scriptPK BIT = 1," & vbCrLf & _
        vbTab & vbTab & vbTab & "@tname NVARCHAR(300) = ''," & vbCrLf & _
        vbTab & vbTab & vbTab & "@st VARCHAR(4000) = '', " & vbCrLf & _
        vbTab & vbTab & vbTab & "@st2 VARCHAR(500) = '' --> used for PK" & vbCrLf & _
        vbCrLf & _
        vbCrLf & _
        vbTab & vbCrLf & _
        vbTab & "IF OBJECT_ID(@tname) IS NOT NULL" & vbCrLf & _
        vbTab & "BEGIN" & vbCrLf & _
        vbTab & vbTab & "SET @st = 'CREATE TABLE ' + @tname + '" & vbCrLf & _
        vbTab & vbTab & "('" & vbCrLf & _
        vbTab & vbTab & "SELECT" & vbCrLf & _
        vbTab & vbTab & vbTab & "@st +=" & vbCrLf & _
        vbTab & vbTab & vbTab & "sc.COLUMN_NAME + ' ' +" & vbCrLf & _
        vbTab & vbTab & vbTab & "sc.DATA_TYPE + ' ' +" & vbCrLf & _
        vbTab & vbTab & vbTab & "CASE " & vbCrLf & _
        vbTab & vbTab & vbTab & vbTab & "WHEN (sc.CHARACTER_MAXIMUM_LENGTH IS NOT NULL) " & vbCrLf & _
        vbTab & vbTab & vbTab & vbTab & vbTab & "AND (sc.CHARACTER_MAXIMUM_LENGTH>0) " & vbCrLf & _
        vbTab & vbTab & vbTab & vbTab & vbTab & "THEN '('+ CAST(sc.CHARACTER_MAXIMUM_LENGTH AS VARCHAR(10)) + ')'" & vbCrLf & _
        vbTab & vbTab & vbTab & vbTab & "ELSE ''" & vbCrLf & _
        vbTab & vbTab & vbTab & "END + " & vbCrLf & _
        vbTab & vbTab & vbTab & "CASE" & vbCrLf & _
        vbTab & vbTab & vbTab & vbTab & "WHEN (columnproperty(OBJECT_ID(@tname),sc.COLUMN_NAME,'IsIdentity')=1) AND (@scriptIdentity=1)" & vbCrLf & _
        vbTab & vbTab & vbTab & vbTab & "THEN ' IDENTITY '" & vbCrLf & _
        vbTab & vbTab & vbTab & vbTab & "ELSE ''" & vbCrLf & _
        vbTab & vbTab & vbTab & "END +" & vbCrLf & _
        vbTab & vbTab & vbTab & "CASE " & vbCrLf & _
        vbTab & vbTab & vbTab & vbTab & "WHEN (sc.IS_NULLABLE = 'NO' AND @AllowAllNulls=0) THEN ' NOT NULL ' ELSE ' NULL '" & vbCrLf & _
        vbTab & vbTab & vbTab & "END + " & vbTab & vbTab & vbCrLf & _
        vbTab & vbTab & vbTab & "CASE " & vbCrLf & _
        vbTab & vbTab & vbTab & vbTab & "WHEN sc.COLUMN_DEFAULT IS NOT NULL THEN ' DEFAULT ' + CAST(sc.COLUMN_DEFAULT AS VARCHAR(100))" & vbCrLf & _
        vbTab & vbTab & vbTab & vbTab & "ELSE ''" & vbCrLf & _
        vbTab & vbTab & vbTab & "END + " & vbTab & vbCrLf & _
        vbTab & vbTab & vbTab & "CASE -- We do this trick instead of removing replacing the last ',' with ')'" & vbCrLf & _
        vbTab & vbTab & vbTab & vbTab & "WHEN sc.ORDINAL_POSITION = (" & vbCrLf & _
        vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "SELECT MAX(ORDINAL_POSITION) FROM information_schema.columns" & vbCrLf & _
        vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "WHERE " & vbCrLf & _
        vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "[TABLE_NAME]=@tname -- If i send 'MyTable' (instead of dbo.MyTable)" & vbCrLf & _
        vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "OR" & vbCrLf & _
        vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "[TABLE_SCHEMA] + '.' + [TABLE_NAME] = @tname -- If I send 'SchemaName.MyTable'" & vbCrLf & _
        vbTab & vbTab & vbTab & vbTab & ") THEN '' ELSE ',' -- Used to be ')' or ','. Now only comma because later on we deal with the PK" & vbCrLf & _
        vbTab & vbTab & vbTab & vbTab & "END +" & vbCrLf & _
        vbTab & vbTab & vbTab & "'" & vbCrLf & _
        vbTab & vbTab & vbTab & "'" & vbCrLf & _
        vbTab & vbTab & vbTab & "--AS CREATE_SQL" & vbCrLf & _
        vbTab & vbTab & "FROM" & vbCrLf & _
        vbTab & vbTab & vbTab & "information_schema.columns sc" & vbCrLf & _
        vbTab & vbTab & "WHERE " & vbCrLf & _
        vbTab & vbTab & vbTab & "sc.[TABLE_NAME]=@tname -- If i send 'MyTable' (instead of dbo.MyTable)" & vbCrLf & _
        vbTab & vbTab & "OR" & vbCrLf & _
        vbTab & vbTab & vbTab & "sc.[TABLE_SCHEMA] + '.' + sc.[TABLE_NAME] = @tname -- If I send 'SchemaName.MyTable'" & vbCrLf & _
        vbTab & vbTab & "ORDER BY sc.ORDINAL_POSITION" & vbCrLf & _
        vbTab & "----" & vbCrLf & _
        vbTab & vbTab & "IF @scriptPK=1 " & vbCrLf & _
        vbTab & vbTab & "BEGIN" & vbCrLf & _
        vbTab & vbTab & vbTab & "SELECT @st2 += ', PRIMARY KEY ('" & vbCrLf & _
        vbTab & vbTab & vbTab & vbCrLf & _
        vbTab & vbTab & vbTab & "SELECT @st2 +=  b.COLUMN_NAME + ','" & vbCrLf & _
        vbTab & vbTab & vbTab & "FROM information_schema.table_constraints A" & vbCrLf & _
        vbTab & vbTab & vbTab & "JOIN INFORMATION_SCHEMA.CONSTRAINT_COLUMN_USAGE B ON A.CONSTRAINT_NAME = B.CONSTRAINT_NAME" & vbCrLf & _
        vbTab & vbTab & vbTab & "WHERE " & vbCrLf & _
        vbTab & vbTab & vbTab & vbTab & "a.CONSTRAINT_TYPE='PRIMARY KEY' AND" & vbCrLf & _
        vbTab & vbTab & vbTab & vbTab & "(" & vbCrLf & _
        vbTab & vbTab & vbTab & vbTab & vbTab & "a.[TABLE_NAME]=@tname -- If i send 'MyTable' (instead of dbo.MyTable)" & vbCrLf & _
        vbTab & vbTab & vbTab & vbTab & "OR" & vbCrLf & _
        vbTab & vbTab & vbTab & vbTab & vbTab & "a.[TABLE_SCHEMA] + '.' + a.[TABLE_NAME] = @tname -- If I send 'SchemaName.MyTable'" & vbCrLf & _
        vbTab & vbTab & vbTab & vbTab & ")" & vbCrLf & _
        vbTab & vbTab & vbTab & "SELECT @st2 += ')'" & vbCrLf & _
        vbTab & vbTab & vbTab & vbCrLf & _
        vbTab & vbTab & vbTab & "SELECT @st2 = REPLACE(@st2,',)',')')" & vbCrLf & _
        vbCrLf & _
        vbTab & vbTab & vbTab & "IF LTRIM(RTRIM(@st2))<>', PRIMARY KEY ()' SELECT @st += @st2 --> not found, don't report" & vbCrLf & _
        vbCrLf & _
        vbTab & vbTab & "END" & vbCrLf & _
        vbTab & vbTab & "SET @st += '" & vbCrLf & _
        vbTab & vbTab & ")' -- 'Always" & vbCrLf & _
        vbTab & "END" & vbCrLf & _
        vbTab & "PRINT @st" & vbCrLf & _
        vbTab & "SELECT @st")> _
    Public Property sql_showCreateTableSyntax() As String
        Get
            Return CType(Me("sql_showCreateTableSyntax"), String)
        End Get
        Set(ByVal value As String)
            Me("sql_showCreateTableSyntax") = value
        End Set
    End Property

    <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Server=tcp:{ServerName}.database.windows.net;Database={DatabaseName};User ID={Username" & _
        "}@{ServerName};Password={Password};Trusted_Connection=False;Encrypt=True;")> _
    Public ReadOnly Property SQLConnString_DotNet_SQLAuthentication_Azure() As String
        Get
            Return CType(Me("SQLConnString_DotNet_SQLAuthentication_Azure"), String)
        End Get
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Driver={PostgreSQL 64-Bit ODBC Drivers}; Server={ServerName}; Port=5432; Database={Dat" & _
        "abaseName}; Uid={Username}; Pwd={Password};")> _
    Public Property SQLConnString_PostgreSQL_ODBC_64Bit() As String
        Get
            Return CType(Me("SQLConnString_PostgreSQL_ODBC_64Bit"), String)
        End Get
        Set(ByVal value As String)
            Me("SQLConnString_PostgreSQL_ODBC_64Bit") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Driver={PostgreSQL ANSI}; Server={ServerName}; Port=5432; Database={DatabaseName}; Uid" & _
        "={Username}; Pwd={Password};")> _
    Public Property SQLConnString_PostgreSQL_ODBC_ANSI() As String
        Get
            Return CType(Me("SQLConnString_PostgreSQL_ODBC_ANSI"), String)
        End Get
        Set(ByVal value As String)
            Me("SQLConnString_PostgreSQL_ODBC_ANSI") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("select datname AS DBName from pg_database;")> _
    Public Property sql_GetDatabases_PostgreSQL() As String
        Get
            Return CType(Me("sql_GetDatabases_PostgreSQL"), String)
        End Get
        Set(ByVal value As String)
            Me("sql_GetDatabases_PostgreSQL") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Driver={PostgreSQL UNICODE}; Server={ServerName}; Port=5432; Database={DatabaseName};" & _
        " Uid={Username}; Pwd={Password};")> _
    Public Property SQLConnString_PostgreSQL_ODBC_UNICODE() As String
        Get
            Return CType(Me("SQLConnString_PostgreSQL_ODBC_UNICODE"), String)
        End Get
        Set(ByVal value As String)
            Me("SQLConnString_PostgreSQL_ODBC_UNICODE") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("select version();")> _
    Public Property sql_GetVersion_PostgreSQL() As String
        Get
            Return CType(Me("sql_GetVersion_PostgreSQL"), String)
        End Get
        Set(ByVal value As String)
            Me("sql_GetVersion_PostgreSQL") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("select relname AS name from pg_stat_user_tables WHERE schemaname='public'")> _
    Public Property sql_ListTables_Simple_PostgreSQL() As String
        Get
            Return CType(Me("sql_ListTables_Simple_PostgreSQL"), String)
        End Get
        Set(ByVal value As String)
            Me("sql_ListTables_Simple_PostgreSQL") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("select count(1) as texists from pg_stat_user_tables WHERE schemaname='public' and rel" & _
        "name='{object_name}';" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))> _
    Public Property sql_objectExists_PostgreSQL() As String
        Get
            Return CType(Me("sql_objectExists_PostgreSQL"), String)
        End Get
        Set(ByVal value As String)
            Me("sql_objectExists_PostgreSQL") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("/*" & vbCrLf & _
        vbTab & "changelog -" & vbCrLf & _
        vbTab & "10/04/2012 - Created" & vbCrLf & _
        vbTab & "15/04/2012 - Added Allocated used/free space" & vbCrLf & _
        vbTab & "17/04/2012 - Added max size (desc+numeric)" & vbCrLf & _
        "*/" & vbCrLf & _
        "DECLARE @FileLogicalName VARCHAR(250) " & vbCrLf & _
        "SET @FileLogicalName='{LogicalFileName}' --> If filename is not found, id will be null and data for ALL files will be returned. Cool!" & vbCrLf & _
        vbCrLf & _
        vbCrLf & _
        vbTab & "DECLARE @FileId INT" & vbCrLf & _
        vbTab & "--SELECT @FileId = [file_id] FROM sys.database_files WHERE [name]=@FileLogicalName" & vbCrLf & _
        vbTab & "SELECT @FileId = FILE_IDEX(@FileLogicalName)" & vbCrLf & _
        vbCrLf & _
        vbTab & "SELECT " & vbCrLf & _
        vbTab & vbTab & "DB_NAME() AS database_name," & vbCrLf & _
        vbTab & vbTab & "sf.[file_id], " & vbCrLf & _
        vbTab & vbTab & "sf.file_guid, " & vbCrLf & _
        vbTab & vbTab & "sf.type_desc," & vbCrLf & _
        vbTab & vbTab & "sf.[name] AS logical_name," & vbCrLf & _
        vbTab & vbTab & "sf.physical_name," & vbCrLf & _
        vbTab & vbTab & "vfs.size_on_disk_bytes/1024/1024 AS file_size_mb," & vbCrLf & _
        vbTab & vbTab & "CASE WHEN sf.is_percent_growth=0 THEN sf.growth/128 ELSE sf.growth END AS growth," & vbCrLf & _
        vbTab & vbTab & "CASE WHEN sf.is_percent_growth=0 THEN CAST(sf.growth/128 AS VARCHAR(30)) +'mb' ELSE CAST(sf.growth AS VARCHAR(10)) + '%' END AS growth_desc," & vbCrLf & _
        vbTab & vbTab & "convert(decimal(12,2),round(fileproperty(sf.name,'SpaceUsed')/128.000,2)) AS allocated_space_mb," & vbCrLf & _
        vbTab & vbTab & "CASE " & vbCrLf & _
        vbTab & vbTab & vbTab & "WHEN vfs.size_on_disk_bytes/1024/1024 - convert(decimal(12,2),round(fileproperty(sf.name,'SpaceUsed')/128.000,2))>0 THEN" & vbCrLf & _
        vbTab & vbTab & vbTab & "vfs.size_on_disk_bytes/1024/1024 - convert(decimal(12,2),round(fileproperty(sf.name,'SpaceUsed')/128.000,2))" & vbCrLf & _
        vbTab & vbTab & vbTab & "ELSE" & vbCrLf & _
        vbTab & vbTab & vbTab & "0 END AS free_space_mb," & vbCrLf & _
        vbTab & vbTab & "convert(" & vbCrLf & _
        vbTab & vbTab & vbTab & vbTab & "decimal(12,2),100*(convert(decimal(12,2),round(fileproperty(sf.name,'SpaceUsed')/128.000,2)))/(vfs.size_on_disk_bytes/1024.0/1024.0)" & vbCrLf & _
        vbTab & vbTab & vbTab & "   ) AS allocated_space_pr," & vbCrLf & _
        vbTab & vbTab & "sf.is_percent_growth," & vbCrLf & _
        vbTab & vbTab & "CASE WHEN sf.max_size=-1 THEN 'Unlimited' ELSE CAST((sf.max_size)/128 AS VARCHAR(10)) + 'mb' END AS max_size_mb_desc," & vbCrLf & _
        vbTab & vbTab & "CASE WHEN sf.max_size=-1 THEN -1 ELSE (sf.max_size)/128  END AS max_size_mb," & vbCrLf & _
        vbTab & vbTab & "sf.data_space_id, " & vbCrLf & _
        vbTab & vbTab & "fg.name AS [filegroup_name]," & vbCrLf & _
        vbCrLf & _
        vbTab & vbTab & "------ Section below will be used for deltas" & vbCrLf & _
        vbTab & vbTab & "vfs.sample_ms, --> Number of milliseconds since the computer was started. This column can be used to compare different outputs from this function." & vbCrLf & _
        vbTab & vbTab & "GETDATE() AS request_timestamp," & vbCrLf & _
        vbTab & vbTab & "vfs.num_of_bytes_read," & vbCrLf & _
        vbTab & vbTab & "vfs.num_of_bytes_written," & vbCrLf & _
        vbTab & vbTab & "vfs.num_of_reads, -- Number of reads issued on the file. Prefer using the two above" & vbCrLf & _
        vbTab & vbTab & "vfs.num_of_writes," & vbCrLf & _
        vbTab & vbTab & "CAST(0 AS BIGINT) AS num_of_bytes_read_since_last_call, --> for sqlLib usage" & vbCrLf & _
        vbTab & vbTab & "CAST(0 AS BIGINT) AS num_of_bytes_write_since_last_call, --> """ & vbCrLf & _
        vbTab & vbTab & "CAST(0 AS BIGINT) AS avg_bytes_read_per_second," & vbCrLf & _
        vbTab & vbTab & "CAST(0 AS BIGINT) AS avg_bytes_write_per_second" & vbCrLf & _
        vbTab & "FROM" & vbCrLf & _
        vbTab & vbTab & "sys.dm_io_virtual_file_stats(DB_ID(),@FileId) vfs " & vbCrLf & _
        vbTab & vbTab & "JOIN sys.database_files sf ON vfs.file_id=sf.file_id" & vbCrLf & _
        vbTab & vbTab & "LEFT JOIN sys.filegroups fg ON sf.data_space_id=fg.data_space_id" & vbCrLf & _
        vbTab & vbTab & vbCrLf & _
        vbCrLf)> _
    Public Property sql_getFileStats() As String
        Get
            Return CType(Me("sql_getFileStats"), String)
        End Get
        Set(ByVal value As String)
            Me("sql_getFileStats") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("exec xp_msver 'ProcessorCount'")> _
    Public Property sql_getNumberOfCPU() As String
        Get
            Return CType(Me("sql_getNumberOfCPU"), String)
        End Get
        Set(ByVal value As String)
            Me("sql_getNumberOfCPU") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("select sqlserver_start_time, datediff(day,sqlserver_start_time,GETDATE()) AS running_" & _
        "days from sys.dm_os_sys_info")> _
    Public Property sql_getSqlServiceRunningTime() As String
        Get
            Return CType(Me("sql_getSqlServiceRunningTime"), String)
        End Get
        Set(ByVal value As String)
            Me("sql_getSqlServiceRunningTime") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Provider=OraOLEDB.Oracle;Data Source={ServerName};User Id={Username};Password={Passw" & _
        "ord};OLEDB.NET=True;")> _
    Public Property SQLConnString_Oracle_OLEDB_DotNet() As String
        Get
            Return CType(Me("SQLConnString_Oracle_OLEDB_DotNet"), String)
        End Get
        Set(ByVal value As String)
            Me("SQLConnString_Oracle_OLEDB_DotNet") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Provider=msdaora;Data Source={ServerName};User Id={Username};Password={Password};")> _
    Public Property SQLConnString_Oracle_OLEDB() As String
        Get
            Return CType(Me("SQLConnString_Oracle_OLEDB"), String)
        End Get
        Set(ByVal value As String)
            Me("SQLConnString_Oracle_OLEDB") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("select * from v$version")> _
    Public Property sql_GetVersion_Oracle() As String
        Get
            Return CType(Me("sql_GetVersion_Oracle"), String)
        End Get
        Set(ByVal value As String)
            Me("sql_GetVersion_Oracle") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("select TABLESPACE_NAME AS DBName from user_tablespaces")> _
    Public Property sql_GetDatabases_Oracle() As String
        Get
            Return CType(Me("sql_GetDatabases_Oracle"), String)
        End Get
        Set(ByVal value As String)
            Me("sql_GetDatabases_Oracle") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("select count(1)  from all_tables " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "where table_name = '{object_name}'")> _
    Public Property sql_objectExists_Oracle() As String
        Get
            Return CType(Me("sql_objectExists_Oracle"), String)
        End Get
        Set(ByVal value As String)
            Me("sql_objectExists_Oracle") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("WITH A AS" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & vbTab & "SELECT DB_NAME(database_id) AS d" & _
        "bname," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & vbTab & "Name AS Logical_Name," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & vbTab & "Physical_Name, " & _
        "(size*8)/1024 dbsize" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & vbTab & "FROM sys.master_files" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ")" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "SELECT dbname, SUM(dbs" & _
        "ize) AS dbsize FROM A" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "GROUP BY dbname" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "")> _
    Public Property sql_GetAllDatabasesSize() As String
        Get
            Return CType(Me("sql_GetAllDatabasesSize"), String)
        End Get
        Set(ByVal value As String)
            Me("sql_GetAllDatabasesSize") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property Setting() As String
        Get
            Return CType(Me("Setting"), String)
        End Get
        Set(ByVal value As String)
            Me("Setting") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("----- 2012 Version" & vbCrLf & _
        "WITH A AS (" & vbCrLf & _
        "SELECT" & vbCrLf & _
        vbTab & "MIN(os.physical_memory_kb/1024) AS OS_physical_memory_in_mb" & vbCrLf & _
        vbTab & ",MIN(mem.OS_free_physical_memory_in_mb) AS OS_free_physical_memory_in_mb" & vbCrLf & _
        vbTab & ",MIN(mem.OS_free_physical_memory_in_PR) AS OS_free_physical_memory_in_PR" & vbCrLf & _
        vbTab & ",CASE  -- If ""no limit"" (2147483647) - set value to machine's total memory" & vbCrLf & _
        vbTab & vbTab & "WHEN MIN(config.SQL_Server_maximum)=2147483647 THEN MIN(os.physical_memory_kb/1024) " & vbCrLf & _
        vbTab & vbTab & "ELSE CAST(MIN(config.SQL_Server_maximum) AS BIGINT) " & vbCrLf & _
        vbTab & vbTab & "END AS SQL_Maximum_memory_mb" & vbCrLf & _
        vbTab & ",CASE " & vbCrLf & _
        vbTab & vbTab & "WHEN SUM(virtual_memory_committed_kb)/1024<=MIN(config.SQL_Server_maximum) THEN SUM(virtual_memory_committed_kb)/1024 " & vbCrLf & _
        vbTab & vbTab & "ELSE CAST(MIN(config.SQL_Server_maximum) AS BIGINT)" & vbCrLf & _
        vbTab & "END AS SQL_Total_committed_mb" & vbCrLf & _
        vbTab & "-- ^^ Using a trick to make sure the commited value is not higher than the max-config value. This happens sometimes with a small difference" & vbCrLf & _
        vbTab & "-- ^^ We want to keep it the same for the % calc below" & vbCrLf & _
        vbCrLf & _
        "FROM" & vbCrLf & _
        vbTab & "sys.dm_os_memory_clerks" & vbCrLf & _
        "CROSS JOIN sys.dm_os_sys_info os" & vbCrLf & _
        "CROSS JOIN (" & vbCrLf & _
        vbTab & vbTab & vbTab & "SELECT" & vbCrLf & _
        vbTab & vbTab & vbTab & vbTab & "cfg.value_in_use AS SQL_Server_maximum" & vbCrLf & _
        vbTab & vbTab & vbTab & "FROM" & vbCrLf & _
        vbTab & vbTab & vbTab & vbTab & "sys.configurations AS cfg" & vbCrLf & _
        vbTab & vbTab & vbTab & "WHERE" & vbCrLf & _
        vbTab & vbTab & vbTab & vbTab & "[Name]='max server memory (MB)'" & vbCrLf & _
        vbTab & ") AS config" & vbCrLf & _
        "CROSS JOIN" & vbCrLf & _
        vbTab & "(" & vbCrLf & _
        vbTab & "SELECT mem.available_physical_memory_kb/1024 AS OS_free_physical_memory_in_mb, (mem.available_physical_memory_kb*100/mem.total_physical_memory_kb) AS OS_free_physical_memory_in_PR " & vbCrLf & _
        vbTab & "FROM sys.dm_os_sys_memory mem" & vbCrLf & _
        vbTab & ") AS mem" & vbCrLf & _
        ") " & vbCrLf & _
        "SELECT " & vbCrLf & _
        vbTab & "A.OS_physical_memory_in_mb " & vbCrLf & _
        vbTab & ",A.OS_free_physical_memory_in_mb" & vbCrLf & _
        vbTab & ",A.OS_free_physical_memory_in_PR" & vbCrLf & _
        vbTab & ",A.SQL_Maximum_memory_mb" & vbCrLf & _
        vbTab & ",A.SQL_Total_committed_mb" & vbCrLf & _
        vbTab & ",(A.SQL_Total_committed_mb*100)/A.SQL_Maximum_memory_mb AS SQL_Memory_commited_PR" & vbCrLf & _
        vbTab & ",(A.SQL_Maximum_memory_mb*100)/A.OS_physical_memory_in_mb AS OS_SQL_Memory_ratio_PR" & vbCrLf & _
        vbTab & "FROM A;")> _
    Public Property sql_memoryinfo_SQLServer_2012() As String
        Get
            Return CType(Me("sql_memoryinfo_SQLServer_2012"), String)
        End Get
        Set(ByVal value As String)
            Me("sql_memoryinfo_SQLServer_2012") = value
        End Set
    End Property

    <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("DECLARE @TheTable NVARCHAR(255) = '{table}';" & vbCrLf & _
        "DECLARE @t Table ( tableName varchar(2000)," & vbCrLf & _
        "    numberofRows varchar(100)," & vbCrLf & _
        "    reservedSize varchar(50), -- TOTAL" & vbCrLf & _
        "    dataSize varchar(50), -- 1" & vbCrLf & _
        "    indexSize varchar(50), -- 2" & vbCrLf & _
        "    unusedSize varchar(50), -- 3 : 1+2+3 = TOTAL" & vbCrLf & _
        "    create_date SMALLDATETIME," & vbCrLf & _
        "    modify_date SMALLDATETIME" & vbCrLf & _
        ")" & vbCrLf & _
        vbCrLf & _
        vbTab & "-- note sp_spaceused does not support schema.. Crap!" & vbCrLf & _
        vbTab & "INSERT INTO @t (tableName,numberofRows,reservedSize,dataSize,indexSize,unusedSize) " & vbCrLf & _
        vbTab & "EXEC sp_spaceused @TheTable; -- Only for Number of Rows (currently)" & vbCrLf & _
        vbTab & "--SELECT * FROM @t;" & vbCrLf & _
        vbCrLf & _
        "----- Table" & vbCrLf & _
        vbTab & "WITH A AS" & vbCrLf & _
        vbTab & "(" & vbCrLf & _
        vbTab & vbTab & vbTab & "SELECT " & vbCrLf & _
        vbTab & vbTab & vbTab & "@TheTable AS table_name," & vbCrLf & _
        vbTab & vbTab & vbTab & "GETDATE() as time_stamp, --> so code can do the diffs from this value" & vbCrLf & _
        vbTab & vbTab & vbTab & "st.create_date, st.modify_date" & vbCrLf & _
        vbTab & vbTab & vbTab & "from sys.tables st " & vbCrLf & _
        vbTab & vbTab & vbTab & "WHERE OBJECT_ID=OBJECT_ID(@TheTable)" & vbCrLf & _
        vbTab & vbTab & vbTab & "GROUP BY st.create_date, st.modify_date --> only because of the MAX's (since dm_db_index_usage_stats is per index)" & vbCrLf & _
        vbTab & ")" & vbCrLf & _
        vbTab & ", AA AS" & vbCrLf & _
        vbTab & "(" & vbCrLf & _
        vbTab & vbTab & vbTab & "SELECT " & vbCrLf & _
        vbTab & vbTab & vbTab & "@TheTable AS table_name," & vbCrLf & _
        vbTab & vbTab & vbTab & "GETDATE() as time_stamp, --> so code can do the diffs from this value" & vbCrLf & _
        vbTab & vbTab & vbTab & "MAX(last_user_lookup) AS last_user_lookup, " & vbCrLf & _
        vbTab & vbTab & vbTab & "MAX(last_user_scan) AS last_user_scan," & vbCrLf & _
        vbTab & vbTab & vbTab & "MAX(last_user_seek) AS last_user_seek," & vbCrLf & _
        vbTab & vbTab & vbTab & "MAX(usg.last_user_update) AS last_user_update" & vbCrLf & _
        vbTab & vbTab & vbTab & "FROM sys.dm_db_index_usage_stats usg" & vbCrLf & _
        vbTab & vbTab & vbTab & "WHERE (usg.object_id=OBJECT_ID(@TheTable)) AND (usg.database_id=db_id()) " & vbCrLf & _
        vbTab & ")" & vbCrLf & _
        vbTab & ", B AS" & vbCrLf & _
        vbTab & "(" & vbCrLf & _
        vbTab & vbTab & "SELECT COUNT(1) AS NumIndexes" & vbCrLf & _
        vbTab & vbTab & "FROM sys.indexes si WHERE si.object_id=OBJECT_ID(@TheTable)" & vbCrLf & _
        vbTab & "), C AS" & vbCrLf & _
        vbTab & "(" & vbCrLf & _
        vbTab & vbTab & "SELECT COUNT(1) AS NumDefaultConstraints" & vbCrLf & _
        vbTab & vbTab & "FROM sys.default_constraints" & vbCrLf & _
        vbTab & vbTab & "WHERE parent_object_id=OBJECT_ID(@TheTable)" & vbCrLf & _
        vbTab & "), D AS" & vbCrLf & _
        vbTab & "(" & vbCrLf & _
        vbTab & vbTab & "SELECT COUNT(1) AS NumForeignKeyConstraints" & vbCrLf & _
        vbTab & vbTab & "FROM sys.foreign_key_columns" & vbCrLf & _
        vbTab & vbTab & "WHERE parent_object_id=OBJECT_ID(@TheTable)" & vbCrLf & _
        vbTab & "), E AS" & vbCrLf & _
        vbTab & "(" & vbCrLf & _
        vbTab & vbTab & "SELECT COUNT(1) AS NumKeyConstraints" & vbCrLf & _
        vbTab & vbTab & "FROM sys.key_constraints" & vbCrLf & _
        vbTab & vbTab & "WHERE parent_object_id=OBJECT_ID(@TheTable)" & vbCrLf & _
        vbTab & "), F AS --> in code: replace this when version<2008" & vbCrLf & _
        vbTab & "(" & vbCrLf & _
        vbTab & vbTab & "SELECT COUNT(1) AS referencing_entities FROM sys.dm_sql_referencing_entities(@TheTable,'OBJECT')" & vbCrLf & _
        vbTab & "), G AS" & vbCrLf & _
        vbTab & "(" & vbCrLf & _
        vbTab & vbTab & "SELECT" & vbCrLf & _
        vbTab & vbTab & "TOP 1 fg.name AS MainFileGroup" & vbCrLf & _
        vbTab & vbTab & "FROM sys.indexes si" & vbCrLf & _
        vbTab & vbTab & "JOIN sys.filegroups fg ON si.data_space_id = fg.data_space_id" & vbCrLf & _
        vbTab & vbTab & "where object_id=OBJECT_ID(@TheTable) AND si.index_id<=1" & vbCrLf & _
        vbTab & vbTab & "ORDER BY si.index_id" & vbCrLf & _
        vbTab & ")" & vbCrLf & _
        vbTab & "SELECT " & vbCrLf & _
        vbTab & "A.*," & vbCrLf & _
        vbTab & "AA.time_stamp, AA.last_user_lookup, AA.last_user_scan, AA.last_user_seek, AA.last_user_update," & vbCrLf & _
        vbTab & "t.numberofRows, CAST(RTRIM(LTRIM(REPLACE(t.reservedSize,'KB',''))) AS BIGINT) AS Total_size_in_k," & vbCrLf & _
        vbTab & "B.*, C.*, D.*, E.*, F.*, G.*" & vbCrLf & _
        vbTab & "FROM A" & vbCrLf & _
        vbTab & "LEFT JOIN AA ON A.table_name=AA.table_name" & vbCrLf & _
        vbTab & "FULL JOIN B ON 1=1" & vbCrLf & _
        vbTab & "FULL JOIN C ON 1=1" & vbCrLf & _
        vbTab & "FULL JOIN D ON 1=1" & vbCrLf & _
        vbTab & "FULL JOIN E ON 1=1" & vbCrLf & _
        vbTab & "FULL JOIN F ON 1=1" & vbCrLf & _
        vbTab & "FULL JOIN G ON 1=1" & vbCrLf & _
        vbTab & "LEFT JOIN @t t ON 1=1 -- No schema is returned from sp_spaceused, so I'm returning whatever is returned (assuming it's that good 1 line :))" & vbCrLf & _
        vbTab & vbCrLf & _
        "----- Columns" & vbCrLf & _
        vbTab & "SELECT " & vbCrLf & _
        vbTab & vbTab & "sac.name AS ColumnName," & vbCrLf & _
        vbTab & vbTab & "st.name AS DataType," & vbCrLf & _
        vbTab & vbTab & "sac.max_length AS DataSize," & vbCrLf & _
        vbTab & vbTab & "sac.is_nullable," & vbCrLf & _
        vbTab & vbTab & "sac.is_identity" & vbCrLf & _
        vbTab & "FROM " & vbCrLf & _
        vbTab & vbTab & "sys.all_columns sac" & vbCrLf & _
        vbTab & "JOIN sys.types st ON (sac.system_type_id=st.system_type_id) AND (sac.user_type_id=st.user_type_id)" & vbCrLf & _
        vbTab & "WHERE OBJECT_ID=OBJECT_ID(@TheTable);" & vbCrLf & _
        vbCrLf & _
        "----- Indexes" & vbCrLf & _
        vbTab & vbTab & "SELECT " & vbCrLf & _
        vbTab & vbTab & vbTab & "si.name AS IndexName, " & vbCrLf & _
        vbTab & vbTab & vbTab & "CASE WHEN si.is_primary_key=1 THEN 'PRIMARY KEY ' ELSE '' END  +" & vbCrLf & _
        vbTab & vbTab & vbTab & "CASE WHEN (si.is_unique=1 AND si.is_primary_key=0) THEN 'UNIQUE, ' ELSE '' END --> This trick is to avoid ""PRIMARY KEY, UNIQUE"", which is obvious" & vbCrLf & _
        vbTab & vbTab & vbTab & "+  si.type_desc AS IndexType, " & vbCrLf & _
        vbTab & vbTab & vbTab & "fg.name AS OnFileGroup" & vbCrLf & _
        vbTab & vbTab & "FROM sys.indexes si" & vbCrLf & _
        vbTab & vbTab & "JOIN sys.filegroups fg ON si.data_space_id = fg.data_space_id" & vbCrLf & _
        vbTab & vbTab & "where object_id=OBJECT_ID(@TheTable);" & vbCrLf & _
        vbTab & vbTab & vbCrLf & _
        "----- Index/Column specs" & vbCrLf & _
        vbTab & vbTab & "WITH A AS" & vbCrLf & _
        vbTab & vbTab & "(" & vbCrLf & _
        vbTab & vbTab & "SELECT si.index_id AS IndexId, si.name AS IndexName, sc.name AS ColumnName" & vbCrLf & _
        vbTab & vbTab & "FROM sys.index_columns sic" & vbCrLf & _
        vbTab & vbTab & "JOIN sys.all_columns sc ON sic.object_id=sc.object_id AND sic.column_id=sc.column_id" & vbCrLf & _
        vbTab & vbTab & "JOIN sys.indexes si on sic.index_id=si.index_id AND si.object_id = object_id(@TheTable)" & vbCrLf & _
        vbTab & vbTab & "WHERE sic.object_id = object_id(@TheTable)" & vbCrLf & _
        vbTab & vbTab & ")" & vbCrLf & _
        vbTab & "SELECT * FROM A;" & vbCrLf & _
        vbCrLf & _
        "----- Ref's" & vbCrLf & _
        vbTab & "SELECT " & vbCrLf & _
        vbTab & vbTab & "r.referencing_schema_name + '.' + r.referencing_entity_name AS RefObject, " & vbCrLf & _
        vbTab & vbTab & "OBJECTPROPERTYEX (referencing_id, N'BaseType') AS RefObjectType," & vbCrLf & _
        vbTab & vbTab & "A.type_desc" & vbCrLf & _
        vbTab & "FROM " & vbCrLf & _
        vbTab & vbTab & "sys.dm_sql_referencing_entities(@TheTable,'OBJECT') r" & vbCrLf & _
        vbTab & vbTab & "LEFT JOIN sys.objects a ON r.referencing_id=a.[object_id];" & vbCrLf & _
        "----- EndRef" & vbCrLf)> _
    Public ReadOnly Property sql_GetTableProperties() As String
        Get
            Return CType(Me("sql_GetTableProperties"), String)
        End Get
    End Property

End Class
