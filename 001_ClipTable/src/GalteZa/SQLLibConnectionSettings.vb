Namespace GalteZa
''' <summary>
''' One destination server: what SqlLib connects to. /TargetServerConnectionToken carries it as
''' Name=Value text (see SqlLib.DeSerializeSettingsFromBase64), the password in plain text.
''' </summary>
<Serializable()>
Public Class SQLLibConnectionSettings

    ''' <summary>
    ''' Callers spell SQL Server three ways (VB names are case-insensitive, so SqlServer is
    ''' SQLServer). Backend_Compatible is the SQL Server default the old designers set.
    ''' </summary>
    Public Enum Server_Type_Enum
        Server_Type_SQLServer = 1
        SqlServer = 1
        Backend_Compatible = 1
        Server_Type_MySQL = 2
        Server_Type_PostgreSQL = 3
        Server_Type_Oracle = 4
        AccessDB = 5
    End Enum

    ''' <summary>
    ''' Numbered from 1: the dialog shows value - 1 as the combo index.
    ''' </summary>
    Public Enum Authentication_Type_Enum
        Authentication_Type_Windows = 1
        Integrated_NT_Authentication = 1
        Authentication_Type_SQL = 2
        SQ_Server_Authentication = 2
    End Enum

    ''' <summary>
    ''' SQL Server network library; the other server types always use TCP/IP.
    ''' </summary>
    Public Enum Server_Protocol_Enum
        adProtocolDefault = 0
        Default_Protocol = 0
        adProtocolTCPIP = 1
        adProtocolNamedPipes = 2
        adProtocolSharedMemory = 3
    End Enum

    Public Property Server_Type As Server_Type_Enum = Server_Type_Enum.Server_Type_SQLServer
    Public Property Server_Address As String = ""
    ''' <summary>0 means the server type's default port.</summary>
    Public Property Server_Port As Integer = 0
    Public Property Database As String = ""
    Public Property Username As String = ""
    Public Property Password As String = ""
    Public Property Authentication_Type As Authentication_Type_Enum = Authentication_Type_Enum.Authentication_Type_Windows
    Public Property Encrypt As Boolean = False
    ''' <summary>Seconds allowed to open the connection.</summary>
    Public Property ConnectionTimeout As Integer = 15
    ''' <summary>Seconds allowed for each command.</summary>
    Public Property QueryTimeout As Integer = 60
    Public Property Server_Protocol As Server_Protocol_Enum = Server_Protocol_Enum.adProtocolDefault
    ''' <summary>SQL Server: MultipleActiveResultSets.</summary>
    Public Property Use_Mars As Boolean = False
    ''' <summary>SQL Server: connect through the dedicated administrator connection (admin:server).</summary>
    Public Property useDAC As Boolean = False
    ''' <summary>Set by the forms' designers; SqlLib does not read them.</summary>
    Public Property AsyncConnection As Boolean = True
    Public Property IsDirty As Boolean = False

End Class
End Namespace
