' Master Browser List.
' This begs the question, is SQL disabled on the remote machines???

Imports System.Runtime.InteropServices
Imports System.Net.Sockets
Imports ClipTable.GalteZa

''' <summary>
''' Lists machines from the Windows network browse list through NetServerEnum and tests whether a
''' TCP port on a machine accepts connections, returning any greeting text it sends.
''' </summary>
Public Class MasterBrowseList

    ''' <summary>
    ''' -1 lets NetServerEnum allocate a buffer large enough for every entry in one call.
    ''' </summary>
    Private Const MAX_PREFERRED_LENGTH = -1
    Private Const NERR_SUCCESS = 0&
    Private Const ERROR_MORE_DATA = 234&

    ''' <summary>
    ''' Server-type bit flags for NetServerEnum; only the workstation and server bits are passed
    ''' below.
    ''' </summary>
    Private Const SV_TYPE_WORKSTATION = &H1&
    Private Const SV_TYPE_SERVER = &H2&
    Private Const SV_TYPE_SQLSERVER = &H4&
    Private Const SV_TYPE_DOMAIN_CTRL = &H8&
    Private Const SV_TYPE_DOMAIN_BAKCTRL = &H10&
    Private Const SV_TYPE_TIME_SOURCE = &H20&
    Private Const SV_TYPE_AFP = &H40&
    Private Const SV_TYPE_NOVELL = &H80&
    Private Const SV_TYPE_DOMAIN_MEMBER = &H100&
    Private Const SV_TYPE_PRINTQ_SERVER = &H200&
    Private Const SV_TYPE_DIALIN_SERVER = &H400&
    Private Const SV_TYPE_XENIX_SERVER = &H800&
    Private Const SV_TYPE_SERVER_UNIX = SV_TYPE_XENIX_SERVER
    Private Const SV_TYPE_NT = &H1000&
    Private Const SV_TYPE_WFW = &H2000&
    Private Const SV_TYPE_SERVER_MFPN = &H4000&
    Private Const SV_TYPE_SERVER_NT = &H8000&
    Private Const SV_TYPE_POTENTIAL_BROWSER = &H10000&
    Private Const SV_TYPE_BACKUP_BROWSER = &H20000&
    Private Const SV_TYPE_MASTER_BROWSER = &H40000&
    Private Const SV_TYPE_DOMAIN_MASTER = &H80000&
    Private Const SV_TYPE_SERVER_OSF = &H100000&
    Private Const SV_TYPE_SERVER_VMS = &H200000&
    Private Const SV_TYPE_WINDOWS = &H400000&
    Private Const SV_TYPE_DFS = &H800000&
    Private Const SV_TYPE_CLUSTER_NT = &H1000000&
    Private Const SV_TYPE_TERMINALSERVER = &H2000000&
    Private Const SV_TYPE_DCE = &H10000000& ' IBM DSS (Directory and Security Services) or equal
    Private Const SV_TYPE_ALTERNATE_XPORT = &H20000000& ' return list for alternate transport
    Private Const SV_TYPE_LOCAL_LIST_ONLY = &H40000000& ' Return local list only
    Private Const SV_TYPE_DOMAIN_ENUM As Long = &H80000000
    Private Const SV_TYPE_ALL As Long = &HFFFFFFFF    ' handy for NetServerEnum2

    ''' <summary>
    ''' Keeps the low 4 bits of the major version field, which hold the version number itself.
    ''' </summary>
    Private Const MAJOR_VERSION_MASK As Int64 = &HF&


    Private MyLogger As GalteZa.DLLogger

    ''' <summary>
    ''' Frees the buffer that NetServerEnum allocates; GetMasterBrowseList calls it in Finally.
    ''' </summary>
    Private Declare Auto Function NetApiBufferFree Lib "netapi32.dll" (ByVal bufptr As IntPtr) As Int32

    Private Declare Auto Function NetServerEnum Lib "netapi32.dll" (ByVal nullptr As Int32, ByVal Level As Int32, ByRef BufPtr As IntPtr, ByVal BufMaxLen As Int32, ByRef EntriesRead As Int32, ByRef TotalEntries As Int32, ByVal ServerType As Int32, ByVal Domain As IntPtr, ByVal ResumeHandle As Int32) As Int32


    Public Property LoggerObject() As GalteZa.DLLogger
        Get
            LoggerObject = MyLogger
        End Get
        Set(ByVal value As GalteZa.DLLogger)
            MyLogger = value
        End Set
    End Property

    ''' <summary>
    ''' Managed copy of the native level-101 record; field order and sizes must match the native
    ''' layout, because entries are read by stepping through the buffer by this structure's size.
    ''' </summary>
    Private Structure SERVER_INFO_101
        Dim PlatformID As Int32
        Dim Name As System.IntPtr
        Dim VersionMajor As Int32
        Dim VersionMinor As Int32
        Dim Type As Int32
        Dim Comment As System.IntPtr
    End Structure

    Public Enum MACHINEPLATFORM
        DOS = 300
        OS2 = 400
        NT_2K_XP = 500
        OSF = 600
        VMS = 700
    End Enum

    Public Enum MACHINETYPE
        Workstation = 1
        Server = 2                         ' Server tou Windows (Use PlatfromId et Version a partir de la, oui, c'est magique, enfin, c'est du VB...)
        SQLServer = 4
        DomainController = 8
        BackupDomainController = 16 ' 0x10
        TimeSource = 32 ' 0x20
        AppleFileProtocolServer = 64 ' 0x40
        NovellServer = 128 ' 0x80
        DomainMember = 256 ' 0x100
        PrintServer = 512 ' 0x200
        DialinServer = 1024 ' 0x400
        UnixOrXenix = 2048 ' 0x800 (peut etre un Risc 6000, d'IBM ?)
        NT_2K_XP = 4096 ' 0x1000
        WinForWorkgroups = 8192 ' 0x2000
        ServerFilePrintForNetware = 16384 ' 0x4000
        ServerNT = 32768 ' 0x8000
        PotentialBrowser = 65536 ' 0x10000
        BackupBrowser = 131072 ' 0x20000
        MasterBrowser = 262144 ' 0x40000
        DomainMaster = 524288 ' 0x80000
        ServerOSF = 1048576 ' 0x100000
        ServerVMS = 2097152 ' 0x200000
        Windows95OrHigher = 4194304 ' 0x400000
        DFSRoot = 8388608 ' 0x800000
        ClusterNode = 16777216 ' 0x1000000
        TerminalServer = 33554432 ' 0x2000000
        ClusterVirtualServer = 67108864 ' 0x4000000
    End Enum

    ''' <summary>
    ''' One browse-list entry plus probe state. TestedPort and Status are filled by the caller, not
    ''' by GetMasterBrowseList.
    ''' </summary>
    Public Structure MACHINE
        Dim Platform As MACHINEPLATFORM
        Dim Name As String
        Dim VersionMajor As Int32
        Dim VersionMinor As Int32
        Dim TypeBits As MACHINETYPE
        Dim Comment As String
        Dim TestedPort As Integer
        Dim Status As Integer
    End Structure

    ''' <summary>
    ''' Nothing as the domain lists the machines of the primary domain.
    ''' </summary>
    Public Function GetMasterBrowseList() As MACHINE()
        Return GetMasterBrowseList(Nothing)
    End Function

    ''' <summary>
    ''' Returns an empty array when the call does not return success, including when it reports more
    ''' data.
    ''' </summary>
    Public Function GetMasterBrowseList(ByVal Domain As String) As MACHINE()
        Dim ElementBuffer As New System.Collections.ArrayList
        Dim lpBuff As IntPtr
        Dim entriesread As Int32
        Dim buffer As SERVER_INFO_101
        Dim lr As Int32

        Dim rtn As Int32
        Dim bufptr As IntPtr
        Dim total_entries As Int32
        Dim iIncrement As Int32 = Marshal.SizeOf(buffer)
        ' Requests machines flagged as workstation or server, i.e. 0x1 Or 0x2 = 0x3.
        Dim servertype As Int32 = SV_TYPE_WORKSTATION Or SV_TYPE_SERVER

        Dim vlpDomain As IntPtr
        ' A zero pointer leaves the domain unspecified; otherwise the name is passed as a BSTR and
        ' freed straight after the call.
        If Domain Is Nothing Or Domain = "" Then
            vlpDomain = New IntPtr(0)
        Else
            vlpDomain = Marshal.StringToBSTR(Domain + vbNullChar)
        End If

        rtn = NetServerEnum(Nothing, 101&, bufptr, MAX_PREFERRED_LENGTH, entriesread, total_entries, servertype, vlpDomain, Nothing)
        Marshal.FreeBSTR(vlpDomain) ' deallocate

        Try
            If rtn = NERR_SUCCESS Then
                For lr = 0 To entriesread - 1
                    ' Entry n lies n times the structure size past the buffer start, e.g. entry 2
                    ' at start + 2 * size.
                    lpBuff = New IntPtr(bufptr.ToInt64 + (iIncrement * lr))
                    buffer = CType(System.Runtime.InteropServices.Marshal.PtrToStructure(lpBuff, GetType(SERVER_INFO_101)), SERVER_INFO_101)
                    Dim oMachine As MasterBrowseList.MACHINE

                    ' The strings are copied into managed memory here because the native buffer is
                    ' freed in Finally.
                    oMachine.Name = Marshal.PtrToStringUni(buffer.Name)
                    oMachine.Comment = Marshal.PtrToStringUni(buffer.Comment)
                    oMachine.Platform = CType(buffer.PlatformID, MACHINEPLATFORM)
                    oMachine.TypeBits = CType(buffer.Type, MACHINETYPE)
                    ' Example: a raw value of 0x1A is masked to 0xA, giving major version 10.
                    oMachine.VersionMajor = buffer.VersionMajor And MAJOR_VERSION_MASK
                    oMachine.VersionMinor = buffer.VersionMinor
                    ElementBuffer.Add(oMachine)

                Next lr
            End If

        Catch ex As Exception
            Throw ex
        Finally
            ' Runs on both success and failure, so the buffer is released even when an entry fails
            ' to marshal.
            NetApiBufferFree(bufptr)
        End Try

        Return CType(ElementBuffer.ToArray(GetType(MACHINE)), MACHINE())

    End Function

    ''' <summary>
    ''' Builds a string from the bytes, skipping 0 and 255, so a zero-filled tail adds nothing.
    ''' </summary>
    Private Function ByteArrayToString(ByVal b() As Byte) As String
        Dim aString As String = ""
        Dim iLoop As Integer

        For iLoop = 0 To b.Length - 1
            If b(iLoop) > 0 And b(iLoop) < 255 Then
                aString = aString & Chr(b(iLoop))
            End If
        Next

        Return aString
    End Function

    ''' <summary>
    ''' Returns True once a TCP connection to ServerAddr on Port succeeds. If data is already
    ''' waiting, it also returns that data as text through ReturnStream, which otherwise keeps the
    ''' caller's value.
    ''' </summary>
    Public Function CheckServerPort(ByVal ServerAddr As String _
                                    , ByVal Port As Integer _
                                    , Optional ByRef ReturnStream As String = "") As Boolean

        'Assume NO!
        CheckServerPort = False 'Assume No
        Dim s As New TcpClient
        Try
            Dim ipTarget As System.Net.IPAddress
            ' Resolves the name through DNS; when no addresses come back, ServerAddr is parsed as
            ' a literal IP address.
            Dim IP As System.Net.IPHostEntry = System.Net.Dns.GetHostEntry(ServerAddr)
            If IP.AddressList.Length = 0 Then
                ipTarget = System.Net.IPAddress.Parse(ServerAddr)
            Else
                ' Uses the last address in the resolved list.
                ipTarget = IP.AddressList(IP.AddressList.Length - 1)

            End If
            s.SendTimeout = 2
            s.ReceiveTimeout = 2
            s.Connect(ipTarget, Port)

            Dim tNS As NetworkStream = s.GetStream

            'Asynchronous access may not detect tasks so lets try a rebust command
            'I use a non blocking command and check for < 1k available data responses.

            If tNS.CanRead = True And tNS.DataAvailable = True Then 'Simply test the connection
                ' Declared with upper bound 1024, so the array holds 1025 bytes; only data already
                ' received at this moment is read.
                Dim StreamData(1024) As Byte 'Non blocking resulting in byte count <1024, or = 0
                Dim iCount As Int32 = tNS.Read(StreamData, 0, StreamData.Length)
                ' Example: 40 bytes read keeps indices 0 to 40; the extra element is zero and is
                ' dropped by ByteArrayToString.
                If iCount < 1024 Then ReDim Preserve StreamData(iCount) 'Reduve to expected availbale data
                ReturnStream = ByteArrayToString(StreamData) 'Return As Stringizations
            End If

            s.Close()
            s = Nothing

            'Well if we reacher here the port is good.
            CheckServerPort = True
            Console.WriteLine("Server OK For: " & ServerAddr)
            Exit Function

        Catch ex As Exception
            ' Any failure to resolve, connect or read is logged as a warning and reported as
            ' False.
            ReportError(ex, "MBL.CheckServerPort", GalteZa.DLLogger.LogSeverity_Enum.LogSeverity_Warning)
            CheckServerPort = False
            Exit Function
        Finally
            If s IsNot Nothing Then
                s.Close()
            End If
            s = Nothing
        End Try

    End Function


