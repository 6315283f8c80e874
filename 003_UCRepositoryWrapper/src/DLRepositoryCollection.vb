Imports GalteZa.Interfaces.DLGlobalInterfaces

Namespace Global.UCRepository.GalteZaRepository.Repository

    ''' <summary>
    ''' Holds the concrete types that RepositoryItems creates and hands out through the shared
    ''' interfaces.
    ''' </summary>
    Public Class DLRepositoryCollection

        Public Enum RepositoryType_Enum
            Server = 1
            Group = 2
        End Enum

        ''' <summary>
        ''' RepositoryServer is a plain property bag filled by ToServer. A new one with only default
        ''' values is what serverLoad returns for an unknown guid.
        ''' </summary>
        Public Class RepositoryServer
            Implements IRepositoryServer
            Public Property serverGuid As Guid Implements IRepositoryServer.serverGuid
            Public Property serverAddress As String Implements IRepositoryServer.serverAddress
            Public Property serverType As Integer Implements IRepositoryServer.serverType
            Public Property AuthenticationType As Integer Implements IRepositoryServer.AuthenticationType
            Public Property username As String Implements IRepositoryServer.username
            Public Property password As String Implements IRepositoryServer.password
            Public Property Encrypt As Boolean Implements IRepositoryServer.Encrypt
            Public Property ServerPort As Integer Implements IRepositoryServer.ServerPort
            Public Property defaultDatabase As String Implements IRepositoryServer.defaultDatabase
        End Class

        ''' <summary>
        ''' RepositoryGroup is built by ToGroup from a Groups row.
        ''' </summary>
        Public Class RepositoryGroup
            Implements IRepositoryGroup
            Public Property groupGuid As Guid Implements IRepositoryGroup.groupGuid
            Public Property groupName As String Implements IRepositoryGroup.groupName
        End Class

    End Class

End Namespace
