Imports System.IO
Imports GalteZa.Interfaces.DLGlobalInterfaces
Imports UCRepository
Imports UCRepository.GalteZaRepository.Repository.DLRepositoryCollection

' J12: the server repository's standalone store and its window.
Public Class RepositoryTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets its own store file in the temp
    ''' folder and sees no servers saved by another test.
    ''' </summary>
    Private ReadOnly StoreFile As String = Path.Combine(Path.GetTempPath(), "repo-" & Guid.NewGuid.ToString & ".xml")

    Public Sub New()
        ' StandaloneFileName is shared by every RepositoryItems, so it has to point at this test's
        ' file before any OpenStore call. Dispose deletes the file after the test.
        RepositoryItems.StandaloneFileName = StoreFile
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        File.Delete(StoreFile)
    End Sub

    ''' <summary>
    ''' Each call builds a fresh UCRepository with both arguments Nothing and opens its standalone
    ''' store. A second call must therefore read back, from the file, what an earlier object wrote;
    ''' the tests use this to prove that values persist.
    ''' </summary>
    Private Shared Function OpenStore() As RepositoryItems
        Dim rc As New UCRepository.UCRepository(Nothing, Nothing)
        rc.RepositoryItems.InitStandaloneConnection()
        Return rc.RepositoryItems
    End Function

    ''' <summary>
    ''' Saves a server with fixed values, saves a new group with the given name, puts the server in
    ''' that group and returns the server's Guid. The assertions compare against these literals.
    ''' </summary>
    Private Shared Function SaveSample(items As RepositoryItems, groupName As String) As Guid
        Dim id As Guid = items.serverSave(New RepositoryServer With {.serverAddress = "127.0.0.1", .serverType = 3, .AuthenticationType = 2,
            .username = "ct", .password = "pw", .ServerPort = 5432, .defaultDatabase = "cliptable", .Encrypt = True})
        items.serverGroupAssign(id, items.groupSave(New RepositoryGroup With {.groupName = groupName}))
        Return id
    End Function

    <Fact>
    Public Sub SaveLoadDeleteRoundTripThroughFile()
        ' The server is saved through one store and read through another, so every value checked
        ' below must have gone through the file.
        Dim id As Guid = SaveSample(OpenStore(), "Local")

        Dim items As RepositoryItems = OpenStore()
        Dim s As IRepositoryServer = items.serverLoad(id, Nothing, Nothing)
        Assert.Equal({"127.0.0.1", "ct", "pw", "cliptable"}, {s.serverAddress, s.username, s.password, s.defaultDatabase})
        Assert.Equal({3, 2, 5432}, {s.serverType, s.AuthenticationType, s.ServerPort})
        Assert.True(s.Encrypt)
        Assert.Equal("Local", items.serverGroups(id).Single.groupName)

        ' After the delete, a reopened store has no servers. The group still exists (Single must
        ' find exactly one), but it holds no servers.
        items.serverDelete(id)
        items = OpenStore()
        Assert.Empty(items.serverLoadAll)
        Assert.Empty(items.serverLoadAllForGroup(items.groupsLoadAll.Single.groupGuid))
    End Sub

    <Fact>
    Public Sub UnknownGuidLoadsServerWithoutAddress()
        SaveSample(OpenStore(), "Local")
        ' An unknown Guid does not give Nothing: it gives a server object whose serverAddress is
        ' Nothing.
        Assert.Null(OpenStore().serverLoad(Guid.NewGuid).serverAddress)
    End Sub

    ''' <summary>
    ''' Set by Repository_ItemSelected when the form raises RepositoryItemSelected, and read only
    ''' after the form is disposed.
    ''' </summary>
    Private PickedType As RepositoryType_Enum
    Private Picked As IRepositoryServer
    Private PickedGroup As IRepositoryGroup

    Private Sub Repository_ItemSelected(ByVal itemType As RepositoryType_Enum, ByVal server As IRepositoryServer, ByVal group As IRepositoryGroup)
        PickedType = itemType
        Picked = server
        PickedGroup = group
    End Sub

    <Fact>
    Public Sub PickingServerRaisesSelectionWithSavedValues()
        Dim id As Guid = SaveSample(OpenStore(), "Local")
        ' The test expects the tree's first top-level node to be the "Local" group, with the saved
        ' server as its first child. Clicking btnSelect must raise the event before End Using
        ' closes the form.
        Using f As New frmRepositoryMain(Nothing)
            AddHandler f.RepositoryItemSelected, AddressOf Repository_ItemSelected
            f.Show()
            Dim tv As TreeView = f.Controls.Find("tvRepository", True).Single
            tv.SelectedNode = tv.Nodes(0).Nodes(0)
            CType(f.Controls.Find("btnSelect", True).Single, Button).PerformClick()
        End Using
        Assert.Equal(RepositoryType_Enum.Server, PickedType)
        Assert.Equal({id.ToString, "127.0.0.1", "ct", "cliptable"}, {Picked.serverGuid.ToString, Picked.serverAddress, Picked.username, Picked.defaultDatabase})
        Assert.Equal(3, Picked.serverType)
        Assert.Equal("Local", pickedGroup.groupName)
    End Sub

End Class
