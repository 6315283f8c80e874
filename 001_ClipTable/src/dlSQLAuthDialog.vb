' A user control for entering database connection settings (server, authentication, credentials,
' database, protocol, timeout) for SQL Server, MySQL, PostgreSQL or Oracle, testing them, and
' browsing the network for servers. The control handlers write every edit straight into one shared
' settings object; Load puts caller-assigned settings back into place and ApplySettingsToUI pushes
' them into the controls. A background worker started in Load, and again on a server-type change,
' discovers servers and then sets IsReady. For SQL Server it uses SMO; for the other types it
' probes browse-list machines on the type's port, with one thread per machine. FillList on the
' browser tab waits for that flag and groups the results by version. ConnectionValidate runs the
' test through the shared connection object, whose status events drive a countdown label and save
' servers that answered to a recent list in the registry.
Imports System.Threading
Imports Microsoft.SqlServer.Management.Smo

Public Class DLSQLAuthDialog

    ''' <summary>
    ''' Result of the last network scan. The worker thread writes it, and FillList and
    ''' DomainServerList read it. It is Nothing until a scan produces a table, and goes back to
    ''' Nothing whenever GetServersInNetwork is called with bClearExisting.
    ''' </summary>
    Friend DT_Servers As DataTable
    Dim MyLogger As GalteZa.DLLogger
    ' prp_ConnectionSettings - the settings object holding connection parameters
    Dim prp_ConnectionSettings As GalteZa.SQLLibConnectionSettings
    ' IsReady - Boolean indicating wether the server_list thread is finished
    Dim IsReady As Boolean = False
    ''' <summary>
    ''' Read only in Load, through SetServerBrowserState and the &lt;Browse...&gt; item, so changing
    ''' it after Load leaves the browser tab as it is.
    ''' </summary>
    Dim prp_ServerBrowserEnabled As Boolean = True
    Dim prp_DatabaseSelectionEnabled As Boolean
    Dim _LastException As Exception
    ''' <summary>
    ''' Result of the last ConnectionValidate, exposed through ConnectionStatus.
    ''' </summary>
    Dim _ConnectionStatus As GalteZa.SqlLib.Connection_Status_Enum
    Dim _ShowTestConnection As Boolean
    Dim _LastConnectionString As String
    ''' <summary>
    ''' Registry helper holding the recent-server list. Load sets its path options before
    ''' recentListLoad first reads from it.
    ''' </summary>
    Dim reg As New GalteZa.DLRegistry
    Dim gen As New GalteZa.Common.DLCommonFunctions
    Private _DialogType As DialogTypeEnum = DialogTypeEnum.DialogType_SQLServer
    Private _ShowServerType As Boolean = True
    Private WithEvents _SqllibConnection As New GalteZa.SqlLib
    ''' <summary>
    ''' Browse-list entries for the port scan in progress. GetServerListByPort replaces the array on
    ''' each scan, and its probe threads update Status and Comment in place.
    ''' </summary>
    Private Machines() As MasterBrowseList.MACHINE
    ''' <summary>
    ''' These four names count as defaults in getDefaultDatabase. A database field holding any of
    ''' them is swapped when the server type changes; any other value is kept.
    ''' </summary>
    Dim defaultDatabaseSQLServer As String = "master"
    Dim defaultDatabaseMySQL As String = "mysql"
    Dim defaultDatabasePostgreSQL As String = "postgres"
    Dim defaultDatabaseOracle As String = "system"


    Public Property defaultDatabase

    ''' <summary>
    ''' Nothing until the first scan has finished, or when the scan for the chosen type was skipped.
    ''' </summary>
    Public ReadOnly Property DomainServerList() As DataTable
        Get
            Return DT_Servers
        End Get
    End Property

    Public Enum DialogTypeEnum
        DialogType_SQLServer = 0
        DialogType_MySQL = 1
        DialogType_PostgreSQL = 2
        DialogType_Oracle = 3
        ' The forms' designers set these two: every field shown, as for SQL Server.
        FullConnection = 0
        ServerSelector = 0
    End Enum
    ''' <summary>
    ''' Raised once per ConnectionValidate after the busy circle is hidden, carrying the same status
    ''' the function returns.
    ''' </summary>
    Public Event ConnectionTestStatusChanged(ByVal ConnectionStatus As GalteZa.SqlLib.Connection_Status_Enum)
    ''' <summary>
    ''' GetServersInNetwork raises it even when the table is Nothing. When the scan runs on
    ''' Thread_ServerList, handlers run on that worker thread, not the UI thread.
    ''' </summary>
    Public Event DomainServerListAvailable(ByVal serverList As DataTable)
    ''' <summary>
    ''' Raised only when the server text differs from the stored Server_Address, after that address
    ''' and the default database have been updated.
    ''' </summary>
    Public Event serverNameChanged(serverName As String)

    Public ReadOnly Property SqllibConnection As GalteZa.SqlLib
        Get
            Return _SqllibConnection
        End Get
    End Property

    Public Property DatabaseLabelValue() As String
        Get
            Return Me.lblDatabase.Text
        End Get
        Set(ByVal value As String)
            ' Nothing is ignored, so the label keeps its previous text.
            If Not value Is Nothing Then lblDatabase.Text = value

        End Set
    End Property

    Dim _showTestConnectionResultLabel As Boolean

    Public Property showTestConnectionResultLabel() As Boolean
        Get
            Return _showTestConnectionResultLabel
        End Get
        Set(ByVal value As Boolean)
            _showTestConnectionResultLabel = value
        End Set
    End Property

    Public Property ShowServerType() As Boolean
        Set(ByVal value As Boolean)
            ' Only enables or disables the type selector; the combo stays visible either way.
            cboServerType.Enabled = value
            _ShowServerType = value
        End Set
        Get
            Return _ShowServerType
        End Get
    End Property

    Public Property DialogType() As DialogTypeEnum
        Set(ByVal value As DialogTypeEnum)
            _DialogType = value
            ' Applies the authentication rules for the type at once. It does not change
            ' Server_Type in the settings; only SetServerType sets that, from the combo.
            _SetInterfaceByType(value)
        End Set
        Get
            Return _DialogType
        End Get
    End Property

    ''' <summary>
    ''' False leaves the browser list empty for MySQL, PostgreSQL and Oracle instead of probing every
    ''' machine of the browse list on the type's port.
    ''' </summary>
    Public Property EnableAdvancedNetworkScanner As Boolean = True

    ' Set by the forms' designers; the test button and the loading circle keep their anchored place.
    Public Property TestConnectionAutomaticLocation As Boolean = True
    Public Property TestConnectionLocation As Point
    Public Property LoadingCircleLocation As Point
    Public Property WorkingCirclePosition As Point

    Public Property LoadingCircleAnchor As AnchorStyles
        Get
            Return gWorking.Anchor
        End Get
        Set(ByVal value As AnchorStyles)
            gWorking.Anchor = value
        End Set
    End Property

    Public Property LoadingCircleVisible As Boolean
        Get
            Return gWorking.Visible
        End Get
        Set(ByVal value As Boolean)
            gWorking.Visible = value
        End Set
    End Property

    Public ReadOnly Property LastConnectionString() As String
        Get
            Return _LastConnectionString
        End Get
    End Property
    Public Property ShowTestConnection() As Boolean
        Set(ByVal value As Boolean)
            _ShowTestConnection = value
            ' Load applies this flag to the button again, so setting it before the control is
            ' shown still takes effect.
            btnTestConnection.Visible = value
        End Set
        Get
            Return _ShowTestConnection
        End Get
    End Property


    Public ReadOnly Property ConnectionStatus() As GalteZa.SqlLib.Connection_Status_Enum

        Get
            Return _ConnectionStatus

        End Get
    End Property


    Public ReadOnly Property LastException() As Exception
        Get
            Return _LastException
        End Get

    End Property

    Property LoggerObject() As GalteZa.DLLogger
        Set(ByVal value As GalteZa.DLLogger) ' Set the logger object
            MyLogger = value
            ' The logger is passed on to the connection object and gen straight away. The registry
            ' helper only receives it in Load, which also creates a default logger when none was
            ' set.
            If _SqllibConnection Is Nothing = False Then _SqllibConnection.LoggerObject = value
            If Not gen Is Nothing Then gen.LoggerObject = value

        End Set
        Get
            Return MyLogger
        End Get
    End Property
    Property ConnectionSettings() As GalteZa.SQLLibConnectionSettings

        Set(ByVal value As GalteZa.SQLLibConnectionSettings)
            ' Storing new settings does not refresh the controls. Load applies them through
            ' ApplySettingsToUI; after Load, a caller has to call ApplySettingsToUI itself.
            prp_ConnectionSettings = value
        End Set
        Get
            ' Callers fill the settings before the tab holding the dialog was ever shown (Load).
            If prp_ConnectionSettings Is Nothing Then prp_ConnectionSettings = New GalteZa.SQLLibConnectionSettings
            Return prp_ConnectionSettings

        End Get

    End Property

    Private Sub txtUsername_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUsername.TextChanged

        ' Like the other control handlers, this writes straight into prp_ConnectionSettings, so
        ' the settings object tracks the fields without a separate save step.
        prp_ConnectionSettings.Username = txtUsername.Text

    End Sub

    Property ServerBrowserEnabled() As Boolean
        Set(ByVal value As Boolean)
            prp_ServerBrowserEnabled = value
        End Set
        Get
            Return prp_ServerBrowserEnabled
        End Get
    End Property

    Property DatabaseSelectionEnabled() As Boolean
        Set(ByVal value As Boolean)

            ' Hides both the label and the combo. The Database value in the settings is kept and
            ' still used.
            prp_DatabaseSelectionEnabled = value
            lblDatabase.Visible = value
            cboDatabase.Visible = value
        End Set
        Get

            Return prp_DatabaseSelectionEnabled
        End Get
    End Property

    ''' <summary>
    ''' Maps the type combo's text onto Server_Type and the matching interface rules, then swaps a
    ''' default database name for the new type's default. For example, master becomes postgres when
    ''' PostgreSQL is chosen, while a user-typed name stays.
    ''' </summary>
    Private Sub SetServerType()
        Try
            If cboServerType.SelectedItem = "SQL Server" Then
                prp_ConnectionSettings.Server_Type = GalteZa.SQLLibConnectionSettings.Server_Type_Enum.Server_Type_SQLServer

                _SetInterfaceByType(DialogTypeEnum.DialogType_SQLServer)
            ElseIf cboServerType.SelectedItem = "MySQL" Then
                prp_ConnectionSettings.Server_Type = GalteZa.SQLLibConnectionSettings.Server_Type_Enum.Server_Type_MySQL

                _SetInterfaceByType(DialogTypeEnum.DialogType_MySQL)
            ElseIf cboServerType.SelectedItem.ToString.Contains("PostgreSQL") Then
                prp_ConnectionSettings.Server_Type = GalteZa.SQLLibConnectionSettings.Server_Type_Enum.Server_Type_PostgreSQL

                _SetInterfaceByType(DialogTypeEnum.DialogType_PostgreSQL)
            ElseIf cboServerType.SelectedItem.ToString.Contains("Oracle") Then
                prp_ConnectionSettings.Server_Type = GalteZa.SQLLibConnectionSettings.Server_Type_Enum.Server_Type_Oracle

                _SetInterfaceByType(DialogTypeEnum.DialogType_Oracle)
            End If


            Me.cboDatabase.Text = getDefaultDatabase(cboDatabase.Text)

            ' Rescans only after the first scan has finished and the worker is idle, so a type
            ' change during Load or mid-scan does not restart it. No message box is shown from
            ' here.
            If (IsReady And Not Thread_ServerList.IsBusy) Then
                refreshServerList(False)
            End If
        Catch ex As Exception
            ReportError(ex)
        End Try
    End Sub

    Private Sub SetAuthSelection()

        ' Any text other than Windows Authentication, including an empty one, selects SQL
        ' authentication and enables the credential boxes.
        If cboAuthentication.Text = "Windows Authentication" Then

            prp_ConnectionSettings.Authentication_Type = GalteZa.SQLLibConnectionSettings.Authentication_Type_Enum.Authentication_Type_Windows
            txtUsername.Enabled = False
            txtPassword.Enabled = False
        Else
            prp_ConnectionSettings.Authentication_Type = GalteZa.SQLLibConnectionSettings.Authentication_Type_Enum.Authentication_Type_SQL
            txtUsername.Enabled = True
            txtPassword.Enabled = True
        End If


    End Sub

    Private Sub cboAuthentication_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAuthentication.SelectedIndexChanged

        SetAuthSelection()
    End Sub

    ''' <summary>
    ''' Loads DT_Servers into the browser list once; later calls return at once unless
    ''' bClearExisting asks for a reload. If the scan is still running, it pumps UI messages until
    ''' IsReady turns true, so it returns only after the worker is done.
    ''' </summary>
    Public Sub FillList(Optional ByVal bClearExisting As Boolean = False)
        Dim r As Integer
        Dim LI As ListViewItem = Nothing
        Dim stVersion As String = ""
        Try
            If lvServers.Items.Count > 0 Then
                If bClearExisting = False Then
                    _WriteToLog("List already set", GalteZa.DLLogger.LogSeverity_Enum.LogSeverity_Verbose)
                    Return
                Else
                    lvServers.Items.Clear()
                    lvServers.Refresh()
                End If
            End If

            If IsReady = False Then
                _WriteToLog("Waiting for Server-List thread to finish", GalteZa.DLLogger.LogSeverity_Enum.LogSeverity_Warning)
                Me.Cursor = Cursors.WaitCursor
                ' The DoEvents loop keeps the window responsive while waiting. It ends only when
                ' Thread_ServerList_DoWork sets IsReady.
                Do While IsReady = False
                    My.Application.DoEvents()
                Loop
                Me.Cursor = Cursors.Default
            End If
            ' The scan leaves no table when it failed or was skipped.
            If DT_Servers Is Nothing Then Return

            Dim DR As System.Data.DataRow
            For r = 0 To DT_Servers.Rows.Count - 1
                DR = DT_Servers.Rows(r)
                ' Column 0 is Name in both the SMO table and the port-scan table, because
                ' GetServerListByPort builds the same column set.
                LI = lvServers.Items.Add(DR(0))

                If Not DR("Version").ToString = "" Then
                    ' The group key is the first two version characters with dots removed. For
                    ' example, 10.50.1600 gives 10 and 9.00.1399 gives 9.
                    stVersion = Replace(Strings.Left(DR("Version"), 2), ".", "")

                Else
                    stVersion = ""
                End If

                ' The key is compared with numeric cases: 8 through 11 pick the four fixed groups,
                ' and any other non-empty key gets its own group below.
                Select Case stVersion
                    Case 8
                        LI.Group = lvServers.Groups("grp_2000")
                    Case 9
                        LI.Group = lvServers.Groups("grp_2005")
                    Case 10
                        LI.Group = lvServers.Groups("grp_2008")
                    Case 11
                        LI.Group = lvServers.Groups("grp_2012")
                    Case Else
                        ' assign other versions
                        If Not stVersion = "" Then
                            ' Versions not mapped above get a group named after their key, so "5"
                            ' is shown under "Other Version: 5"; servers with the same key share it.
                            Dim lvGroup As ListViewGroup = lvServers.Groups("grp_Others_" & stVersion)
                            If lvGroup Is Nothing Then
                                lvGroup = New ListViewGroup
                                lvGroup.Name = "grp_Others_" & stVersion
                                lvGroup.Header = "Other Version: " & stVersion
                                lvServers.Groups.Add(lvGroup)
                            End If
                            LI.Group = lvGroup
                            lvGroup = Nothing

                        Else
                            ' Rows with no version go to the fixed Other Versions group.
                            LI.Group = lvServers.Groups("grp_Others")

                        End If

                End Select


                LI.ImageKey = "Database1"
                ' The Version column shows the full version text, not the group key, or Unknown
                ' when the text is empty.
                stVersion = DR("Version").ToString

                If stVersion = "" Then stVersion = "Unknown"
                LI.SubItems.Add(stVersion)

            Next

        Catch ex As Exception

            ReportError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Returns the 1-based position of the earliest character of AllowedChars in the lowercased
    ''' string, or -1 when none occurs. For #Ab with ab, a is at 2 and b at 3, so the result is 2.
    ''' AllowedChars must be lowercase for letters to match.
    ''' </summary>
    Private Function _GetFirstOccuranceOfChar(ByVal TheString As String, ByVal AllowedChars As String) As Integer
        Dim retFirstPos As Integer = -1
        Dim retTemp As Integer

        Dim arrChars() As Char = AllowedChars.ToCharArray

        Dim r As Integer
        Try

            retTemp = 0
            r = 0
            For r = 0 To arrChars.GetLength(0) - 1
                retTemp = InStr(LCase(TheString), arrChars(r))
                If retTemp > 0 And (retTemp < retFirstPos Or retFirstPos = -1) Then
                    retFirstPos = retTemp
                End If
            Next
        Catch ex As Exception
            ReportError(ex)
        End Try

        Return retFirstPos

    End Function

    ''' <summary>
    ''' Walks forward from StartPoint while each character is in AllowedChars and returns one past
    ''' the last match, an exclusive end. It returns -1 for an empty string or a negative start. For
    ''' #ab# from 2, a and b match and # stops, so the result is 4.
    ''' </summary>
    Private Function _GetLastOccuranceOfChar(ByVal TheString As String, ByVal StartPoint As Integer, ByVal AllowedChars As String) As Integer
        Dim retLastPos As Integer = -1
        If StartPoint < 0 Or TheString = "" Then Return retLastPos
        Dim retTemp As Integer

        Dim r As Integer
        Try

            retTemp = 0
            r = 0
            For r = 0 To TheString.Length

                ' StartPoint is 1-based as in Mid, so r = 0 tests the starting character itself.
                retTemp = InStr(AllowedChars, Mid(LCase(TheString), r + StartPoint, 1))
                If retTemp = 0 Then
                    Exit For
                Else
                    retLastPos = r + StartPoint + 1
                End If
            Next
        Catch ex As Exception
            ReportError(ex)
        End Try

        Return retLastPos


    End Function

    ''' <summary>
    ''' Returns the first run of readable characters: digits, letters matched in lowercase, space
    ''' and some punctuation. A StartPoint above 1 first drops StartPoint - 1 leading characters, so
    ''' 8 skips 7, and a shorter string becomes "". With no readable character the input comes back
    ''' unchanged.
    ''' </summary>
    Friend Function StripReadableString(ByVal stIn As String, Optional ByVal StartPoint As Integer = 1) As String
        Dim retStr As String = stIn
        If StartPoint > 1 Then retStr = Mid(retStr, StartPoint)
        Try
            Dim retStart As Integer
            Dim arrChars() As Char = "`'1234567890-=_+qwertyuiopasdfghjklzxcvbnm,. ".ToCharArray
            retStart = _GetFirstOccuranceOfChar(retStr, New String(arrChars))

            If retStart > 0 Then
                Dim tempLast As Integer = _GetLastOccuranceOfChar(retStr, retStart, New String(arrChars))
                ' The run length is end minus start: for #ab#, start 2 and end 4 give Mid from 2
                ' for 2 characters, which is ab.
                retStr = Mid(retStr, retStart, tempLast - retStart)
            End If
        Catch ex As Exception
            ReportError(ex)
        End Try
        Return retStr
    End Function

    ''' <summary>
    ''' Body of every probe thread started by GetServerListByPort. All threads share Machines, each
    ''' uses its own MasterBrowseList, and the status claim below keeps two threads from probing the
    ''' same machine.
    ''' </summary>
    Private Sub _TestMachinePort()
        Dim i As Integer
        Dim MB As New MasterBrowseList(MyLogger)
        i = 0
        Dim stComment As String = ""
        Dim MBVal As Boolean
        Try
            ' Every probe thread walks the whole array and claims each entry still at status 0 by
            ' setting it to -1 in one atomic step before probing. Status 1 means the port answered
            ' with a non-empty banner; 2 means no answer or an empty one.
            Do While i < Machines.Length
                If Interlocked.CompareExchange(Machines(i).Status, -1, 0) = 0 Then
                    With Machines(i)
                        MBVal = MB.CheckServerPort(.Name, .TestedPort, stComment)
                        If MBVal And Not stComment = "" Then
                            Machines(i).Status = 1
                            ' A readable run longer than five characters becomes the version text.
                            ' Otherwise the first seven characters are skipped and the cleanup is
                            ' tried again; if both fail, the raw banner is kept.
                            If StripReadableString(stComment).Length > 5 Then
                                Machines(i).Comment = Trim(StripReadableString(stComment))
                            ElseIf StripReadableString(stComment, 8).Length > 5 Then
                                Machines(i).Comment = Trim(StripReadableString(stComment, 8))
                            Else
                                Machines(i).Comment = stComment
                            End If

                        Else
                            Machines(i).Status = 2
                        End If
                    End With

                End If
                i += 1
            Loop
        Catch ex As Exception
            ' Probe errors are logged only as warnings; the entry keeps whatever status it had
            ' reached.
            ReportError(ex, "", GalteZa.DLLogger.LogSeverity_Enum.LogSeverity_Warning)
        End Try
        MB = Nothing

    End Sub

    Private Sub WriteDebug(ByVal sText As String, Optional ByVal Sev As GalteZa.DLLogger.LogSeverity_Enum = GalteZa.DLLogger.LogSeverity_Enum.LogSeverity_Verbose, Optional ByVal FunctionName As String = "")

    End Sub

    ''' <summary>
    ''' Builds a table with the same six columns that SMO's EnumAvailableSqlServers returns, so
    ''' FillList treats both kinds of result alike, and fills it with browse-list machines that
    ''' answer on Port. Returns Nothing when the browse list yields no machines, and an empty table
    ''' when none answers.
    ''' </summary>
    Public Function GetServerListByPort(ByVal Port As Integer) As DataTable

        Dim TempTable As New DataTable("Servers")
        Dim i As Integer
        Dim MB As New MasterBrowseList(MyLogger)
        Dim DR As System.Data.DataRow
        Try
            TempTable.Columns.Add(New DataColumn("Name", Type.GetType("System.String")))
            TempTable.Columns.Add(New DataColumn("Server", Type.GetType("System.String")))
            TempTable.Columns.Add(New DataColumn("Instance", Type.GetType("System.String")))
            TempTable.Columns.Add(New DataColumn("IsClustered", Type.GetType("System.String")))
            TempTable.Columns.Add(New DataColumn("Version", Type.GetType("System.String")))
            TempTable.Columns.Add(New DataColumn("IsLocal", Type.GetType("System.String")))

            TempTable.Rows.Clear()

            DR = Nothing
            Machines = MB.GetMasterBrowseList


            If Machines Is Nothing = True Then
                WriteDebug("No machines found on port " & Port, GalteZa.DLLogger.LogSeverity_Enum.LogSeverity_Verbose)
                Return Nothing
            Else

                WriteDebug("Checking " & Machines.Length & " Machines on port " & Port.ToString, GalteZa.DLLogger.LogSeverity_Enum.LogSeverity_Verbose)

                ' One thread per machine. Because each thread walks the whole array, threads that
                ' start late mostly find entries already claimed and finish quickly.
                Dim myThreads(Machines.Length - 1) As Thread

                i = 0
                For i = 0 To Machines.Length - 1

                    ' run threads to test none blocking
                    Machines(i).TestedPort = Port
                    myThreads(i) = New Thread(AddressOf Me._TestMachinePort)

                    myThreads(i).Start()
                Next i

                Dim timer As Stopwatch = New Stopwatch()
                timer.Start()
                ' Waits a fixed eight seconds by spinning. Entries whose probe has not finished by
                ' then still have status 0 or -1 and are left out of the table.
                Do While timer.Elapsed.Seconds < 8
                Loop
                timer.Stop()
                'update list of valid servers
                If Machines Is Nothing = False Then

                    For i = 0 To Machines.Length - 1

                        ' Only status 1, a non-empty banner, becomes a row. Server and Version
                        ' both take the cleaned banner; if that comment is empty, Version falls
                        ' back to VersionMajor.VersionMinor from the browse list.
                        If Machines(i).Status = 1 Then

                            DR = TempTable.NewRow
                            DR("Name") = Machines(i).Name
                            DR("Server") = Machines(i).Comment

                            If Machines(i).Comment = "" Then
                                DR("Version") = Machines(i).VersionMajor & "." & Machines(i).VersionMinor

                            Else
                                DR("Version") = Machines(i).Comment

                            End If
                            TempTable.Rows.Add(DR)
                        Else
                            WriteDebug("Response from " & Machines(i).Name & " : " & Machines(i).Status, GalteZa.DLLogger.LogSeverity_Enum.LogSeverity_Verbose)

                        End If
                        myThreads(i) = Nothing
                    Next i

                Else
                    WriteDebug("No machines found on port " & Port, GalteZa.DLLogger.LogSeverity_Enum.LogSeverity_Verbose)
                End If
            End If

        Catch ex As Exception
            ReportError(ex)
        End Try
        MB = Nothing
        Return TempTable
    End Function

    Private Sub GetSqlServerList()

    End Sub

    ''' <summary>
    ''' Fills DT_Servers for the current Server_Type unless a table is already cached. SQL Server
    ''' goes through SMO's EnumAvailableSqlServers with localOnly False; MySQL, PostgreSQL and
    ''' Oracle are found by probing ports 3306, 5432 and 1521. With bClearExisting the cache is
    ''' dropped first, which the background scan always requests.
    ''' </summary>
    Public Sub GetServersInNetwork(Optional ByVal bClearExisting As Boolean = False)


        Try
            If bClearExisting = True Then DT_Servers = Nothing
            Dim MyApp As New SmoApplication


            If Me.DT_Servers Is Nothing Then
                If prp_ConnectionSettings.Server_Type = GalteZa.SQLLibConnectionSettings.Server_Type_Enum.Server_Type_SQLServer Then
                    Me.DT_Servers = SmoApplication.EnumAvailableSqlServers(False)
                ElseIf EnableAdvancedNetworkScanner And prp_ConnectionSettings.Server_Type = GalteZa.SQLLibConnectionSettings.Server_Type_Enum.Server_Type_MySQL Then
                    Me.DT_Servers = Me.GetServerListByPort(3306)
                ElseIf EnableAdvancedNetworkScanner And prp_ConnectionSettings.Server_Type = GalteZa.SQLLibConnectionSettings.Server_Type_Enum.Server_Type_PostgreSQL Then
                    Me.DT_Servers = Me.GetServerListByPort(5432)
                ElseIf EnableAdvancedNetworkScanner And prp_ConnectionSettings.Server_Type = GalteZa.SQLLibConnectionSettings.Server_Type_Enum.Server_Type_Oracle Then
                    Me.DT_Servers = Me.GetServerListByPort(1521)
                End If

            End If
            MyApp = Nothing


            RaiseEvent DomainServerListAvailable(DT_Servers)
        Catch ex As Exception
            ReportError(ex, "GetServersInNetwork", GalteZa.DLLogger.LogSeverity_Enum.LogSeverity_Error)
            Me.Cursor = Cursors.Default
        End Try


    End Sub

    ''' <summary>
    ''' Entering the browser tab fills the list only the first time, since FillList returns early
    ''' once items exist.
    ''' </summary>
    Private Sub tBrowser_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tBrowser.Enter
        FillList()
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. IsReady is set only after the scan and the
    ''' DomainServerListAvailable event have finished, even when the scan failed, because
    ''' GetServersInNetwork catches its own errors.
    ''' </summary>
    Private Sub Thread_ServerList_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles Thread_ServerList.DoWork
        _WriteToLog("Finding SQL Servers on the network", GalteZa.DLLogger.LogSeverity_Enum.LogSeverity_Verbose)
        Me.GetServersInNetwork(True)
        _WriteToLog("Finding SQL Servers on the network - Done", GalteZa.DLLogger.LogSeverity_Enum.LogSeverity_Verbose)
        IsReady = True
    End Sub

    Public Sub New()
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' The item texts must match the cases in _ProtocolTextToEnum. Load calls this once; a second
    ''' call would add the items again.
    ''' </summary>
    Private Sub SetProtocolSelection()
        cboConnectionProtocol.Items.Add("Default")
        cboConnectionProtocol.Items.Add("TCP/IP")
        cboConnectionProtocol.Items.Add("Named Pipes")
        cboConnectionProtocol.Items.Add("Shared Memory")

        cboConnectionProtocol.Text = "Default"

    End Sub
    Private Sub SetServerBrowserState()
        ' Called only from Load. When the browser is disabled, Load also skips the <Browse...>
        ' item, so nothing jumps to the removed tab.
        If Not prp_ServerBrowserEnabled Then tMain.Controls.Remove(tBrowser)
    End Sub

    Private Sub AddServerToComboList(ByVal stServerName As String)
        ' Prevents duplicates when the same server is picked from the browser more than once.
        If cboServerName.Items.Contains(stServerName) = False Then
            cboServerName.Items.Add(stServerName)
        End If
    End Sub

    Private Sub lvServers_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvServers.DoubleClick

        ' With MultiSelect off, SelectedItems(0) is the clicked server. Tab 0 is the login tab,
        ' where the name lands in the server box.
        AddServerToComboList(lvServers.SelectedItems(0).Text)

        cboServerName.Text = lvServers.SelectedItems(0).Text
        tMain.SelectTab(0)
    End Sub

    Private Sub txtPassword_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPassword.Validated
        ' Writes the same value txtPassword_TextChanged has already stored.
        prp_ConnectionSettings.Password = txtPassword.Text
    End Sub
    Private Sub cboServerName_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboServerName.SelectedValueChanged
        ' <Browse...> is a pseudo-entry: choosing it clears the box and switches to tab 2, the
        ' server browser.
        If cboServerName.Text = "<Browse...>" Then
            cboServerName.Text = ""
            tMain.SelectTab(2)
        End If
    End Sub
    ''' <summary>
    ''' With dontModifyUserDefined True, any value that is not one of the four defaults, including
    ''' an empty one, is returned as is (sales stays sales). A default name is replaced by the
    ''' default for the current Server_Type, so mysql becomes master when the type is SQL Server.
    ''' Types outside the four fall back to master.
    ''' </summary>
    Private Function getDefaultDatabase(ByVal currentValue As String, Optional ByVal dontModifyUserDefined As Boolean = True) As String
        Dim defaultDatabase As String = ""

        If dontModifyUserDefined = True Then
            If currentValue <> Me.defaultDatabaseSQLServer And currentValue <> defaultDatabaseMySQL And currentValue <> defaultDatabasePostgreSQL And currentValue <> defaultDatabaseOracle Then
                Return currentValue
            End If
        End If

        With Me.prp_ConnectionSettings
            If .Server_Type = GalteZa.SQLLibConnectionSettings.Server_Type_Enum.Server_Type_SQLServer Then
                defaultDatabase = Me.defaultDatabaseSQLServer
            ElseIf .Server_Type = GalteZa.SQLLibConnectionSettings.Server_Type_Enum.Server_Type_MySQL Then
                defaultDatabase = Me.defaultDatabaseMySQL
            ElseIf .Server_Type = GalteZa.SQLLibConnectionSettings.Server_Type_Enum.Server_Type_PostgreSQL Then
                defaultDatabase = Me.defaultDatabasePostgreSQL
            ElseIf .Server_Type = GalteZa.SQLLibConnectionSettings.Server_Type_Enum.Server_Type_Oracle Then
                defaultDatabase = Me.defaultDatabaseOracle
            Else
                defaultDatabase = Me.defaultDatabaseSQLServer
            End If
        End With

        Return defaultDatabase


    End Function

    Private Sub cboServerName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboServerName.TextChanged
        ' Comparing first means assigning the same text again does not re-raise serverNameChanged
        ' or touch the database.
        If prp_ConnectionSettings.Server_Address <> cboServerName.Text Then


            prp_ConnectionSettings.Server_Address = cboServerName.Text
            prp_ConnectionSettings.Database = getDefaultDatabase(prp_ConnectionSettings.Database)
            RaiseEvent serverNameChanged(Me.cboServerName.Text)


        End If

    End Sub

    Private Sub tLogin_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tLogin.Enter
        ' Clears a <Browse...> entry left in the box when returning to the login tab.
        If cboServerName.Text = "<Browse...>" Then cboServerName.Text = ""
    End Sub


    ''' <summary>
    ''' Pushes the settings into the controls. Each assignment fires that control's change handler,
    ''' which writes back into the same object r refers to, so order matters. The server-name
    ''' handler may already have swapped a default database before cboDatabase reads r.Database.
    ''' </summary>
    Sub ApplySettingsToUI()
        Dim r As GalteZa.SQLLibConnectionSettings = Me.prp_ConnectionSettings
        Try
            Me.cboServerName.Text = r.Server_Address
            Me.txtUsername.Text = r.Username
            Me.txtPassword.Text = r.Password
            Me.cboDatabase.Text = r.Database
            Me.cboAuthentication.SelectedIndex = r.Authentication_Type - 1 ' numbering starts with 1 rather than 0
            Me.chkEncrypt.Checked = r.Encrypt
            Me.txtTimeout.Text = r.ConnectionTimeout

            ' Indexes 0 to 3 follow the combo's item order. Selecting one fires
            ' SelectedIndexChanged and therefore SetServerType, which applies the type's interface
            ' rules.
            If r.Server_Type = GalteZa.SQLLibConnectionSettings.Server_Type_Enum.Server_Type_SQLServer Then
                cboServerType.SelectedIndex = 0
            ElseIf r.Server_Type = GalteZa.SQLLibConnectionSettings.Server_Type_Enum.Server_Type_MySQL Then
                cboServerType.SelectedIndex = 1
            ElseIf r.Server_Type = GalteZa.SQLLibConnectionSettings.Server_Type_Enum.Server_Type_PostgreSQL Then
                cboServerType.SelectedIndex = 2
            ElseIf r.Server_Type = GalteZa.SQLLibConnectionSettings.Server_Type_Enum.Server_Type_Oracle Then
                cboServerType.SelectedIndex = 3
            End If
        Catch ex As Exception
            ReportError(ex)
        End Try

    End Sub


    ''' <summary>
    ''' Lists the server's databases into the combo. The settings object is shared rather than
    ''' copied, so the temporary connection uses the current credentials. For non-SQL-Server types
    ''' it connects to the type's system database to do the listing.
    ''' </summary>
    Private Sub _FillDatabasesList()

        Dim TempSqlLib As New GalteZa.SqlLib ' creates a temporary instance of the SQLLibConnection Object
        Dim DT_Databases As DataTable = Nothing
        Dim i As Integer = 0
        ' TempSqlLib shares the settings object; the user's database is put back after listing.
        Dim userDatabase As String = prp_ConnectionSettings.Database
        Try
            Me.Cursor = Cursors.WaitCursor
            TempSqlLib.Settings = prp_ConnectionSettings
            If TempSqlLib.Settings.Server_Type = GalteZa.SQLLibConnectionSettings.Server_Type_Enum.Server_Type_SQLServer Then
                TempSqlLib.Settings.Database = prp_ConnectionSettings.Database
            ElseIf TempSqlLib.Settings.Server_Type = GalteZa.SQLLibConnectionSettings.Server_Type_Enum.Server_Type_MySQL Then
                TempSqlLib.Settings.Database = defaultDatabaseMySQL
            ElseIf TempSqlLib.Settings.Server_Type = GalteZa.SQLLibConnectionSettings.Server_Type_Enum.Server_Type_PostgreSQL Then
                TempSqlLib.Settings.Database = defaultDatabasePostgreSQL
            ElseIf TempSqlLib.Settings.Server_Type = GalteZa.SQLLibConnectionSettings.Server_Type_Enum.Server_Type_Oracle Then
                TempSqlLib.Settings.Database = defaultDatabaseOracle
            End If

            DT_Databases = TempSqlLib.GetDatabasesList(True, False)
            prp_ConnectionSettings.Database = userDatabase
            cboDatabase.Items.Clear()
            If Not DT_Databases Is Nothing Then


                For i = 0 To DT_Databases.Rows.Count - 1
                    cboDatabase.Items.Add(DT_Databases.Rows(i)(0).ToString)
                Next i
                ' Sorting is switched on after the items are added, so names show alphabetically
                ' whatever order the server returns them in.
                cboDatabase.Sorted = True

            End If

        Catch ex As Exception
            ReportError(ex)
        End Try

        Me.Cursor = Cursors.Default

        TempSqlLib = Nothing


    End Sub


    Private Sub cboDatabase_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDatabase.Click
        ' Runs on every click, so each opening of the list opens a new connection and reloads the
        ' names.
        _FillDatabasesList()
    End Sub


    Private Sub cboDatabase_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDatabase.Validated
        prp_ConnectionSettings.Database = cboDatabase.Text
    End Sub

    Private Sub ReportError(ByVal ex As Exception, Optional ByVal MoreInfo As String = "", Optional ByVal Severity As GalteZa.DLLogger.LogSeverity_Enum = GalteZa.DLLogger.LogSeverity_Enum.LogSeverity_Error)
        ' Logs the message with the time and the class tag, and keeps the exception for
        ' LastException. No caller rethrows, so failures surface only through the log and that
        ' property.
        Me._WriteToLog(Now & " - " & ex.Message & " [source:DLSQLAuthDialog] " & MoreInfo, Severity)
        _LastException = ex
    End Sub


    ''' <summary>
    ''' Tests the current settings through the shared connection object while the busy circle shows.
    ''' It retries once on a quick Unknown result, then raises ConnectionTestStatusChanged and
    ''' returns the status. The test button stays disabled throughout and is re-enabled in Finally
    ''' even when the test throws.
    ''' </summary>
    Public Function ConnectionValidate() As GalteZa.SqlLib.Connection_Status_Enum

        Dim instance As GalteZa.SqlLib = _SqllibConnection
        Me.btnTestConnection.Enabled = False
        instance.LoggerObject = Me.LoggerObject
        Try


            WriteDebug("Testing Connection...")
            Me.gWorking.Visible = True
            Me.gWorking.Active = True
            Me.btnTestConnection.Enabled = False
            instance.Settings = Me.ConnectionSettings
            Application.DoEvents()
            Dim sw As New Stopwatch
            sw.Start()
            _ConnectionStatus = instance.ValidateConnectionStatusAsync
            ' The retry happens only when the first attempt ended Unknown within two seconds,
            ' judged by the seconds part of the elapsed time. A failure after 0.5 s is retried;
            ' one after 3 s is not.
            If (_ConnectionStatus = GalteZa.SqlLib.Connection_Status_Enum.Connection_Status_Unknown) And sw.Elapsed.Seconds < 2 Then
                ' in case the connection resulted in exception, retry connecting
                _WriteToLog("[SQLAuthDialog]: Retrying Server Connection", GalteZa.DLLogger.LogSeverity_Enum.LogSeverity_Warning)
                _ConnectionStatus = instance.ValidateConnectionStatusAsync
            End If

            _LastConnectionString = instance.ConnectionString

            Application.DoEvents()
            Me.gWorking.Active = False
            Me.gWorking.Visible = False
            RaiseEvent ConnectionTestStatusChanged(_ConnectionStatus)

            If (_ConnectionStatus = GalteZa.SqlLib.Connection_Status_Enum.Connection_Status_Online) Then
                ' Only servers that answered are offered as autocomplete suggestions in the server
                ' box.
                Me.cboServerName.AutoCompleteCustomSource.Add(Me.ConnectionSettings.Server_Address)
            End If

        Catch ex As Exception
            ReportError(ex)
        Finally
            btnTestConnection.Enabled = True
            Me.gWorking.Visible = False
            Me.gWorking.Active = False


        End Try

        ' The label is cleared when the result label is turned off, so an old result never stays
        ' visible.
        If showTestConnectionResultLabel = True Then
            Me.lblTestConnectionStatus.Text = instance.LastConnectionStatusString

        Else
            Me.lblTestConnectionStatus.Text = ""

        End If

        Dim severity As GalteZa.DLLogger.LogSeverity_Enum
        severity = GalteZa.DLLogger.LogSeverity_Enum.LogSeverity_Verbose
        If (_ConnectionStatus <> GalteZa.SqlLib.Connection_Status_Enum.Connection_Status_Online) Then severity = GalteZa.DLLogger.LogSeverity_Enum.LogSeverity_Warning

        WriteDebug("Connection Result to " & ConnectionSettings.Server_Address & ": " & _ConnectionStatus.ToString, severity)
        Me.btnTestConnection.Enabled = True

        Return _ConnectionStatus

    End Function

    ''' <summary>
    ''' Appends serverName to the semicolon-separated RecentList registry value when gen.inArray
    ''' does not find it. For example, a;b plus c gives a;b;c. With no stored value, it writes the
    ''' name alone.
    ''' </summary>
    Private Sub RecentListSave(ByVal serverName As String)


        Dim rl As String()
        rl = recentListLoad()
        Dim newStr As String
        If Not rl Is Nothing Then
            If Not gen.inArray(rl, serverName) Then
                newStr = Join(rl, ";")
                newStr = newStr & ";" & serverName
                reg.SetValue("RecentList", newStr, Microsoft.Win32.RegistryValueKind.String)
            End If

        Else


            reg.SetValue("RecentList", serverName, Microsoft.Win32.RegistryValueKind.String)
        End If

    End Sub

    ''' <summary>
    ''' Returns Nothing when the value does not exist; otherwise it returns the entries split on
    ''' semicolons, so a;b gives two names.
    ''' </summary>
    Private Function recentListLoad() As String()
        Dim regString As String
        Dim regArray As String() = Nothing
        regString = reg.GetValue("RecentList", Nothing, False)
        If Not regString Is Nothing Then regArray = Split(regString, ";")
        Return regArray
    End Function

    Private Sub btnTestConnection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestConnection.Click
        ConnectionValidate()
    End Sub


    Private Sub _WriteToLog(ByVal msg As String, Optional ByVal severity As GalteZa.DLLogger.LogSeverity_Enum = GalteZa.DLLogger.LogSeverity_Enum.LogSeverity_Information)

        ' Falls back to the console whenever no logger object is set.
        If Not MyLogger Is Nothing Then
            MyLogger.WriteToLog(msg, severity, "")
        Else
            Console.WriteLine(msg)
        End If
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent1()
        Me.components = New System.ComponentModel.Container()
        Dim ListViewGroup1 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("SQL Server 2000", System.Windows.Forms.HorizontalAlignment.Left)
        Dim ListViewGroup2 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("SQL Server 2005", System.Windows.Forms.HorizontalAlignment.Left)
        Dim ListViewGroup3 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("SQL Server 2008", System.Windows.Forms.HorizontalAlignment.Left)
        Dim ListViewGroup4 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("Other Versions", System.Windows.Forms.HorizontalAlignment.Left)
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DLSQLAuthDialog))
        Me.tMain = New System.Windows.Forms.TabControl()
        Me.tLogin = New System.Windows.Forms.TabPage()
        Me.cboDatabase = New System.Windows.Forms.ComboBox()
        Me.lblDatabase = New System.Windows.Forms.Label()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.txtUsername = New System.Windows.Forms.TextBox()
        Me.cboServerName = New System.Windows.Forms.ComboBox()
        Me.cboAuthentication = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tAdvanced = New System.Windows.Forms.TabPage()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtTimeout = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboConnectionProtocol = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tBrowser = New System.Windows.Forms.TabPage()
        Me.lvServers = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = DirectCast(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = DirectCast(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Thread_ServerList = New System.ComponentModel.BackgroundWorker()
        Me.tMain.SuspendLayout()
        Me.tLogin.SuspendLayout()
        Me.tAdvanced.SuspendLayout()
        CType(Me.txtTimeout, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tBrowser.SuspendLayout()
        Me.SuspendLayout()
        '
        'tMain
        '
        Me.tMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tMain.Controls.Add(Me.tLogin)
        Me.tMain.Controls.Add(Me.tAdvanced)
        Me.tMain.Controls.Add(Me.tBrowser)
        Me.tMain.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tMain.Location = New System.Drawing.Point(3, 5)
        Me.tMain.Name = "tMain"
        Me.tMain.SelectedIndex = 0
        Me.tMain.Size = New System.Drawing.Size(306, 191)
        Me.tMain.TabIndex = 0
        '
        'tLogin
        '
        Me.tLogin.BackColor = System.Drawing.Color.Transparent
        Me.tLogin.Controls.Add(Me.cboDatabase)
        Me.tLogin.Controls.Add(Me.lblDatabase)
        Me.tLogin.Controls.Add(Me.txtPassword)
        Me.tLogin.Controls.Add(Me.txtUsername)
        Me.tLogin.Controls.Add(Me.cboServerName)
        Me.tLogin.Controls.Add(Me.cboAuthentication)
        Me.tLogin.Controls.Add(Me.Label4)
        Me.tLogin.Controls.Add(Me.Label3)
        Me.tLogin.Controls.Add(Me.Label2)
        Me.tLogin.Controls.Add(Me.Label1)
        Me.tLogin.Location = New System.Drawing.Point(4, 23)
        Me.tLogin.Name = "tLogin"
        Me.tLogin.Padding = New System.Windows.Forms.Padding(3)
        Me.tLogin.Size = New System.Drawing.Size(298, 164)
        Me.tLogin.TabIndex = 0
        Me.tLogin.Text = "Login"
        '
        'cboDatabase
        '
        Me.cboDatabase.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboDatabase.FormattingEnabled = True
        Me.cboDatabase.Location = New System.Drawing.Point(115, 117)
        Me.cboDatabase.Name = "cboDatabase"
        Me.cboDatabase.Size = New System.Drawing.Size(167, 22)
        Me.cboDatabase.TabIndex = 14
        '
        'lblDatabase
        '
        Me.lblDatabase.AutoSize = True
        Me.lblDatabase.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDatabase.Location = New System.Drawing.Point(16, 120)
        Me.lblDatabase.Name = "lblDatabase"
        Me.lblDatabase.Size = New System.Drawing.Size(60, 14)
        Me.lblDatabase.TabIndex = 13
        Me.lblDatabase.Text = "&Database"
        '
        'txtPassword
        '
        Me.txtPassword.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPassword.Location = New System.Drawing.Point(147, 84)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(135, 22)
        Me.txtPassword.TabIndex = 4
        '
        'txtUsername
        '
        Me.txtUsername.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUsername.Location = New System.Drawing.Point(147, 57)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(135, 22)
        Me.txtUsername.TabIndex = 3
        '
        'cboServerName
        '
        Me.cboServerName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboServerName.FormattingEnabled = True
        Me.cboServerName.Location = New System.Drawing.Point(115, 5)
        Me.cboServerName.Name = "cboServerName"
        Me.cboServerName.Size = New System.Drawing.Size(167, 22)
        Me.cboServerName.TabIndex = 1
        '
        'cboAuthentication
        '
        Me.cboAuthentication.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboAuthentication.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cboAuthentication.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboAuthentication.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAuthentication.FormattingEnabled = True
        Me.cboAuthentication.Items.AddRange(New Object() {"Windows Authentication", "SQL Authentication"})
        Me.cboAuthentication.Location = New System.Drawing.Point(116, 29)
        Me.cboAuthentication.Name = "cboAuthentication"
        Me.cboAuthentication.Size = New System.Drawing.Size(166, 22)
        Me.cboAuthentication.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(39, 87)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 14)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "&Password:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(39, 60)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, 14)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "&User name:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(92, 14)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Authentication: "
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(81, 14)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Server Name: "
        '
        'tAdvanced
        '
        Me.tAdvanced.BackColor = System.Drawing.Color.Transparent
        Me.tAdvanced.Controls.Add(Me.Label7)
        Me.tAdvanced.Controls.Add(Me.txtTimeout)
        Me.tAdvanced.Controls.Add(Me.Label6)
        Me.tAdvanced.Controls.Add(Me.cboConnectionProtocol)
        Me.tAdvanced.Controls.Add(Me.Label5)
        Me.tAdvanced.Location = New System.Drawing.Point(4, 23)
        Me.tAdvanced.Name = "tAdvanced"
        Me.tAdvanced.Padding = New System.Windows.Forms.Padding(3)
        Me.tAdvanced.Size = New System.Drawing.Size(298, 164)
        Me.tAdvanced.TabIndex = 1
        Me.tAdvanced.Text = "Advanced Properties"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(202, 35)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(52, 14)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "seconds"
        '
        'txtTimeout
        '
        Me.txtTimeout.Location = New System.Drawing.Point(133, 33)
        Me.txtTimeout.Name = "txtTimeout"
        Me.txtTimeout.Size = New System.Drawing.Size(63, 22)
        Me.txtTimeout.TabIndex = 6
        Me.txtTimeout.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(7, 35)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(118, 14)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "Connection Timeout:"
        '
        'cboConnectionProtocol
        '
        Me.cboConnectionProtocol.FormattingEnabled = True
        Me.cboConnectionProtocol.Location = New System.Drawing.Point(130, 5)
        Me.cboConnectionProtocol.Name = "cboConnectionProtocol"
        Me.cboConnectionProtocol.Size = New System.Drawing.Size(164, 22)
        Me.cboConnectionProtocol.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(7, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(117, 14)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Connection Protocol:"
        '
        'tBrowser
        '
        Me.tBrowser.BackColor = System.Drawing.Color.Transparent
        Me.tBrowser.Controls.Add(Me.lvServers)
        Me.tBrowser.ForeColor = System.Drawing.Color.RoyalBlue
        Me.tBrowser.Location = New System.Drawing.Point(4, 23)
        Me.tBrowser.Name = "tBrowser"
        Me.tBrowser.Size = New System.Drawing.Size(298, 164)
        Me.tBrowser.TabIndex = 2
        Me.tBrowser.Text = "Server Browser"
        '
        'lvServers
        '
        Me.lvServers.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvServers.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.lvServers.FullRowSelect = True
        Me.lvServers.GridLines = True
        ListViewGroup1.Header = "SQL Server 2000"
        ListViewGroup1.Name = "grp_2000"
        ListViewGroup2.Header = "SQL Server 2005"
        ListViewGroup2.Name = "grp_2005"
        ListViewGroup3.Header = "SQL Server 2008"
        ListViewGroup3.Name = "grp_2008"
        ListViewGroup4.Header = "Other Versions"
        ListViewGroup4.Name = "grp_Others"
        Me.lvServers.Groups.AddRange(New System.Windows.Forms.ListViewGroup() {ListViewGroup1, ListViewGroup2, ListViewGroup3, ListViewGroup4})
        Me.lvServers.LargeImageList = Me.ImageList1
        Me.lvServers.Location = New System.Drawing.Point(10, 9)
        Me.lvServers.MultiSelect = False
        Me.lvServers.Name = "lvServers"
        Me.lvServers.Size = New System.Drawing.Size(278, 140)
        Me.lvServers.SmallImageList = Me.ImageList1
        Me.lvServers.TabIndex = 0
        Me.lvServers.UseCompatibleStateImageBehavior = False
        Me.lvServers.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Server Name"
        Me.ColumnHeader1.Width = 171
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Version"
        Me.ColumnHeader2.Width = 87
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Database")
        '
        'DLSQLAuthDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.tMain)
        Me.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "DLSQLAuthDialog"
        Me.Size = New System.Drawing.Size(312, 196)
        Me.tMain.ResumeLayout(False)
        Me.tLogin.ResumeLayout(False)
        Me.tLogin.PerformLayout()
        Me.tAdvanced.ResumeLayout(False)
        Me.tAdvanced.PerformLayout()
        CType(Me.txtTimeout, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tBrowser.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Private Sub Label1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label1.GotFocus
        ' Moves focus from the caption label to the server box it labels.
        cboServerName.Focus()
    End Sub

    ''' <summary>
    ''' Texts not listed, and Nothing, map to the default protocol.
    ''' </summary>
    Public Shared Function _ProtocolTextToEnum(ByVal sProtocolText As String) As GalteZa.SQLLibConnectionSettings.Server_Protocol_Enum
        Dim retProtocol As GalteZa.SQLLibConnectionSettings.Server_Protocol_Enum = GalteZa.SQLLibConnectionSettings.Server_Protocol_Enum.adProtocolDefault

        Select Case sProtocolText

            Case "Default"
                retProtocol = GalteZa.SQLLibConnectionSettings.Server_Protocol_Enum.adProtocolDefault
            Case "TCP/IP"
                retProtocol = GalteZa.SQLLibConnectionSettings.Server_Protocol_Enum.adProtocolTCPIP
            Case "Named Pipes"
                retProtocol = GalteZa.SQLLibConnectionSettings.Server_Protocol_Enum.adProtocolNamedPipes
            Case "Shared Memory"
                retProtocol = GalteZa.SQLLibConnectionSettings.Server_Protocol_Enum.adProtocolSharedMemory
        End Select

        Return retProtocol
    End Function

    Private Sub cboConnectionProtocol_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboConnectionProtocol.SelectedIndexChanged
        ' SelectedItem is passed as an object and converted to text for the lookup.
        prp_ConnectionSettings.Server_Protocol = _ProtocolTextToEnum(cboConnectionProtocol.SelectedItem)


    End Sub

    ''' <summary>
    ''' SQL Server re-enables the authentication choice; MySQL and PostgreSQL force SQL
    ''' Authentication and lock the combo; Oracle leaves it as it was. Selecting the item fires
    ''' SelectedIndexChanged when it changes, so SetAuthSelection updates Authentication_Type and
    ''' the credential boxes.
    ''' </summary>
    Private Sub _SetInterfaceByType(ByVal value As DLSQLAuthDialog.DialogTypeEnum)
        If value = DialogTypeEnum.DialogType_SQLServer Then
            Me.cboAuthentication.Enabled = True

        ElseIf value = DialogTypeEnum.DialogType_MySQL Then
            Me.cboAuthentication.Text = "SQL Authentication"
            Me.cboAuthentication.Enabled = False

        ElseIf value = DialogTypeEnum.DialogType_PostgreSQL Then
            Me.cboAuthentication.Text = "SQL Authentication"
            Me.cboAuthentication.Enabled = False

        End If


    End Sub

    Private Sub cboServerType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboServerType.SelectedIndexChanged
        SetServerType()

    End Sub

    Private Sub DLSQLAuthDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The handlers fired by the steps below write into a fresh instance; settings assigned
        ' before Load (a connection token, a repository entry) are put back before they are shown.
        Dim assignedSettings As GalteZa.SQLLibConnectionSettings = prp_ConnectionSettings
        prp_ConnectionSettings = New GalteZa.SQLLibConnectionSettings

        If Me.MyLogger Is Nothing Then Me.MyLogger = New GalteZa.DLLogger

        ' The scan starts first so it runs during the rest of the setup. FillList later waits for
        ' it through IsReady.
        Thread_ServerList.RunWorkerAsync()
        cboAuthentication.Text = "Windows Authentication"
        SetAuthSelection()
        SetProtocolSelection()
        SetServerBrowserState()
        btnTestConnection.Visible = _ShowTestConnection
        ' These registry options must be set before recentListLoad below reads the recent list.
        Me.reg.autoCreatePath = True
        reg.AppName = "RecentServers"
        reg.LoggerObject = MyLogger
        ' <Browse...> is added before the recent servers, so it is always the first item.
        If prp_ServerBrowserEnabled Then cboServerName.Items.Add("<Browse...>")
        If Not recentListLoad() Is Nothing Then
            cboServerName.Items.AddRange(recentListLoad())
        End If
        If assignedSettings IsNot Nothing Then prp_ConnectionSettings = assignedSettings
        ' A default database name is adjusted to the server type before ApplySettingsToUI copies
        ' it into the combo.
        prp_ConnectionSettings.Database = getDefaultDatabase(prp_ConnectionSettings.Database)

        ApplySettingsToUI()


    End Sub

    Private Sub cboServerType_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboServerType.SelectionChangeCommitted


    End Sub

    ''' <summary>
    ''' Clears IsReady before starting the worker, so FillList(True), which empties the list, waits
    ''' for the new result instead of showing the old one. When a scan is already running, nothing
    ''' restarts, and a message appears only if asked for.
    ''' </summary>
    Private Sub refreshServerList(Optional ByVal bDisplayErrorMessages As Boolean = True)
        If Not Thread_ServerList.IsBusy Then
            IsReady = False
            Thread_ServerList.RunWorkerAsync()

            Me.FillList(True)
        Else
            If bDisplayErrorMessages = True Then
                MsgBox("Cannot refresh at this time, please try again later.", MsgBoxStyle.Exclamation)
            End If

        End If

    End Sub

    Private Sub btnServerBrowserRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnServerBrowserRefresh.Click
        refreshServerList()

    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim str As String = Trim(StripReadableString("> 5.1.34-community" & ChrW(4) & "(W]LG]!)÷" & ChrW(8) & ChrW(2) & "Hpz7>qB5#L8o", 10))
        str = Trim(StripReadableString("Oj" & ChrW(4) & "Host 'devbox.example' is not allowed to connect to this MySQL server", 10))
        MsgBox(str)

    End Sub

    Private Sub _SqllibConnection_ConnectionStatusChanged(ByVal cs As GalteZa.SqlLib.Connection_Status_Enum) Handles _SqllibConnection.ConnectionStatusChanged

        ' Init starts a countdown from the configured timeout. Any other status stops it and
        ' clears the label through the thread-safe helper, since the connection may report from
        ' another thread. Online also records the server in the recent list.
        If cs = GalteZa.SqlLib.Connection_Status_Enum.Connection_Status_Init Then
            'The timeout is not really accurate however, it is an estimated time, since we did not subscribe to connection events the connection timeout count may not be completely accurate.
            lblConnectionTimeoutCounter.Text = _SqllibConnection.Settings.ConnectionTimeout
            Me.TimerConnectionTimeout.Enabled = True

        Else
            Try
                Me.TimerConnectionTimeout.Enabled = False
                updateLabelTextThreadSafe(lblConnectionTimeoutCounter, "")


            Catch ex As Exception
                ReportError(ex)
            End Try

        End If
        If cs = GalteZa.SqlLib.Connection_Status_Enum.Connection_Status_Online Then RecentListSave(ConnectionSettings.Server_Address)
    End Sub


    Private Sub txtPassword_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPassword.TextChanged
        ' Updates the password on every keystroke, so a test started before the box loses focus
        ' uses the current text.
        prp_ConnectionSettings.Password = txtPassword.Text
    End Sub

    Private Sub cboDatabase_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDatabase.TextChanged
        prp_ConnectionSettings.Database = cboDatabase.Text
    End Sub


    Private Sub chkEncrypt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEncrypt.CheckedChanged
        prp_ConnectionSettings.Encrypt = chkEncrypt.Checked
    End Sub

    Private Sub txtTimeout_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTimeout.ValueChanged
        ' The guards let this run when ValueChanged fires before Load has created the settings.
        ' Convert.ToInt32 rounds the decimal value to whole seconds.
        If Not txtTimeout Is Nothing Then
            If IsNumeric(txtTimeout.Value) Then
                If Not prp_ConnectionSettings Is Nothing Then
                    prp_ConnectionSettings.ConnectionTimeout = Convert.ToInt32(txtTimeout.Value)

                End If
            End If
        End If
    End Sub

    Public Delegate Sub updateLabelTextThreadSafeDel(TheLabel As Label, labelText As String)


    ''' <summary>
    ''' From a non-UI thread it calls itself again on the UI thread through Invoke, which blocks
    ''' until the label is set. On the UI thread it sets the text directly.
    ''' </summary>
    Private Sub updateLabelTextThreadSafe(ByVal TheLabel As Label, ByVal labelText As String)
        If (Me.InvokeRequired) Then
            Me.Invoke(New updateLabelTextThreadSafeDel(AddressOf updateLabelTextThreadSafe), TheLabel, labelText)
        Else
            TheLabel.Text = labelText
        End If

    End Sub

    Public Delegate Sub updateLabelForeColorThreadSafeDel(TheLabel As Label, ForeColor As Color)
    ''' <summary>
    ''' Same marshalling as updateLabelTextThreadSafe, applied to the label's colour.
    ''' </summary>
    Private Sub updateLabelForeColorThreadSafe(ByVal TheLabel As Label, ByVal ForeColor As Color)
        If (Me.InvokeRequired) Then
            Me.Invoke(New updateLabelForeColorThreadSafeDel(AddressOf updateLabelForeColorThreadSafe), TheLabel, ForeColor)
        Else
            TheLabel.ForeColor = ForeColor
        End If

    End Sub

    ''' <summary>
    ''' Counts the label down by one per tick, so 5 becomes 4. Going below zero shows 0 and stops
    ''' the timer. A cleared, non-numeric label is left alone.
    ''' </summary>
    Private Sub TimerConnectionTimeout_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerConnectionTimeout.Tick
        Dim NewCount As Integer = 0
        Try
            If IsNumeric(lblConnectionTimeoutCounter.Text) Then
                NewCount = CInt(lblConnectionTimeoutCounter.Text) - 1
                If NewCount < 0 Then
                    NewCount = 0
                    Me.TimerConnectionTimeout.Enabled = False

                End If
                Me.updateLabelTextThreadSafe(lblConnectionTimeoutCounter, NewCount.ToString)
            End If
        Catch ex As Exception
            ReportError(ex)
        End Try


    End Sub

    Private Sub cboDatabase_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDatabase.SelectedIndexChanged

    End Sub
End Class
