Imports System.IO
Imports GalteZa.Interfaces.DLGlobalInterfaces
Imports UCRepository.GalteZaRepository.Repository.DLRepositoryCollection

Namespace Global.UCRepository

    ''' <summary>
    ''' Entry to the server repository. logger and reg are the calling program's DLLogger and
    ''' DLRegistry; this library cannot reference the program, so the logger is called late bound
    ''' and the standalone store does not need reg.
    ''' </summary>
    Public Class UCRepository

        ''' <summary>
        ''' RepositoryItems is set once in the constructor and read by the caller for every
        ''' repository operation.
        ''' </summary>
        Public ReadOnly Property RepositoryItems As RepositoryItems

        Public Sub New(ByVal logger As Object, ByVal reg As Object)
            ' Creating RepositoryItems loads nothing; InitStandaloneConnection must run before any
            ' other member, because they all read _ds.
            RepositoryItems = New RepositoryItems(logger)
        End Sub

    End Class

    ''' <summary>
    ''' The repository's operations (named in DLRepositoryCollectionSettings). The standalone
    ''' connection keeps servers, groups and the servers' group membership in an XML file in the
    ''' user's application data; every change is written to the file at once.
    ''' </summary>
    Public Class RepositoryItems

        ''' <summary>
        ''' The standalone store's file. Nothing means the default file in the user's application
        ''' data; tests point it elsewhere.
        ''' </summary>
        Public Shared Property StandaloneFileName As String

        ''' <summary>
        ''' The logger is called late bound, so an object without matching WriteDebug or ReportError
        ''' methods fails only when a message is written.
        ''' </summary>
        Private ReadOnly _logger As Object
        ''' <summary>
        ''' The operation names in these settings only label the debug messages written after each
        ''' change.
        ''' </summary>
        Private ReadOnly _ops As UCRepositoryWrapper.DLRepositoryCollectionSettings = UCRepositoryWrapper.DLRepositoryCollectionSettings.Default
        Private _fileName As String
        ''' <summary>
        ''' _ds stays Nothing until InitStandaloneConnection has run.
        ''' </summary>
        Private _ds As DataSet

        Friend Sub New(ByVal logger As Object)
            _logger = logger
        End Sub

        Public Sub InitStandaloneConnection()
            _fileName = StandaloneFileName
            If String.IsNullOrEmpty(_fileName) Then
                ' The default file is ApplicationData\GalteZa\Repository\Repository.xml for the
                ' current user.
                _fileName = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "GalteZa", "Repository", "Repository.xml")
            End If

            ' The schema is built before reading, so ReadXml with IgnoreSchema fills these typed
            ' columns. Elements that match no table or column are dropped.
            _ds = New DataSet("Repository")
            With _ds.Tables.Add("Servers").Columns
                .Add("serverGuid", GetType(Guid))
                .Add("serverAddress", GetType(String))
                .Add("serverType", GetType(Integer))
                .Add("AuthenticationType", GetType(Integer))
                .Add("username", GetType(String))
                .Add("password", GetType(String))
                .Add("Encrypt", GetType(Boolean))
                .Add("ServerPort", GetType(Integer))
                .Add("defaultDatabase", GetType(String))
            End With
            ' The primary keys make Rows.Find work by guid and reject a second row with the same
            ' guid. ServersInGroup has no key; serverGroupAssign prevents duplicate pairs itself.
            _ds.Tables("Servers").PrimaryKey = {_ds.Tables("Servers").Columns("serverGuid")}
            _ds.Tables.Add("Groups").Columns.Add("groupGuid", GetType(Guid))
            _ds.Tables("Groups").Columns.Add("groupName", GetType(String))
            _ds.Tables("Groups").PrimaryKey = {_ds.Tables("Groups").Columns("groupGuid")}
            _ds.Tables.Add("ServersInGroup").Columns.Add("serverGuid", GetType(Guid))
            _ds.Tables("ServersInGroup").Columns.Add("groupGuid", GetType(Guid))

            ' A missing file gives an empty store; Persist creates the file on the first change.
            If File.Exists(_fileName) Then _ds.ReadXml(_fileName, XmlReadMode.IgnoreSchema)
            WriteDebug("Standalone repository: " & _fileName)
        End Sub

        Public Function serverLoadAll() As List(Of IRepositoryServer)
            Dim servers As New List(Of IRepositoryServer)
            ' Each call builds new objects, so editing them changes nothing until they are passed
            ' to serverSave.
            For Each r As DataRow In _ds.Tables("Servers").Rows
                servers.Add(ToServer(r))
            Next
            Return servers
        End Function

        ''' <summary>
        ''' An unknown guid gives a server whose serverAddress is Nothing. connection and
        ''' transaction belong to a shared repository database; the standalone store has none.
        ''' </summary>
        Public Function serverLoad(ByVal serverGuid As Guid, Optional ByVal connection As Object = Nothing, Optional ByVal transaction As Object = Nothing) As IRepositoryServer
            Dim r As DataRow = _ds.Tables("Servers").Rows.Find(serverGuid)
            If r Is Nothing Then
                WriteDebug(_ops.serverLoad & ": no server " & serverGuid.ToString)
                ' This server has Guid.Empty, zero numbers, Encrypt False and Nothing strings.
                Return New RepositoryServer
            End If
            Return ToServer(r)
        End Function

        Public Function serverLoadAllForGroup(ByVal groupGuid As Guid) As List(Of IRepositoryServer)
            Dim servers As New List(Of IRepositoryServer)
            ' The filter compares the Guid column with a quoted string literal. A membership whose
            ' server is gone yields the empty server from serverLoad.
            For Each m As DataRow In _ds.Tables("ServersInGroup").Select("groupGuid = '" & groupGuid.ToString & "'")
                servers.Add(serverLoad(m("serverGuid")))
            Next
            Return servers
        End Function

        ''' <summary>Adds the server (giving it a guid when it has none) or overwrites it.</summary>
        Public Function serverSave(ByVal server As IRepositoryServer) As Guid
            ' The new guid is written back into the caller's object as well as returned.
            If server.serverGuid = Guid.Empty Then server.serverGuid = Guid.NewGuid
            Dim r As DataRow = _ds.Tables("Servers").Rows.Find(server.serverGuid)
            ' Rows.Add fills only the first column, the guid; the lines below fill the rest.
            If r Is Nothing Then r = _ds.Tables("Servers").Rows.Add(server.serverGuid)
            r("serverAddress") = server.serverAddress
            r("serverType") = server.serverType
            r("AuthenticationType") = server.AuthenticationType
            r("username") = server.username
            r("password") = server.password
            r("Encrypt") = server.Encrypt
            r("ServerPort") = server.ServerPort
            r("defaultDatabase") = server.defaultDatabase
            ' Persist rewrites the whole file on every save.
            Persist(_ops.serverSave, server.serverAddress)
            Return server.serverGuid
        End Function

        Public Sub serverDelete(ByVal serverGuid As Guid)
            ' Memberships are removed first so that no membership row is left pointing at the
            ' deleted server. The file is written even when the guid was unknown.
            For Each r As DataRow In _ds.Tables("ServersInGroup").Select("serverGuid = '" & serverGuid.ToString & "'")
                r.Delete()
            Next
            Dim s As DataRow = _ds.Tables("Servers").Rows.Find(serverGuid)
            If s IsNot Nothing Then s.Delete()
            Persist(_ops.serverDelete, serverGuid.ToString)
        End Sub

        Public Function groupsLoadAll() As List(Of IRepositoryGroup)
            Dim groups As New List(Of IRepositoryGroup)
            For Each r As DataRow In _ds.Tables("Groups").Rows
                groups.Add(ToGroup(r))
            Next
            Return groups
        End Function

        ''' <summary>An unknown guid gives Nothing.</summary>
        Public Function groupLoad(ByVal groupGuid As Guid) As IRepositoryGroup
            Dim r As DataRow = _ds.Tables("Groups").Rows.Find(groupGuid)
            ' Unlike serverLoad, this returns Nothing, so callers must test for it.
            If r Is Nothing Then Return Nothing
            Return ToGroup(r)
        End Function

        Public Function groupSave(ByVal group As IRepositoryGroup) As Guid
            If group.groupGuid = Guid.Empty Then group.groupGuid = Guid.NewGuid
            Dim r As DataRow = _ds.Tables("Groups").Rows.Find(group.groupGuid)
            If r Is Nothing Then r = _ds.Tables("Groups").Rows.Add(group.groupGuid)
            r("groupName") = group.groupName
            Persist(_ops.groupSave, group.groupName)
            Return group.groupGuid
        End Function

        Public Sub serverGroupAssign(ByVal serverGuid As Guid, ByVal groupGuid As Guid)
            ' An existing pair writes nothing. Neither guid is checked against Servers or Groups.
            If _ds.Tables("ServersInGroup").Select("serverGuid = '" & serverGuid.ToString & "' AND groupGuid = '" & groupGuid.ToString & "'").Length = 0 Then
                _ds.Tables("ServersInGroup").Rows.Add(serverGuid, groupGuid)
                Persist(_ops.serverGroupAssign, serverGuid.ToString)
            End If
        End Sub

        Public Sub serverGroupUnassign(ByVal serverGuid As Guid, ByVal groupGuid As Guid)
            For Each r As DataRow In _ds.Tables("ServersInGroup").Select("serverGuid = '" & serverGuid.ToString & "' AND groupGuid = '" & groupGuid.ToString & "'")
                r.Delete()
            Next
            ' The file is written even when no pair matched.
            Persist(_ops.serverGroupUnassign, serverGuid.ToString)
        End Sub

        ''' <summary>The groups the server is assigned to.</summary>
        Public Function serverGroups(ByVal serverGuid As Guid) As List(Of IRepositoryGroup)
            Dim groups As New List(Of IRepositoryGroup)
            For Each m As DataRow In _ds.Tables("ServersInGroup").Select("serverGuid = '" & serverGuid.ToString & "'")
                Dim g As IRepositoryGroup = groupLoad(m("groupGuid"))
                ' Memberships that name a group missing from Groups are skipped.
                If g IsNot Nothing Then
                    groups.Add(g)
                End If
            Next
            Return groups
        End Function

        Private Function ToGroup(ByVal r As DataRow) As IRepositoryGroup
            Return New RepositoryGroup With {.groupGuid = r("groupGuid"), .groupName = r("groupName")}
        End Function

        Private Function ToServer(ByVal r As DataRow) As IRepositoryServer
            ' Nz turns DBNull in string columns into Nothing; the typed columns are assigned
            ' directly.
            Return New RepositoryServer With {
                .serverGuid = r("serverGuid"),
                .serverAddress = Nz(r("serverAddress")),
                .serverType = r("serverType"),
                .AuthenticationType = r("AuthenticationType"),
                .username = Nz(r("username")),
                .password = Nz(r("password")),
                .Encrypt = r("Encrypt"),
                .ServerPort = r("ServerPort"),
                .defaultDatabase = Nz(r("defaultDatabase"))}
        End Function

        ''' <summary>
        ''' DBNull becomes Nothing, and any other value is returned converted to String.
        ''' </summary>
        Private Shared Function Nz(ByVal v As Object) As String
            If IsDBNull(v) Then Return Nothing
            Return v
        End Function

        Private Sub Persist(ByVal operation As String, ByVal item As String)
            ' AcceptChanges removes the rows marked by Delete and commits the rest, so later Find
            ' and Select calls no longer see deleted rows.
            _ds.AcceptChanges()
            ' CreateDirectory does nothing when the folder exists, so the first save into a fresh
            ' profile works.
            Directory.CreateDirectory(Path.GetDirectoryName(_fileName))
            ' WriteXml writes data without a schema, which matches the ReadXml with IgnoreSchema
            ' in InitStandaloneConnection.
            _ds.WriteXml(_fileName)
            WriteDebug(operation & ": " & item)
        End Sub

        Friend Sub WriteDebug(ByVal message As String)
            ' Without a logger, messages are dropped; with one, they go to it tagged with the
            ' category "UCRepository".
            If _logger IsNot Nothing Then _logger.WriteDebug(message, "UCRepository")
        End Sub

        Friend Sub ReportError(ByVal ex As Exception, ByVal sName As String)
            ' Exceptions are passed on to the logger late bound, and dropped when there is no
            ' logger.
            If _logger IsNot Nothing Then _logger.ReportError(ex, sName)
        End Sub

    End Class

End Namespace
