' Finds database servers on the network for a connection dialog and checks a chosen connection,
' logging failures instead of throwing them. On construction a BackgroundWorker runs
' GetServersInNetwork, which caches a DataTable of servers in DT_Servers. SQL Server instances
' come from SMO. MySQL hosts come from the Windows browse list, probed on port 3306 by parallel
' threads that share the Machines array and coordinate only through each machine's Status field.
' Banner text read from a probed port is cleaned by StripReadableString before it fills the row's
' Server and Version columns. ConnectionValidate pushes the current settings into one shared
' SqlLib instance, records the status and connection string, and raises
' ConnectionTestStatusChanged.
Imports ClipTable.GalteZa

Public Class DLSQLAuthDialogClass

#Region "Server Browser Code"

    ''' <summary>
    ''' Cached server list; GetServersInNetwork rebuilds it only while it is Nothing, so a refresh
    ''' has to clear it first, which the worker does by passing True.
    ''' </summary>
    Friend DT_Servers As DataTable

    Friend WithEvents Thread_ServerList As New System.ComponentModel.BackgroundWorker()
    Private prp_ConnectionSettings As GalteZa.SQLLibConnectionSettings

    Public Event ConnectionTestStatusChanged(ByVal ConnectionStatus As SqlLib.Connection_Status_Enum)

    ''' <summary>
    ''' False while the background enumeration is pending; DoWork sets it True once the list is
    ''' built, and ServerListRefresh resets it before restarting the worker.
    ''' </summary>
    Private IsReady As Boolean = False
    Private prp_ServerBrowserEnabled As Boolean = True
    Private prp_DatabaseSelectionEnabled As Boolean
    Dim MyLogger As GalteZa.DLLogger
    Private _LastException As Exception
    Private _ConnectionStatus As SqlLib.Connection_Status_Enum
    Private _ShowTestConnection As Boolean
    Private _LastConnectionString As String

    Public Sub fillDomainServersList(ByVal lvServers As ListView, Optional ByVal bClearExisting As Boolean = False)

    End Sub

    ''' <summary>
    ''' Returns the 1-based position of the earliest character of TheString that appears in
    ''' AllowedChars, or -1 when none does, by searching once per allowed character and keeping the
    ''' smallest hit.
    ''' </summary>
    Private Function _GetFirstOccuranceOfChar(ByVal TheString As String, ByVal AllowedChars As String) As Integer
        Dim iResult As Integer = -1

        Dim aAllowedList() As Char
        aAllowedList = AllowedChars.ToCharArray ' Get our allowed char array to a string.

        Dim iFoundPos, Looper As Integer

        Try
            iFoundPos = 0
            Looper = 0

            For Looper = 0 To (aAllowedList.GetLength(0) - 1)
                ' TheString is lowercased before searching, and the allowed set in
                ' StripReadableString holds only lowercase letters, so upper-case letters in the
                ' input count as allowed too.
                iFoundPos = InStr(LCase(TheString), aAllowedList(Looper))
                ' Example: for "##Ab", 'a' is found at 3 and 'b' at 4; 3 is kept because it is
                ' smaller, and '#' never matches.
                If iFoundPos > 0 And (iFoundPos < iResult Or iResult = -1) Then
                    ' We have a position something from our list.
                    iResult = iFoundPos

                End If
            Next

        Catch ex As Exception
            ReportError(ex)
        Finally

        End Try

        Return iResult
    End Function

    ''' <summary>
    ''' Walks forward from StartPoint while each character is allowed and returns the position just
    ''' past that run, or -1 when the character at StartPoint is not allowed.
    ''' </summary>
    Private Function _GetLastOccuranceOfChar(ByVal TheString As String, ByVal StartPoint As Integer, ByVal AllowedChars As String) As Integer
        Dim iResult As Integer = -1

        Dim iFoundPos As Integer

        Dim Looper As Integer

        Try

            iFoundPos = 0
            Looper = 0

            For Looper = 0 To TheString.Length
                ' Mid is 1-based, so Looper 0 reads the character at StartPoint itself.
                iFoundPos = InStr(AllowedChars, Mid(LCase(TheString), (Looper + StartPoint), 1))
                If iFoundPos = 0 Then 'If we don't find the next allowed char... then we found the last offending position
                    Exit For
                End If

                ' Example: for "##Ab#" with StartPoint 3, 'a' gives 4, 'b' gives 5, and '#' stops
                ' the loop, so the result is 5, one past the last readable character.
                iResult = Looper + StartPoint + 1
            Next

        Catch ex As Exception
            ReportError(ex)
        Finally

        End Try
        Return iResult
    End Function

    ''' <summary>
    ''' Strip the string down to the readable part of the string that begins at a certain point.
    ''' </summary>
    Friend Function StripReadableString(ByVal stIn As String, Optional ByVal StartPoint As Integer = 1) As String
        Dim sWorkString As String
        sWorkString = stIn

        ' Mid drops the first StartPoint-1 characters, so StartPoint 8 skips a 7-character header
        ' before the search.
        If StartPoint > 1 Then
            sWorkString = Mid(sWorkString, StartPoint)
        End If

        Try
            Dim InstancePoint, EndPoint As Integer
            Dim aAllowedChar() As Char
            ' Only these characters are treated as readable; everything else, such as control
            ' bytes or other punctuation, ends the run.
            aAllowedChar = "`'1234567890-=_+qwertyuiopasdfghjklzxcvbnm,. ".ToCharArray
            InstancePoint = _GetFirstOccuranceOfChar(sWorkString, New String(aAllowedChar))
            EndPoint = _GetLastOccuranceOfChar(sWorkString, InstancePoint, New String(aAllowedChar))

            ' Length is EndPoint minus InstancePoint, so "##Ab#" gives Mid(s, 3, 2) = "Ab". When
            ' nothing readable is found, InstancePoint is -1, Mid raises, and the error is logged
            ' and the untrimmed work string is returned.
            sWorkString = Mid(sWorkString, InstancePoint, (EndPoint - InstancePoint))
        Catch ex As Exception
            ReportError(ex)
        End Try

        Return sWorkString
    End Function

    ''' <summary>
    ''' Thread body started once per machine by GetMySQLServerList. Each thread scans the whole
    ''' Machines array and tests any entry it can claim, so one thread may test several machines and
    ''' another may test none.
    ''' </summary>
    Private Sub _TestMachinePort()
        Dim objBL As New MasterBrowseList(MyLogger)
        Dim iLoop As Integer = 0

        Dim stOutTest As String = ""
        Dim bTestResult As Boolean
        Try
            For iLoop = 0 To Machines.Length - 1 ' At this time the default port should be set

                ' Claims an untested machine (0 to -1) in one atomic step, so no other thread tests it again.
                If System.Threading.Interlocked.CompareExchange(Machines(iLoop).Status, -1, 0) = 0 Then
                    ' Connects to the machine's TestedPort and fills stOutTest with any bytes the
                    ' server sent straight away.
                    bTestResult = objBL.CheckServerPort(Machines(iLoop).Name _
                                                        , Machines(iLoop).TestedPort _
                                                        , stOutTest)        ' Test the port.

                    If bTestResult Then
                        Machines(iLoop).Status = 1  'confirmed good port.

                        ' Prefers the readable run from the start of the banner. If that is 5
                        ' characters or fewer, it tries again from the 8th character, and if that
                        ' is also too short it keeps the raw text.
                        If StripReadableString(stOutTest).Length > 5 Then ' Seems to be a valid string
                            Machines(iLoop).Comment = Trim(StripReadableString(stOutTest))
                        ElseIf StripReadableString(stOutTest, 8).Length > 5 Then ' Seems to be a valid string
                            Machines(iLoop).Comment = Trim(StripReadableString(stOutTest, 8))
                        Else
                            Machines(iLoop).Comment = stOutTest
                        End If

                    Else
                        ' Status 2 marks an unreachable port; GetMySQLServerList lists only
                        ' entries whose Status is 1.
                        Machines(iLoop).Status = 2  'failed port connection.
                    End If
                End If
            Next

        Catch ex As Exception
            ReportError(ex)
        Finally

        End Try

        objBL = Nothing
    End Sub

    ''' <summary>
    ''' Shared by all probe threads. Status 0 means untested, -1 claimed, 1 reachable and 2 failed.
    ''' </summary>
    Dim Machines() As MasterBrowseList.MACHINE
    ''' <summary>
    ''' Builds a server table by listing browse-list machines, probing each on Port from parallel
    ''' threads, waiting a fixed period, and then keeping the reachable ones.
    ''' </summary>
    Public Function GetMySQLServerList(ByVal Port As Integer) As DataTable
        Dim dtResult As New DataTable("Servers")
        Dim objBL As New MasterBrowseList(MyLogger)

        Try

            ' These are the same column names that the SMO enumeration returns, so DT_Servers has
            ' one shape whichever server type filled it; Instance, IsClustered and IsLocal stay
            ' empty here.
            dtResult.Columns.Add(New DataColumn("Name", System.Type.GetType("System.String")))
            dtResult.Columns.Add(New DataColumn("Server", System.Type.GetType("System.String")))
            dtResult.Columns.Add(New DataColumn("Instance", System.Type.GetType("System.String")))
            dtResult.Columns.Add(New DataColumn("IsClustered", System.Type.GetType("System.String")))
            dtResult.Columns.Add(New DataColumn("Version", System.Type.GetType("System.String")))
            dtResult.Columns.Add(New DataColumn("IsLocal", System.Type.GetType("System.String")))

            dtResult.Rows.Clear()

            Dim dtRow As DataRow = Nothing
            Machines = objBL.GetMasterBrowseList()
            Dim thrdCheckPort() As Threading.Thread
            ReDim thrdCheckPort(0 To Machines.Length - 1)

            Dim iLoop As Integer = 0

            For iLoop = 0 To (Machines.Length - 1)
                Machines(iLoop).TestedPort = Port
                ' One thread is started per machine, all running the same _TestMachinePort, which
                ' picks its work through the Status claim.
                thrdCheckPort(iLoop) = New Threading.Thread(AddressOf _TestMachinePort)
                thrdCheckPort(iLoop).Start()
            Next

            'Wait for the threads to end.
            Dim _stopwatch As System.Diagnostics.Stopwatch
            _stopwatch = New Stopwatch
            _stopwatch.Start()
            ' Spins for 8 seconds regardless of how soon the threads finish; any probe still
            ' running then is treated as not found.
            Do While (_stopwatch.Elapsed.Seconds < 8)

            Loop
            _stopwatch.Stop()
            For iLoop = 0 To (Machines.Length - 1)
                ' Machines still at 0 or -1 when the wait ends are skipped along with failed ones.
                If Machines(iLoop).Status = 1 Then
                    dtRow = dtResult.NewRow
                    dtRow.Item("Name") = Machines(iLoop).Name
                    dtRow.Item("Server") = Machines(iLoop).Comment
                    If Machines(iLoop).Comment = "" Then
                        ' Without a banner, the version comes from the browse list, e.g. major 10
                        ' and minor 0 give "10.0".
                        dtRow.Item("Version") = CStr(Machines(iLoop).VersionMajor) & "." & CStr(Machines(iLoop).VersionMinor)
                    Else
                        dtRow.Item("Version") = Machines(iLoop).Comment
                    End If

                    dtResult.Rows.Add(dtRow)
                End If
                thrdCheckPort(iLoop) = Nothing
            Next

        Catch ex As Exception
            ReportError(ex)
        Finally

        End Try

        objBL = Nothing
        Return dtResult
    End Function

    ''' <summary>
    ''' Refreshes DT_Servers only when it is Nothing, choosing the source from the connection
    ''' settings' server type. For any other type the list stays Nothing.
    ''' </summary>
    Public Sub GetServersInNetwork(Optional ByVal bClearExisting As Boolean = False)
        Try
            If bClearExisting Then DT_Servers = Nothing
            Dim Test As New Microsoft.SqlServer.Management.Smo.SmoApplication

            If DT_Servers Is Nothing Then
                If prp_ConnectionSettings.Server_Type = GalteZa.SQLLibConnectionSettings.Server_Type_Enum.Server_Type_SQLServer Then
                    DT_Servers = Microsoft.SqlServer.Management.Smo.SmoApplication.EnumAvailableSqlServers()
                ElseIf prp_ConnectionSettings.Server_Type = GalteZa.SQLLibConnectionSettings.Server_Type_Enum.Server_Type_MySQL Then
                    ' 3306 is the standard MySQL port.
                    DT_Servers = GetMySQLServerList(3306)
                End If
            End If

            Test = Nothing
        Catch ex As Exception
            ReportError(ex, "GetServersInNetwork")
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the worker thread, so the list is always rebuilt from scratch and IsReady is raised
    ''' only after it completes.
    ''' </summary>
    Private Sub Thread_ServerList_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles Thread_ServerList.DoWork
        _WriteToLog("Finding SQL Servers on the network", DLLogger.LogSeverity_Enum.LogSeverity_Verbose)
        GetServersInNetwork(True)
        _WriteToLog("Finding SQL Servers on the network - Done", DLLogger.LogSeverity_Enum.LogSeverity_Verbose)
        IsReady = True
    End Sub