#Region "Error Handeling"
    ''' <summary>
    ''' Writes through the logger, or to the console if none is set.
    ''' </summary>
    Private Sub _WriteToLog(ByVal msg As String, Optional ByVal severity As GalteZa.DLLogger.LogSeverity_Enum = GalteZa.DLLogger.LogSeverity_Enum.LogSeverity_Information)
        If MyLogger IsNot Nothing Then
            MyLogger.WriteToLog(msg, severity, "")
        Else
            Console.WriteLine(msg)
        End If
    End Sub
    Private Sub ReportError(ByVal ex As Exception _
                            , Optional ByVal MoreInfo As String = "" _
                            , Optional ByVal Severity As GalteZa.DLLogger.LogSeverity_Enum = DLLogger.LogSeverity_Enum.LogSeverity_Error)
        _WriteToLog(Now() & " - " & ex.Message & " [source:DLSQLAuthDialog] " & MoreInfo, Severity)
    End Sub
#End Region

    ''' <summary>
    ''' Starts from a fresh logger and replaces it with the given one when it is not Nothing, so
    ''' MyLogger is never Nothing after construction.
    ''' </summary>
    Public Sub New(ByVal loggerObject As GalteZa.DLLogger)
        MyLogger = New GalteZa.DLLogger
        If loggerObject IsNot Nothing Then
            MyLogger = loggerObject
        End If
    End Sub

End Class
