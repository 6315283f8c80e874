Namespace Global.GalteZa.Interfaces

    ''' <summary>
    ''' Interfaces shared by the GalteZa programs and the repository. Declared in the global GalteZa
    ''' namespace, so that a program with its own GalteZa namespace reaches them through Imports
    ''' or a Global. prefix.
    ''' </summary>
    Public NotInheritable Class DLGlobalInterfaces

        ''' <summary>
        ''' A saved server. serverType and AuthenticationType hold the values of
        ''' SQLLibConnectionSettings.Server_Type_Enum and Authentication_Type_Enum; ServerPort 0
        ''' means the server type's default port.
        ''' </summary>
        Public Interface IRepositoryServer
            Property serverGuid As Guid
            Property serverAddress As String
            Property serverType As Integer
            Property AuthenticationType As Integer
            Property username As String
            Property password As String
            Property Encrypt As Boolean
            Property ServerPort As Integer
            Property defaultDatabase As String
        End Interface

        Public Interface IRepositoryGroup
            Property groupGuid As Guid
            Property groupName As String
        End Interface

    End Class

End Namespace
