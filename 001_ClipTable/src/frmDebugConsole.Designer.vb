<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmDebugConsole
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDebugConsole))
        Me.DlDebugConsole1 = New ClipTable.DLDebugConsole()
        Me.SuspendLayout()
        '
        'DlDebugConsole1
        '
        Me.DlDebugConsole1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DlDebugConsole1.BackColor = System.Drawing.Color.Transparent
        Me.DlDebugConsole1.ConsoleBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.DlDebugConsole1.IncludeDate = True
        Me.DlDebugConsole1.Location = New System.Drawing.Point(4, 4)
        Me.DlDebugConsole1.loggerObject = Nothing
        Me.DlDebugConsole1.Name = "DlDebugConsole1"
        Me.DlDebugConsole1.Size = New System.Drawing.Size(683, 363)
        Me.DlDebugConsole1.TabIndex = 0
        '
        'frmDebugConsole
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(694, 373)
        Me.Controls.Add(Me.DlDebugConsole1)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmDebugConsole"
        Me.Text = "Debug Console"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents DlDebugConsole1 As DLDebugConsole
End Class
