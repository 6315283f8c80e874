Namespace Global.UCRepository

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class dlgRepositoryServer
        Inherits System.Windows.Forms.Form

        'Form overrides dispose to clean up the component list.
        <System.Diagnostics.DebuggerNonUserCode()> _
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            Try
                If disposing AndAlso components IsNot Nothing Then
                    components.Dispose()
                End If
            Finally
                MyBase.Dispose(disposing)
            End Try
        End Sub

        'Required by the Windows Form Designer
        Private components As System.ComponentModel.IContainer

        'NOTE: The following procedure is required by the Windows Form Designer
        'It can be modified using the Windows Form Designer.  
        'Do not modify it using the code editor.
        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Me.tlpFields = New System.Windows.Forms.TableLayoutPanel()
            Me.lblAddress = New System.Windows.Forms.Label()
            Me.txtAddress = New System.Windows.Forms.TextBox()
            Me.lblServerType = New System.Windows.Forms.Label()
            Me.cboServerType = New System.Windows.Forms.ComboBox()
            Me.lblAuthentication = New System.Windows.Forms.Label()
            Me.cboAuthenticationType = New System.Windows.Forms.ComboBox()
            Me.lblUsername = New System.Windows.Forms.Label()
            Me.txtUsername = New System.Windows.Forms.TextBox()
            Me.lblPassword = New System.Windows.Forms.Label()
            Me.txtPassword = New System.Windows.Forms.TextBox()
            Me.lblPort = New System.Windows.Forms.Label()
            Me.numPort = New System.Windows.Forms.NumericUpDown()
            Me.lblDatabase = New System.Windows.Forms.Label()
            Me.txtDatabase = New System.Windows.Forms.TextBox()
            Me.chkEncrypt = New System.Windows.Forms.CheckBox()
            Me.lblGroup = New System.Windows.Forms.Label()
            Me.cboGroup = New System.Windows.Forms.ComboBox()
            Me.pnlButtons = New System.Windows.Forms.FlowLayoutPanel()
            Me.btnCancel = New System.Windows.Forms.Button()
            Me.btnOK = New System.Windows.Forms.Button()
            Me.tlpFields.SuspendLayout()
            CType(Me.numPort, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.pnlButtons.SuspendLayout()
            Me.SuspendLayout()
            '
            'tlpFields
            '
            Me.tlpFields.AutoSize = True
            Me.tlpFields.ColumnCount = 2
            Me.tlpFields.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 110.0!))
            Me.tlpFields.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
            Me.tlpFields.Controls.Add(Me.lblAddress, 0, 0)
            Me.tlpFields.Controls.Add(Me.txtAddress, 1, 0)
            Me.tlpFields.Controls.Add(Me.lblServerType, 0, 1)
            Me.tlpFields.Controls.Add(Me.cboServerType, 1, 1)
            Me.tlpFields.Controls.Add(Me.lblAuthentication, 0, 2)
            Me.tlpFields.Controls.Add(Me.cboAuthenticationType, 1, 2)
            Me.tlpFields.Controls.Add(Me.lblUsername, 0, 3)
            Me.tlpFields.Controls.Add(Me.txtUsername, 1, 3)
            Me.tlpFields.Controls.Add(Me.lblPassword, 0, 4)
            Me.tlpFields.Controls.Add(Me.txtPassword, 1, 4)
            Me.tlpFields.Controls.Add(Me.lblPort, 0, 5)
            Me.tlpFields.Controls.Add(Me.numPort, 1, 5)
            Me.tlpFields.Controls.Add(Me.lblDatabase, 0, 6)
            Me.tlpFields.Controls.Add(Me.txtDatabase, 1, 6)
            Me.tlpFields.Controls.Add(Me.chkEncrypt, 1, 7)
            Me.tlpFields.Controls.Add(Me.lblGroup, 0, 8)
            Me.tlpFields.Controls.Add(Me.cboGroup, 1, 8)
            Me.tlpFields.Dock = System.Windows.Forms.DockStyle.Top
            Me.tlpFields.Name = "tlpFields"
            Me.tlpFields.Padding = New System.Windows.Forms.Padding(8)
            Me.tlpFields.RowCount = 9
            '
            'lblAddress
            '
            Me.lblAddress.Anchor = System.Windows.Forms.AnchorStyles.Left
            Me.lblAddress.AutoSize = True
            Me.lblAddress.Name = "lblAddress"
            Me.lblAddress.Text = "Server address"
            '
            'txtAddress
            '
            Me.txtAddress.Dock = System.Windows.Forms.DockStyle.Fill
            Me.txtAddress.Name = "txtAddress"
            '
            'lblServerType
            '
            Me.lblServerType.Anchor = System.Windows.Forms.AnchorStyles.Left
            Me.lblServerType.AutoSize = True
            Me.lblServerType.Name = "lblServerType"
            Me.lblServerType.Text = "Server type"
            '
            'cboServerType
            '
            Me.cboServerType.Dock = System.Windows.Forms.DockStyle.Fill
            Me.cboServerType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.cboServerType.Name = "cboServerType"
            '
            'lblAuthentication
            '
            Me.lblAuthentication.Anchor = System.Windows.Forms.AnchorStyles.Left
            Me.lblAuthentication.AutoSize = True
            Me.lblAuthentication.Name = "lblAuthentication"
            Me.lblAuthentication.Text = "Authentication"
            '
            'cboAuthenticationType
            '
            Me.cboAuthenticationType.Dock = System.Windows.Forms.DockStyle.Fill
            Me.cboAuthenticationType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.cboAuthenticationType.Items.AddRange(New Object() {"Windows authentication", "SQL authentication"})
            Me.cboAuthenticationType.Name = "cboAuthenticationType"
            '
            'lblUsername
            '
            Me.lblUsername.Anchor = System.Windows.Forms.AnchorStyles.Left
            Me.lblUsername.AutoSize = True
            Me.lblUsername.Name = "lblUsername"
            Me.lblUsername.Text = "User name"
            '
            'txtUsername
            '
            Me.txtUsername.Dock = System.Windows.Forms.DockStyle.Fill
            Me.txtUsername.Name = "txtUsername"
            '
            'lblPassword
            '
            Me.lblPassword.Anchor = System.Windows.Forms.AnchorStyles.Left
            Me.lblPassword.AutoSize = True
            Me.lblPassword.Name = "lblPassword"
            Me.lblPassword.Text = "Password"
            '
            'txtPassword
            '
            Me.txtPassword.Dock = System.Windows.Forms.DockStyle.Fill
            Me.txtPassword.Name = "txtPassword"
            Me.txtPassword.UseSystemPasswordChar = True
            '
            'lblPort
            '
            Me.lblPort.Anchor = System.Windows.Forms.AnchorStyles.Left
            Me.lblPort.AutoSize = True
            Me.lblPort.Name = "lblPort"
            Me.lblPort.Text = "Port (0 = default)"
            '
            'numPort
            '
            Me.numPort.Dock = System.Windows.Forms.DockStyle.Fill
            Me.numPort.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
            Me.numPort.Name = "numPort"
            '
            'lblDatabase
            '
            Me.lblDatabase.Anchor = System.Windows.Forms.AnchorStyles.Left
            Me.lblDatabase.AutoSize = True
            Me.lblDatabase.Name = "lblDatabase"
            Me.lblDatabase.Text = "Database"
            '
            'txtDatabase
            '
            Me.txtDatabase.Dock = System.Windows.Forms.DockStyle.Fill
            Me.txtDatabase.Name = "txtDatabase"
            '
            'chkEncrypt
            '
            Me.chkEncrypt.AutoSize = True
            Me.chkEncrypt.Dock = System.Windows.Forms.DockStyle.Fill
            Me.chkEncrypt.Name = "chkEncrypt"
            Me.chkEncrypt.Text = "Encrypt connection"
            '
            'lblGroup
            '
            Me.lblGroup.Anchor = System.Windows.Forms.AnchorStyles.Left
            Me.lblGroup.AutoSize = True
            Me.lblGroup.Name = "lblGroup"
            Me.lblGroup.Text = "Group"
            '
            'cboGroup
            '
            Me.cboGroup.Dock = System.Windows.Forms.DockStyle.Fill
            Me.cboGroup.Name = "cboGroup"
            '
            'pnlButtons
            '
            Me.pnlButtons.Controls.Add(Me.btnCancel)
            Me.pnlButtons.Controls.Add(Me.btnOK)
            Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
            Me.pnlButtons.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
            Me.pnlButtons.Name = "pnlButtons"
            Me.pnlButtons.Size = New System.Drawing.Size(360, 36)
            '
            'btnCancel
            '
            Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.btnCancel.Name = "btnCancel"
            Me.btnCancel.Text = "Cancel"
            '
            'btnOK
            '
            Me.btnOK.Name = "btnOK"
            Me.btnOK.Text = "OK"
            '
            'dlgRepositoryServer
            '
            Me.AcceptButton = Me.btnOK
            Me.CancelButton = Me.btnCancel
            Me.ClientSize = New System.Drawing.Size(360, 300)
            Me.Controls.Add(Me.tlpFields)
            Me.Controls.Add(Me.pnlButtons)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = "dlgRepositoryServer"
            Me.ShowInTaskbar = False
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            Me.tlpFields.ResumeLayout(False)
            Me.tlpFields.PerformLayout()
            CType(Me.numPort, System.ComponentModel.ISupportInitialize).EndInit()
            Me.pnlButtons.ResumeLayout(False)
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub

        Friend WithEvents tlpFields As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents lblAddress As System.Windows.Forms.Label
        Friend WithEvents txtAddress As System.Windows.Forms.TextBox
        Friend WithEvents lblServerType As System.Windows.Forms.Label
        Friend WithEvents cboServerType As System.Windows.Forms.ComboBox
        Friend WithEvents lblAuthentication As System.Windows.Forms.Label
        Friend WithEvents cboAuthenticationType As System.Windows.Forms.ComboBox
        Friend WithEvents lblUsername As System.Windows.Forms.Label
        Friend WithEvents txtUsername As System.Windows.Forms.TextBox
        Friend WithEvents lblPassword As System.Windows.Forms.Label
        Friend WithEvents txtPassword As System.Windows.Forms.TextBox
        Friend WithEvents lblPort As System.Windows.Forms.Label
        Friend WithEvents numPort As System.Windows.Forms.NumericUpDown
        Friend WithEvents lblDatabase As System.Windows.Forms.Label
        Friend WithEvents txtDatabase As System.Windows.Forms.TextBox
        Friend WithEvents chkEncrypt As System.Windows.Forms.CheckBox
        Friend WithEvents lblGroup As System.Windows.Forms.Label
        Friend WithEvents cboGroup As System.Windows.Forms.ComboBox
        Friend WithEvents pnlButtons As System.Windows.Forms.FlowLayoutPanel
        Friend WithEvents btnCancel As System.Windows.Forms.Button
        Friend WithEvents btnOK As System.Windows.Forms.Button
    End Class

End Namespace