#End Region

    ''' <summary>
    ''' Settings and logger are created before the worker starts, because DoWork reads the server
    ''' type and logs immediately.
    ''' </summary>
    Public Sub New()
        prp_ConnectionSettings = New GalteZa.SQLLibConnectionSettings
        MyLogger = New GalteZa.DLLogger
        Thread_ServerList.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Logs with a timestamp and keeps the exception for LastException, so callers can inspect
    ''' failures that the methods swallow.
    ''' </summary>
    Private Sub ReportError(ByVal ex As Exception, Optional ByVal MoreInfo As String = "", Optional ByVal Severity As GalteZa.DLLogger.LogSeverity_Enum = DLLogger.LogSeverity_Enum.LogSeverity_Error)
        _WriteToLog(Now & " - " & ex.Message & " [source:DLSQLAuthDialog] " & MoreInfo, Severity)
        _LastException = ex
    End Sub

    Public Property LoggerObject() As GalteZa.DLLogger
        Get
            LoggerObject = MyLogger
        End Get
        Set(ByVal value As GalteZa.DLLogger)
            MyLogger = value
        End Set
    End Property

    Public Property ConnectionSettings() As GalteZa.SQLLibConnectionSettings
        Get
            Return prp_ConnectionSettings
        End Get
        Set(ByVal value As GalteZa.SQLLibConnectionSettings)
            prp_ConnectionSettings = value
        End Set
    End Property

    Public Property ServerBrowserEnabled() As Boolean
        Get
            Return prp_ServerBrowserEnabled
        End Get
        Set(ByVal value As Boolean)
            prp_ServerBrowserEnabled = value
        End Set
    End Property

    ''' <summary>
    ''' The one SqlLib instance that ConnectionValidate configures and tests; exposed so callers can
    ''' reuse the tested connection.
    ''' </summary>
    Private _SqllibConnection As New SqlLib
    Public ReadOnly Property SqllibConnection() As SqlLib
        Get
            SqllibConnection = _SqllibConnection
        End Get
    End Property

    Public ReadOnly Property LastConnectionString() As String
        Get
            Return _LastConnectionString
        End Get
    End Property

    Public ReadOnly Property ConnectionStatus() As SqlLib.Connection_Status_Enum
        Get
            Return _ConnectionStatus
        End Get
    End Property

    Public ReadOnly Property LastException() As Exception
        Get
            Return _LastException
        End Get

    End Property

    ''' <summary>
    ''' Validates the current settings and returns the resulting status; on an exception it logs and
    ''' returns whatever status was stored before.
    ''' </summary>
    Public Function ConnectionValidate() As SqlLib.Connection_Status_Enum
        Dim oConnection As SqlLib
        oConnection = _SqllibConnection

        Try

            ' The shared SqlLib receives the current settings object on every call, so changes
            ' made since the last test are picked up.
            oConnection.Settings = ConnectionSettings

            Application.DoEvents()
            Dim MyWatch As New Stopwatch
            'Jira DL-90, if the connection fails plz try again, posibly a timeout.
            'only retry for 2 seconds
            MyWatch.Start()
            _ConnectionStatus = oConnection.ValidateConnectionStatusAsync() 'Validate Settings
            ' Retries once when the first result is Unknown and less than 2 seconds have passed,
            ' treating a quick Unknown as a possible timeout.
            If _ConnectionStatus = SqlLib.Connection_Status_Enum.Connection_Status_Unknown And MyWatch.Elapsed.Seconds < 2 Then
                _WriteToLog("[SQLAuthDialog]: Retrying Server Connection", DLLogger.LogSeverity_Enum.LogSeverity_Warning)
                _ConnectionStatus = oConnection.ValidateConnectionStatusAsync() 'Validate Setting
            End If

            ' Captured after validation so LastConnectionString matches the settings that were
            ' just tested.
            _LastConnectionString = oConnection.ConnectionString

            Application.DoEvents()

            'Inform listerners
            RaiseEvent ConnectionTestStatusChanged(_ConnectionStatus)
        Catch ex As Exception
            ReportError(ex)
        Finally

        End Try

        Return _ConnectionStatus
    End Function

    ''' <summary>
    ''' Falls back to the console when LoggerObject has been set to Nothing.
    ''' </summary>
    Private Sub _WriteToLog(ByVal msg As String, Optional ByVal severity As GalteZa.DLLogger.LogSeverity_Enum = GalteZa.DLLogger.LogSeverity_Enum.LogSeverity_Information)
        If MyLogger IsNot Nothing Then
            MyLogger.WriteToLog(msg, severity, "")
        Else
            Console.WriteLine(msg)
        End If
    End Sub

    ''' <summary>
    ''' Maps the protocol display text to the settings enum; any unrecognised text yields the
    ''' default protocol.
    ''' </summary>
    Public Shared Function _ProtocolTextToEnum(ByVal sProtocolText As String) As GalteZa.SQLLibConnectionSettings.Server_Protocol_Enum
        Dim _server_protocol As GalteZa.SQLLibConnectionSettings.Server_Protocol_Enum = GalteZa.SQLLibConnectionSettings.Server_Protocol_Enum.adProtocolDefault

        Select Case sProtocolText
            Case "Default"
                _server_protocol = GalteZa.SQLLibConnectionSettings.Server_Protocol_Enum.adProtocolDefault
            Case "TCP/IP"
                _server_protocol = GalteZa.SQLLibConnectionSettings.Server_Protocol_Enum.adProtocolTCPIP
            Case "Named Pipes"
                _server_protocol = SQLLibConnectionSettings.Server_Protocol_Enum.adProtocolNamedPipes
            Case "Shared Memory"
                _server_protocol = SQLLibConnectionSettings.Server_Protocol_Enum.adProtocolSharedMemory
            Case Else

        End Select

        Return _server_protocol
    End Function

    ''' <summary>
    ''' Starts a new enumeration only when the worker is idle, otherwise tells the user to retry.
    ''' </summary>
    Public Sub ServerListRefresh()
        If Not Thread_ServerList.IsBusy Then
            IsReady = False
            Thread_ServerList.RunWorkerAsync()

            fillDomainServersList(ServerList_ListView, True)
        Else
            MsgBox("Cannot refresh at this time, please try again later.", vbExclamation)
        End If
    End Sub

    Enum DialogTypeEnum
        DialogType_SQLServer = 0
        DialogType_MySQL
    End Enum
    Private _DialogType As DialogTypeEnum = DialogTypeEnum.DialogType_SQLServer
    Private _ShowServerType As Boolean = True

    'Listview Server Browser
    Public Property ServerList_ListView As ListView
    Public Property ServerList_WPF As ListView


End Class
