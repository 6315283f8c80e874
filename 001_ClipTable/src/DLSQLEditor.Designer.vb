<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DLSQLEditor
    Inherits System.Windows.Forms.UserControl

    'UserControl1 overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DLSQLEditor))
        Me.SQLText = New ICSharpCode.TextEditor.TextEditorControl()
        Me.CutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cSQLMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuCut = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuZoomIn = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuZoomOut = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuZoomOnMouseScroll = New System.Windows.Forms.ToolStripMenuItem()
        Me.gOptionsPanel = New Ascend.Windows.Forms.GradientPanel()
        Me.btnNavNext = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.btnNavPrev = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.cSQLMenu.SuspendLayout()
        Me.gOptionsPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'SQLText
        '
        Me.SQLText.AllowDrop = True
        Me.SQLText.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SQLText.AutoScroll = True
        Me.SQLText.IsReadOnly = False
        Me.SQLText.Location = New System.Drawing.Point(3, 29)
        Me.SQLText.MinimumSize = New System.Drawing.Size(100, 10)
        Me.SQLText.Name = "SQLText"
        Me.SQLText.ShowSpaces = True
        Me.SQLText.ShowTabs = True
        Me.SQLText.Size = New System.Drawing.Size(567, 182)
        Me.SQLText.TabIndex = 1
        Me.SQLText.VRulerRow = 1000
        '
        'CutToolStripMenuItem
        '
        Me.CutToolStripMenuItem.Name = "CutToolStripMenuItem"
        Me.CutToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.CutToolStripMenuItem.Text = "Cu&t"
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.PasteToolStripMenuItem.Text = "Pa&ste"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(149, 6)
        '
        'SelectAllToolStripMenuItem
        '
        Me.SelectAllToolStripMenuItem.Name = "SelectAllToolStripMenuItem"
        Me.SelectAllToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.SelectAllToolStripMenuItem.Text = "Select &All"
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.CopyToolStripMenuItem.Text = "&Copy"
        '
        'cSQLMenu
        '
        Me.cSQLMenu.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cSQLMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCut, Me.mnuCopy, Me.mnuPaste, Me.mnuDelete, Me.ToolStripMenuItem2, Me.mnuSelectAll, Me.ToolStripMenuItem3, Me.mnuZoomIn, Me.mnuZoomOut, Me.mnuZoomOnMouseScroll})
        Me.cSQLMenu.Name = "ContextMenuStrip1"
        Me.cSQLMenu.Size = New System.Drawing.Size(195, 192)
        '
        'mnuCut
        '
        Me.mnuCut.Image = CType(resources.GetObject("mnuCut.Image"), System.Drawing.Image)
        Me.mnuCut.Name = "mnuCut"
        Me.mnuCut.ShortcutKeyDisplayString = "Ctrl-X"
        Me.mnuCut.Size = New System.Drawing.Size(194, 22)
        Me.mnuCut.Text = "Cut"
        '
        'mnuCopy
        '
        Me.mnuCopy.Image = CType(resources.GetObject("mnuCopy.Image"), System.Drawing.Image)
        Me.mnuCopy.Name = "mnuCopy"
        Me.mnuCopy.ShortcutKeyDisplayString = "Ctrl-C"
        Me.mnuCopy.Size = New System.Drawing.Size(194, 22)
        Me.mnuCopy.Text = "Copy"
        '
        'mnuPaste
        '
        Me.mnuPaste.Image = CType(resources.GetObject("mnuPaste.Image"), System.Drawing.Image)
        Me.mnuPaste.Name = "mnuPaste"
        Me.mnuPaste.ShortcutKeyDisplayString = "Ctrl-V"
        Me.mnuPaste.Size = New System.Drawing.Size(194, 22)
        Me.mnuPaste.Text = "Paste"
        '
        'mnuDelete
        '
        Me.mnuDelete.Name = "mnuDelete"
        Me.mnuDelete.ShortcutKeyDisplayString = "Del"
        Me.mnuDelete.Size = New System.Drawing.Size(194, 22)
        Me.mnuDelete.Text = "Delete"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(191, 6)
        '
        'mnuSelectAll
        '
        Me.mnuSelectAll.Name = "mnuSelectAll"
        Me.mnuSelectAll.ShortcutKeyDisplayString = "Ctrl-A"
        Me.mnuSelectAll.Size = New System.Drawing.Size(194, 22)
        Me.mnuSelectAll.Text = "Select All"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(191, 6)
        '
        'mnuZoomIn
        '
        Me.mnuZoomIn.Image = CType(resources.GetObject("mnuZoomIn.Image"), System.Drawing.Image)
        Me.mnuZoomIn.Name = "mnuZoomIn"
        Me.mnuZoomIn.ShortcutKeyDisplayString = ""
        Me.mnuZoomIn.Size = New System.Drawing.Size(194, 22)
        Me.mnuZoomIn.Text = "Zoom in"
        '
        'mnuZoomOut
        '
        Me.mnuZoomOut.Image = CType(resources.GetObject("mnuZoomOut.Image"), System.Drawing.Image)
        Me.mnuZoomOut.Name = "mnuZoomOut"
        Me.mnuZoomOut.ShortcutKeyDisplayString = ""
        Me.mnuZoomOut.Size = New System.Drawing.Size(194, 22)
        Me.mnuZoomOut.Text = "Zoom out"
        '
        'mnuZoomOnMouseScroll
        '
        Me.mnuZoomOnMouseScroll.Name = "mnuZoomOnMouseScroll"
        Me.mnuZoomOnMouseScroll.Size = New System.Drawing.Size(194, 22)
        Me.mnuZoomOnMouseScroll.Text = "Zoom on Mouse Scroll"
        '
        'gOptionsPanel
        '
        Me.gOptionsPanel.AntiAlias = True
        Me.gOptionsPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.gOptionsPanel.Controls.Add(Me.btnNavNext)
        Me.gOptionsPanel.Controls.Add(Me.btnNavPrev)
        Me.gOptionsPanel.Controls.Add(Me.txtSearch)
        Me.gOptionsPanel.CornerRadius = New Ascend.CornerRadius(4)
        Me.gOptionsPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.gOptionsPanel.GradientLowColor = System.Drawing.Color.LightSkyBlue
        Me.gOptionsPanel.Location = New System.Drawing.Point(0, 0)
        Me.gOptionsPanel.Name = "gOptionsPanel"
        Me.gOptionsPanel.Size = New System.Drawing.Size(573, 27)
        Me.gOptionsPanel.TabIndex = 2
        '
        'btnNavNext
        '
        Me.btnNavNext.AllowAnimation = True
        Me.btnNavNext.AntiAlias = True
        Me.btnNavNext.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnNavNext.BorderColor = New Ascend.BorderColor(System.Drawing.Color.LightBlue)
        Me.btnNavNext.CornerRadius = New Ascend.CornerRadius(2)
        Me.btnNavNext.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNavNext.GradientLowColor = System.Drawing.Color.LightSkyBlue
        Me.btnNavNext.HighlightBorder = True
        Me.btnNavNext.HighlightGradientLowColor = System.Drawing.Color.FromArgb(CType(CType(98, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.btnNavNext.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnNavNext.ImageList = Me.ImageList1
        Me.btnNavNext.Location = New System.Drawing.Point(239, 2)
        Me.btnNavNext.Name = "btnNavNext"
        Me.btnNavNext.Size = New System.Drawing.Size(22, 23)
        Me.btnNavNext.StayActiveAfterClick = False
        Me.btnNavNext.TabIndex = 2
        Me.btnNavNext.Text = ">"
        Me.btnNavNext.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Next")
        Me.ImageList1.Images.SetKeyName(1, "Prev")
        '
        'btnNavPrev
        '
        Me.btnNavPrev.AllowAnimation = True
        Me.btnNavPrev.AntiAlias = True
        Me.btnNavPrev.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnNavPrev.BorderColor = New Ascend.BorderColor(System.Drawing.Color.LightBlue)
        Me.btnNavPrev.CornerRadius = New Ascend.CornerRadius(2)
        Me.btnNavPrev.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNavPrev.GradientLowColor = System.Drawing.Color.LightSkyBlue
        Me.btnNavPrev.HighlightBorder = True
        Me.btnNavPrev.HighlightGradientLowColor = System.Drawing.Color.FromArgb(CType(CType(98, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.btnNavPrev.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnNavPrev.Location = New System.Drawing.Point(220, 2)
        Me.btnNavPrev.Name = "btnNavPrev"
        Me.btnNavPrev.Size = New System.Drawing.Size(22, 23)
        Me.btnNavPrev.StayActiveAfterClick = False
        Me.btnNavPrev.TabIndex = 1
        Me.btnNavPrev.Text = "<"
        Me.btnNavPrev.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtSearch
        '
        Me.txtSearch.BackColor = System.Drawing.Color.White
        Me.txtSearch.Location = New System.Drawing.Point(24, 3)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(190, 21)
        Me.txtSearch.TabIndex = 0
        '
        'DLSQLEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.Controls.Add(Me.SQLText)
        Me.Controls.Add(Me.gOptionsPanel)
        Me.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "DLSQLEditor"
        Me.Size = New System.Drawing.Size(573, 214)
        Me.cSQLMenu.ResumeLayout(False)
        Me.gOptionsPanel.ResumeLayout(False)
        Me.gOptionsPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SQLText As ICSharpCode.TextEditor.TextEditorControl
    Friend WithEvents CutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SelectAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cSQLMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuZoomIn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuZoomOut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuZoomOnMouseScroll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Private WithEvents gOptionsPanel As Ascend.Windows.Forms.GradientPanel
    Private WithEvents btnNavPrev As Ascend.Windows.Forms.GradientNavigationButton
    Private WithEvents btnNavNext As Ascend.Windows.Forms.GradientNavigationButton

End Class
