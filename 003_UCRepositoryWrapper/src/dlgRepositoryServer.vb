Imports GalteZa.Interfaces.DLGlobalInterfaces

Namespace Global.UCRepository

    ''' <summary>
    ''' Edits one saved server and the name of its group. The server is changed only on OK.
    ''' </summary>
    Public Class dlgRepositoryServer
        Inherits Form

        ' Item index + 1 = the value of SQLLibConnectionSettings.Server_Type_Enum (SQL Server = 1,
        ' MySQL = 2, PostgreSQL = 3, Oracle = 4) and of Authentication_Type_Enum (Windows = 1, SQL = 2).
        Private Shared ReadOnly ServerTypeNames As String() = {"SQL Server", "MySQL", "PostgreSQL", "Oracle"}
        Private Shared ReadOnly AuthenticationTypeNames As String() = {"Windows authentication", "SQL authentication"}

        Private ReadOnly _server As IRepositoryServer
        Private ReadOnly txtAddress As New TextBox
        Private ReadOnly cboServerType As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
        Private ReadOnly cboAuthenticationType As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
        Private ReadOnly txtUsername As New TextBox
        Private ReadOnly txtPassword As New TextBox With {.UseSystemPasswordChar = True}
        Private ReadOnly numPort As New NumericUpDown With {.Maximum = 65535}
        Private ReadOnly txtDatabase As New TextBox
        Private ReadOnly chkEncrypt As New CheckBox With {.Text = "Encrypt connection", .AutoSize = True}
        Private ReadOnly cboGroup As New ComboBox
        Private WithEvents btnOK As New Button With {.Text = "OK"}

        Public Property GroupName As String

        Public Shared Function ServerTypeName(ByVal serverType As Integer) As String
            If serverType < 1 OrElse serverType > ServerTypeNames.Length Then Return "?"
            Return ServerTypeNames(serverType - 1)
        End Function

        Public Sub New(ByVal server As IRepositoryServer, ByVal groupNames As IEnumerable(Of String), ByVal currentGroupName As String)
            _server = server
            Text = If(server.serverAddress Is Nothing, "Add server", "Edit server")
            FormBorderStyle = FormBorderStyle.FixedDialog
            MaximizeBox = False : MinimizeBox = False : ShowInTaskbar = False
            StartPosition = FormStartPosition.CenterParent
            ClientSize = New Size(360, 300)

            cboServerType.Items.AddRange(ServerTypeNames)
            cboAuthenticationType.Items.AddRange(AuthenticationTypeNames)
            cboGroup.Items.AddRange(groupNames.ToArray)

            Dim grid As New TableLayoutPanel With {.Dock = DockStyle.Top, .AutoSize = True, .ColumnCount = 2, .Padding = New Padding(8)}
            grid.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 110))
            grid.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100))
            For Each pair In {Tuple.Create("Server address", CType(txtAddress, Control)), Tuple.Create("Server type", CType(cboServerType, Control)),
                              Tuple.Create("Authentication", CType(cboAuthenticationType, Control)), Tuple.Create("User name", CType(txtUsername, Control)),
                              Tuple.Create("Password", CType(txtPassword, Control)), Tuple.Create("Port (0 = default)", CType(numPort, Control)),
                              Tuple.Create("Database", CType(txtDatabase, Control)), Tuple.Create("", CType(chkEncrypt, Control)),
                              Tuple.Create("Group", CType(cboGroup, Control))}
                grid.Controls.Add(New Label With {.Text = pair.Item1, .AutoSize = True, .Anchor = AnchorStyles.Left})
                pair.Item2.Dock = DockStyle.Fill
                grid.Controls.Add(pair.Item2)
            Next

            Dim btnCancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}
            Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .FlowDirection = FlowDirection.RightToLeft, .Height = 36}
            buttons.Controls.AddRange({btnCancel, btnOK})
            Controls.Add(grid)
            Controls.Add(buttons)
            AcceptButton = btnOK
            CancelButton = btnCancel

            txtAddress.Text = server.serverAddress
            cboServerType.SelectedIndex = Math.Max(0, Math.Min(server.serverType - 1, ServerTypeNames.Length - 1))
            cboAuthenticationType.SelectedIndex = If(server.AuthenticationType = 1, 0, 1)
            txtUsername.Text = server.username
            txtPassword.Text = server.password
            numPort.Value = server.ServerPort
            txtDatabase.Text = server.defaultDatabase
            chkEncrypt.Checked = server.Encrypt
            cboGroup.Text = currentGroupName
        End Sub

        Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
            If txtAddress.Text.Trim = "" Then
                MessageBox.Show(Me, "Please enter the server address.", Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            _server.serverAddress = txtAddress.Text.Trim
            _server.serverType = cboServerType.SelectedIndex + 1
            _server.AuthenticationType = cboAuthenticationType.SelectedIndex + 1
            _server.username = txtUsername.Text
            _server.password = txtPassword.Text
            _server.ServerPort = numPort.Value
            _server.defaultDatabase = If(txtDatabase.Text.Trim = "", Nothing, txtDatabase.Text.Trim)
            _server.Encrypt = chkEncrypt.Checked
            GroupName = cboGroup.Text.Trim
            DialogResult = DialogResult.OK
        End Sub

    End Class

End Namespace
