Namespace Global.UCRepository

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class frmRepositoryMain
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
            Me.components = New System.ComponentModel.Container()
            Me.tvRepository = New System.Windows.Forms.TreeView()
            Me.cMenuRepository = New System.Windows.Forms.ContextMenuStrip(Me.components)
            Me.mnuAddServer = New System.Windows.Forms.ToolStripMenuItem()
            Me.mnuEditServer = New System.Windows.Forms.ToolStripMenuItem()
            Me.mnuDeleteServer = New System.Windows.Forms.ToolStripMenuItem()
            Me.lblHint = New System.Windows.Forms.Label()
            Me.pnlButtons = New System.Windows.Forms.FlowLayoutPanel()
            Me.btnClose = New System.Windows.Forms.Button()
            Me.btnSelect = New System.Windows.Forms.Button()
            Me.cMenuRepository.SuspendLayout()
            Me.pnlButtons.SuspendLayout()
            Me.SuspendLayout()
            '
            'tvRepository
            '
            Me.tvRepository.ContextMenuStrip = Me.cMenuRepository
            Me.tvRepository.Dock = System.Windows.Forms.DockStyle.Fill
            Me.tvRepository.HideSelection = False
            Me.tvRepository.Name = "tvRepository"
            '
            'cMenuRepository
            '
            Me.cMenuRepository.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAddServer, Me.mnuEditServer, Me.mnuDeleteServer})
            Me.cMenuRepository.Name = "cMenuRepository"
            '
            'mnuAddServer
            '
            Me.mnuAddServer.Name = "mnuAddServer"
            Me.mnuAddServer.Text = "Add server..."
            '
            'mnuEditServer
            '
            Me.mnuEditServer.Name = "mnuEditServer"
            Me.mnuEditServer.Text = "Edit server..."
            '
            'mnuDeleteServer
            '
            Me.mnuDeleteServer.Name = "mnuDeleteServer"
            Me.mnuDeleteServer.Text = "Delete server"
            '
            'lblHint
            '
            Me.lblHint.Dock = System.Windows.Forms.DockStyle.Top
            Me.lblHint.Name = "lblHint"
            Me.lblHint.Size = New System.Drawing.Size(420, 24)
            Me.lblHint.Text = "Double-click a server to use it. Right-click to add, edit or delete."
            Me.lblHint.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            'pnlButtons
            '
            Me.pnlButtons.Controls.Add(Me.btnClose)
            Me.pnlButtons.Controls.Add(Me.btnSelect)
            Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
            Me.pnlButtons.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
            Me.pnlButtons.Name = "pnlButtons"
            Me.pnlButtons.Size = New System.Drawing.Size(420, 36)
            '
            'btnClose
            '
            Me.btnClose.AutoSize = True
            Me.btnClose.Name = "btnClose"
            Me.btnClose.Text = "Close"
            '
            'btnSelect
            '
            Me.btnSelect.AutoSize = True
            Me.btnSelect.Name = "btnSelect"
            Me.btnSelect.Text = "Use server"
            '
            'frmRepositoryMain
            '
            Me.ClientSize = New System.Drawing.Size(420, 460)
            Me.Controls.Add(Me.tvRepository)
            Me.Controls.Add(Me.lblHint)
            Me.Controls.Add(Me.pnlButtons)
            Me.Name = "frmRepositoryMain"
            Me.Text = "Server Repository"
            Me.cMenuRepository.ResumeLayout(False)
            Me.pnlButtons.ResumeLayout(False)
            Me.pnlButtons.PerformLayout()
            Me.ResumeLayout(False)

        End Sub

        Friend WithEvents tvRepository As System.Windows.Forms.TreeView
        Friend WithEvents cMenuRepository As System.Windows.Forms.ContextMenuStrip
        Friend WithEvents mnuAddServer As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents mnuEditServer As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents mnuDeleteServer As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents lblHint As System.Windows.Forms.Label
        Friend WithEvents pnlButtons As System.Windows.Forms.FlowLayoutPanel
        Friend WithEvents btnClose As System.Windows.Forms.Button
        Friend WithEvents btnSelect As System.Windows.Forms.Button
    End Class

End Namespace
