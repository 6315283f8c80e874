Imports GalteZa.Interfaces.DLGlobalInterfaces

Namespace Global.UCRepository

    ''' <summary>
    ''' Edits one saved server and the name of its group. The server is changed only on OK.
    ''' </summary>
    Public Class dlgRepositoryServer

        ' Item index + 1 = the value of SQLLibConnectionSettings.Server_Type_Enum (SQL Server = 1,
        ' MySQL = 2, PostgreSQL = 3, Oracle = 4) and of Authentication_Type_Enum (Windows = 1, SQL = 2).
        Private Shared ReadOnly ServerTypeNames As String() = {"SQL Server", "MySQL", "PostgreSQL", "Oracle"}

        ''' <summary>
        ''' The server object passed in by the caller. OK writes the edited fields straight into it,
        ''' so the caller sees the changes through its own reference. Cancel leaves it untouched.
        ''' </summary>
        Private ReadOnly _server As IRepositoryServer

        ''' <summary>
        ''' Set only when OK is accepted, to the trimmed text of the group box, so an empty string
        ''' means no group. It stays Nothing if the dialog is cancelled.
        ''' </summary>
        Public Property GroupName As String

        ''' <summary>
        ''' Maps a 1-based server type to its display name, for example 2 to "MySQL". A value
        ''' outside 1 to 4, such as 0 or 5, gives "?" instead of throwing.
        ''' </summary>
        Public Shared Function ServerTypeName(ByVal serverType As Integer) As String
            If serverType < 1 OrElse serverType > ServerTypeNames.Length Then Return "?"
            Return ServerTypeNames(serverType - 1)
        End Function

        Public Sub New(ByVal server As IRepositoryServer, ByVal groups As List(Of IRepositoryGroup), ByVal currentGroup As IRepositoryGroup)
            InitializeComponent()
            _server = server
            ' A server without an address is treated as a new one, which is how the main window's
            ' Add item gets the "Add server" title.
            If server.serverAddress Is Nothing Then
                Text = "Add server"
            Else
                Text = "Edit server"
            End If

            ' The names are added in enum order, so that OK can turn SelectedIndex + 1 back into
            ' the stored type.
            cboServerType.Items.AddRange(ServerTypeNames)
            For Each g As IRepositoryGroup In groups
                cboGroup.Items.Add(g.groupName)
            Next

            txtAddress.Text = server.serverAddress
            ' Clamps the stored type into the list so the box always has a selection. Type 0 gives
            ' Min(-1, 3) = -1, then Max(0, -1) = 0, which is SQL Server. Type 7 gives Min(6, 3) =
            ' 3, which is Oracle.
            cboServerType.SelectedIndex = Math.Max(0, Math.Min(server.serverType - 1, ServerTypeNames.Length - 1))
            ' Only 1 (Windows) selects the first item. Any other value, including 0 or an unknown
            ' number, shows SQL authentication.
            If server.AuthenticationType = 1 Then
                cboAuthenticationType.SelectedIndex = 0
            Else
                cboAuthenticationType.SelectedIndex = 1
            End If
            txtUsername.Text = server.username
            txtPassword.Text = server.password
            ' NumericUpDown throws ArgumentOutOfRangeException if the stored port lies outside the
            ' control's Minimum to Maximum range.
            numPort.Value = server.ServerPort
            txtDatabase.Text = server.defaultDatabase
            chkEncrypt.Checked = server.Encrypt
            ' Without a current group the group box stays empty, and OK then leaves the server in
            ' no group.
            If currentGroup IsNot Nothing Then
                cboGroup.Text = currentGroup.groupName
            End If
        End Sub

        Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
            ' An address of only spaces is rejected as well. The dialog stays open and no field of
            ' _server has changed yet.
            If txtAddress.Text.Trim = "" Then
                MessageBox.Show(Me, "Please enter the server address.", Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            _server.serverAddress = txtAddress.Text.Trim
            ' Index + 1 turns the selected item back into the enum value, for example index 3 into
            ' Oracle = 4.
            _server.serverType = cboServerType.SelectedIndex + 1
            _server.AuthenticationType = cboAuthenticationType.SelectedIndex + 1
            _server.username = txtUsername.Text
            _server.password = txtPassword.Text
            _server.ServerPort = numPort.Value
            _server.defaultDatabase = txtDatabase.Text.Trim
            ' An empty database is stored as Nothing, and the main window's node text leaves out
            ' the database only when it is Nothing.
            If _server.defaultDatabase = "" Then
                _server.defaultDatabase = Nothing
            End If
            _server.Encrypt = chkEncrypt.Checked
            GroupName = cboGroup.Text.Trim
            ' Setting DialogResult on a modal form closes it and makes ShowDialog return OK.
            DialogResult = DialogResult.OK
        End Sub

    End Class

End Namespace
