<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DLDebugConsole
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list and unhook the logger.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                Me.MyLoggerObject = Nothing
            End If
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
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.cMenu1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cMenuCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cMenuClear = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MakeMeInvisibleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox1.ContextMenuStrip = Me.cMenu1
        Me.RichTextBox1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox1.HideSelection = False
        Me.RichTextBox1.Location = New System.Drawing.Point(3, 3)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.Size = New System.Drawing.Size(522, 309)
        Me.RichTextBox1.TabIndex = 0
        Me.RichTextBox1.Text = ""
        '
        'cMenu1
        '
        Me.cMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cMenuCopy, Me.ToolStripMenuItem1, Me.cMenuClear, Me.ToolStripMenuItem2, Me.MakeMeInvisibleToolStripMenuItem})
        Me.cMenu1.Name = "cMenu1"
        Me.cMenu1.Size = New System.Drawing.Size(172, 104)
        '
        'cMenuCopy
        '
        Me.cMenuCopy.Name = "cMenuCopy"
        Me.cMenuCopy.Size = New System.Drawing.Size(171, 22)
        Me.cMenuCopy.Text = "Copy to Clipboard"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(168, 6)
        '
        'cMenuClear
        '
        Me.cMenuClear.Name = "cMenuClear"
        Me.cMenuClear.Size = New System.Drawing.Size(171, 22)
        Me.cMenuClear.Text = "Clear"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(168, 6)
        '
        'MakeMeInvisibleToolStripMenuItem
        '
        Me.MakeMeInvisibleToolStripMenuItem.Name = "MakeMeInvisibleToolStripMenuItem"
        Me.MakeMeInvisibleToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.MakeMeInvisibleToolStripMenuItem.Text = "Make me invisible"
        '
        'DLDebugConsole
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.RichTextBox1)
        Me.Name = "DLDebugConsole"
        Me.Size = New System.Drawing.Size(527, 315)
        Me.cMenu1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents cMenu1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cMenuClear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cMenuCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MakeMeInvisibleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
