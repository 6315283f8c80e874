<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSQLViewer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSQLViewer))
        Me.DlsqlEditor1 = New ClipTable.DLSQLEditor()
        Me.SuspendLayout()
        '
        'DlsqlEditor1
        '
        Me.DlsqlEditor1.AutoScroll = True
        Me.DlsqlEditor1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DlsqlEditor1.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DlsqlEditor1.IsReadOnly = True
        Me.DlsqlEditor1.Location = New System.Drawing.Point(0, 0)
        Me.DlsqlEditor1.Name = "DlsqlEditor1"
        Me.DlsqlEditor1.ShowContexMenu = True
        Me.DlsqlEditor1.Size = New System.Drawing.Size(979, 626)
        Me.DlsqlEditor1.TabIndex = 0
        Me.DlsqlEditor1.ToolbarHighColor = System.Drawing.Color.White
        Me.DlsqlEditor1.ToolbarLowColor = System.Drawing.Color.Silver
        Me.DlsqlEditor1.ToolbarVisible = True
        '
        'frmSQLViewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(979, 626)
        Me.Controls.Add(Me.DlsqlEditor1)
        Me.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmSQLViewer"
        Me.Text = "T-SQL Viewer"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents DlsqlEditor1 As ClipTable.DLSQLEditor
End Class
