Imports GalteZa.Interfaces.DLGlobalInterfaces
Imports UCRepository.GalteZaRepository.Repository.DLRepositoryCollection

Namespace Global.UCRepository

    ''' <summary>
    ''' Lists the saved servers by group. The context menu adds, edits and deletes a server; a
    ''' double-click or the Use button picks the selected server.
    ''' </summary>
    Public Class frmRepositoryMain

        ''' <summary>
        ''' GroupDetails is the group node holding the server. It is Nothing for a server under "(no
        ''' group)", because that node carries no Tag.
        ''' </summary>
        Public Event RepositoryItemSelected(ByVal ItemType As RepositoryType_Enum, ByVal ServerDetails As IRepositoryServer, ByVal GroupDetails As IRepositoryGroup)
        ''' <summary>Raised for every context menu click, before the window acts on it.</summary>
        Public Event RepositoryContextItemClicked(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs)

        ''' <summary>
        ''' The repository access shared by every tree load, save, delete and group change in this
        ''' window.
        ''' </summary>
        Private ReadOnly Items As RepositoryItems

        Public Sub New(ByVal logger As Object)
            InitializeComponent()
            ' Only the RepositoryItems of a new UCRepository are kept. InitStandaloneConnection
            ' has to run before LoadTree reads any groups or servers.
            Items = New UCRepository(logger, Nothing).RepositoryItems
            Items.InitStandaloneConnection()
            LoadTree()
        End Sub

        ''' <summary>Groups with their servers, then the servers in no group.</summary>
        Private Sub LoadTree()
            tvRepository.BeginUpdate()
            tvRepository.Nodes.Clear()
            ' Holds the guids of servers already placed under a group, so the second pass lists
            ' only the rest. A server assigned to two groups appears under both.
            Dim grouped As New HashSet(Of Guid)
            For Each g As IRepositoryGroup In Items.groupsLoadAll
                Dim gNode As TreeNode = tvRepository.Nodes.Add(g.groupName)
                gNode.Tag = g
                For Each s As IRepositoryServer In Items.serverLoadAllForGroup(g.groupGuid)
                    AddServerNode(gNode.Nodes, s)
                    grouped.Add(s.serverGuid)
                Next
            Next
            ' The "(no group)" node is created only when the first ungrouped server is found, so
            ' there is never an empty one. Its Tag stays Nothing, so SelectedGroup returns Nothing
            ' for it.
            Dim uNode As TreeNode = Nothing
            For Each s As IRepositoryServer In Items.serverLoadAll
                If Not grouped.Contains(s.serverGuid) Then
                    If uNode Is Nothing Then
                        uNode = tvRepository.Nodes.Add("(no group)")
                    End If
                    AddServerNode(uNode.Nodes, s)
                End If
            Next
            ' ExpandAll runs before EndUpdate, so the cleared and refilled tree repaints once,
            ' already expanded.
            tvRepository.ExpandAll()
            tvRepository.EndUpdate()
        End Sub

        Private Sub AddServerNode(ByVal nodes As TreeNodeCollection, ByVal s As IRepositoryServer)
            ' Builds text such as "db01  [MySQL, sales]", or "db01  [SQL Server]" when there is no
            ' default database. An unknown type shows as "?".
            Dim nodeText As String = s.serverAddress & "  [" & dlgRepositoryServer.ServerTypeName(s.serverType)
            If s.defaultDatabase IsNot Nothing Then
                nodeText = nodeText & ", " & s.defaultDatabase
            End If
            ' The Tag holds the server so that SelectedServer and the menu can get it back from
            ' the node.
            nodes.Add(nodeText & "]").Tag = s
        End Sub

        Private ReadOnly Property SelectedServer As IRepositoryServer
            Get
                If tvRepository.SelectedNode Is Nothing Then Return Nothing
                ' TryCast gives Nothing for group nodes and for the "(no group)" node.
                Return TryCast(tvRepository.SelectedNode.Tag, IRepositoryServer)
            End Get
        End Property

        ''' <summary>The group of the selected node (the node itself or its parent), or Nothing.</summary>
        Private ReadOnly Property SelectedGroup As IRepositoryGroup
            Get
                Dim n As TreeNode = tvRepository.SelectedNode
                ' Goes up one level only, which suffices for this two-level tree: a server node
                ' leads to its group node, and a top-level node stays itself.
                If n IsNot Nothing AndAlso n.Parent IsNot Nothing Then n = n.Parent
                If n Is Nothing Then Return Nothing
                Return TryCast(n.Tag, IRepositoryGroup)
            End Get
        End Property

        Private Sub PickSelectedServer()
            ' Nothing is raised when a group node is selected or nothing is selected.
            If SelectedServer Is Nothing Then Exit Sub
            RaiseEvent RepositoryItemSelected(RepositoryType_Enum.Server, SelectedServer, SelectedGroup)
        End Sub

        Private Sub btnSelect_Click(sender As Object, e As EventArgs) Handles btnSelect.Click
            PickSelectedServer()
        End Sub

        Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
            Close()
        End Sub

        Private Sub tvRepository_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles tvRepository.NodeMouseDoubleClick
            PickSelectedServer()
        End Sub

        ' The node under a right click is selected first, so that the menu acts on it.
        Private Sub cMenuRepository_Opening(sender As Object, e As ComponentModel.CancelEventArgs) Handles cMenuRepository.Opening
            ' Cursor.Position is in screen coordinates, and PointToClient converts it for
            ' GetNodeAt. A right click on empty space keeps the previous selection.
            Dim n As TreeNode = tvRepository.GetNodeAt(tvRepository.PointToClient(Cursor.Position))
            If n IsNot Nothing Then tvRepository.SelectedNode = n
            ' Edit and Delete need a server. Add stays enabled and uses SelectedGroup as the
            ' preset group.
            mnuEditServer.Enabled = SelectedServer IsNot Nothing
            mnuDeleteServer.Enabled = SelectedServer IsNot Nothing
        End Sub

        Private Sub cMenuRepository_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles cMenuRepository.ItemClicked
            ' Subscribers see the click before any dialog opens. The menu is closed first so it
            ' does not stay open behind a modal window.
            RaiseEvent RepositoryContextItemClicked(sender, e)
            cMenuRepository.Close()
            Try
                If e.ClickedItem Is mnuAddServer Then
                    ' A new server starts with type 1 (SQL Server) and authentication 2 (SQL). Its
                    ' address is Nothing, so the dialog titles itself "Add server".
                    EditServer(New RepositoryServer With {.serverType = 1, .AuthenticationType = 2}, SelectedGroup)
                ElseIf e.ClickedItem Is mnuEditServer Then
                    EditServer(SelectedServer, SelectedGroup)
                ElseIf e.ClickedItem Is mnuDeleteServer Then
                    ' SelectedServer is read again after the question. The modal message box does
                    ' not change the tree selection.
                    If MessageBox.Show(Me, "Delete " & SelectedServer.serverAddress & " from the repository?", Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        Items.serverDelete(SelectedServer.serverGuid)
                        LoadTree()
                    End If
                End If
            Catch ex As Exception
                ' Any exception from the dialog or the repository calls is reported and shown. The
                ' tree is not reloaded in that case.
                Items.ReportError(ex, "RepositoryContextItemClicked")
                MessageBox.Show(Me, ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        ''' <summary>
        ''' Saves the server and moves it into the group named in the dialog; a new name makes a
        ''' new group, an empty one leaves the server in no group.
        ''' </summary>
        Private Sub EditServer(ByVal server As IRepositoryServer, ByVal group As IRepositoryGroup)
            ' The dialog offers every group name and preselects the group of the selected node.
            Using dlg As New dlgRepositoryServer(server, Items.groupsLoadAll, group)
                If dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
                ' On Cancel the sub exits here, so nothing is saved and the tree is not reloaded.
                ' The server is saved before its group links are changed.
                Items.serverSave(server)
                ' Removes every existing membership first, so after OK the server belongs to
                ' exactly one group, or to none.
                For Each g As IRepositoryGroup In Items.serverGroups(server.serverGuid)
                    Items.serverGroupUnassign(server.serverGuid, g.groupGuid)
                Next
                ' An empty name leaves the server in no group.
                If dlg.GroupName <> "" Then
                    ' A group of that name is reused; otherwise groupSave gives the new one its guid.
                    Dim target As IRepositoryGroup = New RepositoryGroup With {.groupName = dlg.GroupName}
                    For Each g As IRepositoryGroup In Items.groupsLoadAll
                        ' The first existing group whose name equals the typed name is used, so no
                        ' duplicate group is made for it.
                        If g.groupName = dlg.GroupName Then
                            target = g
                            Exit For
                        End If
                    Next
                    ' Only the newly built group still has an empty guid. An existing group is
                    ' linked without being saved again.
                    If target.groupGuid = Guid.Empty Then
                        Items.groupSave(target)
                    End If
                    Items.serverGroupAssign(server.serverGuid, target.groupGuid)
                End If
            End Using
            ' Reached only after OK, and it shows the changed address, type, database and group.
            LoadTree()
        End Sub

    End Class

End Namespace
