Imports ClipTable.GalteZa
Imports Ascend

Partial Class __Form3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Required method for Designer support - do not modify
    ''' the contents of this method with the code editor.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ConnectionSettings1 As GalteZa.SQLLibConnectionSettings = New GalteZa.SQLLibConnectionSettings()
        Dim LoggerObject1 As GalteZa.DLLogger = New GalteZa.DLLogger()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(__Form3))
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.chkDropTable = New System.Windows.Forms.RadioButton()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.fpWizardReview = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblSummaryCreate = New System.Windows.Forms.LinkLabel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblSummaryTableName = New System.Windows.Forms.LinkLabel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblSummaryServer = New System.Windows.Forms.LinkLabel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblSummaryDatabase = New System.Windows.Forms.LinkLabel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblSummaryRows = New System.Windows.Forms.LinkLabel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblSummaryDataSize = New System.Windows.Forms.LinkLabel()
        Me.pbCreateTable = New System.Windows.Forms.ProgressBar()
        Me.GoLoadingCircle = New MRG.Controls.UI.LoadingCircle()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chkTruncateTable = New System.Windows.Forms.RadioButton()
        Me.chkAppendTable = New System.Windows.Forms.RadioButton()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.btnGoGoGo_Options = New ClipTable.DLAlphaButton()
        Me.btnGoGoGo = New ClipTable.DLAlphaButton()
        Me.btnCancelCreateTable = New ClipTable.DLAlphaButton()
        Me.btnChangeDestinationTableName = New ClipTable.DLAlphaButton()
        Me.DlsqlEditor1 = New ClipTable.DLSQLEditor()
        Me.cboOutputTable = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DlsqlAuthDialog1 = New ClipTable.DLSQLAuthDialog()
        Me.TimerTipsScroll = New System.Windows.Forms.Timer(Me.components)
        Me.TimerContactUsFadeIn = New System.Windows.Forms.Timer(Me.components)
        Me.TimerFadeInEffect = New System.Windows.Forms.Timer(Me.components)
        Me.AndAnotherSubMenuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TheSubMenuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OneWithSubMenuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ThisIsClipTableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cMenuRepositoryExtender = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OneWithImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cMenuExecuteOptions = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.GenerateINSERTStatementsOnlyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GenerateBULKINSERTStatementToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GenerateBCPINCommandToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cMenuImportOptions = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ImportFromClipboardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportFromFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReAnalyzeCurrentGridDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportOptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.bgBetaChecker = New System.ComponentModel.BackgroundWorker()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkIgnoreSerialDelimiterAppearance = New System.Windows.Forms.CheckBox()
        Me.chkAutomaticallyDetectXMLString = New System.Windows.Forms.CheckBox()
        Me.chkFixedColNumberEnabled = New System.Windows.Forms.CheckBox()
        Me.chkStringIsXML = New System.Windows.Forms.CheckBox()
        Me.chkRemoveSpecialCharsFromFieldName = New System.Windows.Forms.CheckBox()
        Me.chktreatEmptyStringAsNull = New System.Windows.Forms.CheckBox()
        Me.chkManualColumnDelimiter = New System.Windows.Forms.CheckBox()
        Me.chkEliminateCommaSeparatorInNumbers = New System.Windows.Forms.CheckBox()
        Me.chkTreatNullAsDbNull = New System.Windows.Forms.CheckBox()
        Me.chkEliminateQuotedIdentifiers = New System.Windows.Forms.CheckBox()
        Me.chkLimitInputSize = New System.Windows.Forms.CheckBox()
        Me.chkTextQualifier = New System.Windows.Forms.CheckBox()
        Me.chkHeaders = New System.Windows.Forms.CheckBox()
        Me.ContactLinks1 = New ClipTable.QuadeLio()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.btnImport = New ClipTable.DLAlphaButton()
        Me.btnShowImportLog = New ClipTable.DLAlphaButton()
        Me.btnImportContextMenu = New ClipTable.DLAlphaButton()
        Me.DlAlphaButton1 = New ClipTable.DLAlphaButton()
        Me.chkCreateIdentity = New System.Windows.Forms.CheckBox()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.txtStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.imgListTB = New System.Windows.Forms.ImageList(Me.components)
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtFixedColNumberValue = New System.Windows.Forms.TextBox()
        Me.chkFixedColNumberAutoCalculateFalse = New System.Windows.Forms.RadioButton()
        Me.chkFixedColNumberAutoCalculate = New System.Windows.Forms.RadioButton()
        Me.LoadingCircle1 = New MRG.Controls.UI.LoadingCircle()
        Me.btnCancelClipboardImport = New ClipTable.DLAlphaButton()
        Me.panelImportOptions = New System.Windows.Forms.Panel()
        Me.PanelFixedColNumber = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtManualColumnDelimiterHex = New System.Windows.Forms.TextBox()
        Me.lblPleaseReimport = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtManualColumnDelimiter = New System.Windows.Forms.TextBox()
        Me.btnImportOptionsApply = New ClipTable.DLAlphaButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtLimitInputSize = New System.Windows.Forms.TextBox()
        Me.txtTextQualifier = New System.Windows.Forms.TextBox()
        Me.DLProcessLogConsole = New ClipTable.DLDebugConsole()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.txtBetaExpiredMainWindow = New ClipTable.DLAlphaButton()
        Me.btnDebug = New System.Windows.Forms.Button()
        Me.lblBetaExpiredMessage = New System.Windows.Forms.Label()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.PanelProcessLog = New System.Windows.Forms.Panel()
        Me.lblImportTips = New System.Windows.Forms.Label()
        Me.DataGridView1 = New GalteZaUC.UserControls.DLDataGridViewExtender()
        Me.cmDataGrid = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SortAscendingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SortDescendingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RenameColumnToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveSelectedRowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConvertSelectedColumnToStringToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ReAnalyzeCurrentGridDataToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnImportOptions = New ClipTable.DLAlphaButton()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.lblLastConnectionStatus = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.gbTableOptions = New System.Windows.Forms.GroupBox()
        Me.btnRepositoryHelp = New ClipTable.DLAlphaButton()
        Me.btnNext = New ClipTable.DLAlphaButton()
        Me.btnPrev = New ClipTable.DLAlphaButton()
        Me.btnAbout = New ClipTable.DLAlphaButton()
        Me.fpWizardReview.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.cMenuRepositoryExtender.SuspendLayout()
        Me.cMenuExecuteOptions.SuspendLayout()
        Me.cMenuImportOptions.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.panelImportOptions.SuspendLayout()
        Me.PanelFixedColNumber.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.PanelProcessLog.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmDataGrid.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.gbTableOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkDropTable
        '
        Me.chkDropTable.AutoSize = True
        Me.chkDropTable.Checked = True
        Me.chkDropTable.ForeColor = System.Drawing.Color.Black
        Me.chkDropTable.Location = New System.Drawing.Point(3, 3)
        Me.chkDropTable.Name = "chkDropTable"
        Me.chkDropTable.Size = New System.Drawing.Size(180, 19)
        Me.chkDropTable.TabIndex = 0
        Me.chkDropTable.TabStop = True
        Me.chkDropTable.Text = "CREATE TABLE (Drop if exists)"
        Me.ToolTip1.SetToolTip(Me.chkDropTable, "Create a new table. "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"(If table already exists, you will get an overwrite warning)"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10))
        Me.chkDropTable.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(-2331, 33)
        Me.FlowLayoutPanel2.Margin = New System.Windows.Forms.Padding(2)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(72, 66)
        Me.FlowLayoutPanel2.TabIndex = 25
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(12, 13)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(383, 15)
        Me.Label12.TabIndex = 11
        Me.Label12.Text = "Review your Execution Details: (click on links to change configuration)"
        '
        'fpWizardReview
        '
        Me.fpWizardReview.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fpWizardReview.Controls.Add(Me.Label8)
        Me.fpWizardReview.Controls.Add(Me.lblSummaryCreate)
        Me.fpWizardReview.Controls.Add(Me.Label9)
        Me.fpWizardReview.Controls.Add(Me.lblSummaryTableName)
        Me.fpWizardReview.Controls.Add(Me.Label10)
        Me.fpWizardReview.Controls.Add(Me.lblSummaryServer)
        Me.fpWizardReview.Controls.Add(Me.Label13)
        Me.fpWizardReview.Controls.Add(Me.lblSummaryDatabase)
        Me.fpWizardReview.Controls.Add(Me.Label11)
        Me.fpWizardReview.Controls.Add(Me.lblSummaryRows)
        Me.fpWizardReview.Controls.Add(Me.Label14)
        Me.fpWizardReview.Controls.Add(Me.lblSummaryDataSize)
        Me.fpWizardReview.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpWizardReview.Location = New System.Drawing.Point(15, 31)
        Me.fpWizardReview.MinimumSize = New System.Drawing.Size(50, 49)
        Me.fpWizardReview.Name = "fpWizardReview"
        Me.fpWizardReview.Size = New System.Drawing.Size(906, 72)
        Me.fpWizardReview.TabIndex = 10
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(3, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(96, 15)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "You are about to"
        '
        'lblSummaryCreate
        '
        Me.lblSummaryCreate.AutoSize = True
        Me.lblSummaryCreate.Location = New System.Drawing.Point(102, 0)
        Me.lblSummaryCreate.Margin = New System.Windows.Forms.Padding(0)
        Me.lblSummaryCreate.Name = "lblSummaryCreate"
        Me.lblSummaryCreate.Size = New System.Drawing.Size(77, 15)
        Me.lblSummaryCreate.TabIndex = 1
        Me.lblSummaryCreate.TabStop = True
        Me.lblSummaryCreate.Text = "Create a new"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(179, 0)
        Me.Label9.Margin = New System.Windows.Forms.Padding(0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(78, 15)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "table named "
        '
        'lblSummaryTableName
        '
        Me.lblSummaryTableName.AutoSize = True
        Me.lblSummaryTableName.Location = New System.Drawing.Point(257, 0)
        Me.lblSummaryTableName.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lblSummaryTableName.Name = "lblSummaryTableName"
        Me.lblSummaryTableName.Size = New System.Drawing.Size(73, 15)
        Me.lblSummaryTableName.TabIndex = 3
        Me.lblSummaryTableName.TabStop = True
        Me.lblSummaryTableName.Text = "Output0001"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(336, 0)
        Me.Label10.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(70, 15)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = ", on Server: "
        '
        'lblSummaryServer
        '
        Me.lblSummaryServer.AutoSize = True
        Me.fpWizardReview.SetFlowBreak(Me.lblSummaryServer, True)
        Me.lblSummaryServer.Location = New System.Drawing.Point(409, 0)
        Me.lblSummaryServer.Name = "lblSummaryServer"
        Me.lblSummaryServer.Size = New System.Drawing.Size(27, 15)
        Me.lblSummaryServer.TabIndex = 5
        Me.lblSummaryServer.TabStop = True
        Me.lblSummaryServer.Text = "N/A"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(3, 15)
        Me.Label13.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(68, 15)
        Me.Label13.TabIndex = 8
        Me.Label13.Text = ", Database:"
        '
        'lblSummaryDatabase
        '
        Me.lblSummaryDatabase.AutoSize = True
        Me.fpWizardReview.SetFlowBreak(Me.lblSummaryDatabase, True)
        Me.lblSummaryDatabase.Location = New System.Drawing.Point(71, 15)
        Me.lblSummaryDatabase.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lblSummaryDatabase.Name = "lblSummaryDatabase"
        Me.lblSummaryDatabase.Size = New System.Drawing.Size(27, 15)
        Me.lblSummaryDatabase.TabIndex = 9
        Me.lblSummaryDatabase.TabStop = True
        Me.lblSummaryDatabase.Text = "N/A"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(3, 30)
        Me.Label11.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(224, 15)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "The estimated number of rows added is:"
        '
        'lblSummaryRows
        '
        Me.lblSummaryRows.AutoSize = True
        Me.lblSummaryRows.Location = New System.Drawing.Point(227, 30)
        Me.lblSummaryRows.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lblSummaryRows.Name = "lblSummaryRows"
        Me.lblSummaryRows.Size = New System.Drawing.Size(14, 15)
        Me.lblSummaryRows.TabIndex = 7
        Me.lblSummaryRows.TabStop = True
        Me.lblSummaryRows.Text = "0"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(247, 30)
        Me.Label14.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(87, 15)
        Me.Label14.TabIndex = 10
        Me.Label14.Text = "Estimated Size:"
        '
        'lblSummaryDataSize
        '
        Me.lblSummaryDataSize.AutoSize = True
        Me.lblSummaryDataSize.Location = New System.Drawing.Point(334, 30)
        Me.lblSummaryDataSize.Margin = New System.Windows.Forms.Padding(0)
        Me.lblSummaryDataSize.Name = "lblSummaryDataSize"
        Me.lblSummaryDataSize.Size = New System.Drawing.Size(14, 15)
        Me.lblSummaryDataSize.TabIndex = 11
        Me.lblSummaryDataSize.TabStop = True
        Me.lblSummaryDataSize.Text = "0"
        Me.ToolTip1.SetToolTip(Me.lblSummaryDataSize, "Estimation is based on: "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"(("&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"(rowSize)"&
                ("*(SampleLines)"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&")/SampleLines)"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"/(# Rows)"))
        '
        'pbCreateTable
        '
        Me.pbCreateTable.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbCreateTable.Location = New System.Drawing.Point(3, -1511)
        Me.pbCreateTable.Name = "pbCreateTable"
        Me.pbCreateTable.Size = New System.Drawing.Size(110, 29)
        Me.pbCreateTable.Step = 5
        Me.pbCreateTable.TabIndex = 8
        Me.pbCreateTable.Visible = False
        '
        'GoLoadingCircle
        '
        Me.GoLoadingCircle.Active = False
        Me.GoLoadingCircle.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GoLoadingCircle.BackColor = System.Drawing.Color.Transparent
        Me.GoLoadingCircle.Color = System.Drawing.Color.LawnGreen
        Me.GoLoadingCircle.InnerCircleRadius = 8
        Me.GoLoadingCircle.Location = New System.Drawing.Point(-3103, 36)
        Me.GoLoadingCircle.MinimumSize = New System.Drawing.Size(40, 40)
        Me.GoLoadingCircle.Name = "GoLoadingCircle"
        Me.GoLoadingCircle.NumberSpoke = 24
        Me.GoLoadingCircle.OuterCircleRadius = 9
        Me.GoLoadingCircle.RotationSpeed = 10
        Me.GoLoadingCircle.Size = New System.Drawing.Size(68, 59)
        Me.GoLoadingCircle.SpokeThickness = 4
        Me.GoLoadingCircle.StylePreset = MRG.Controls.UI.LoadingCircle.StylePresets.IE7
        Me.GoLoadingCircle.TabIndex = 7
        Me.GoLoadingCircle.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(12, 120)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(349, 15)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Table CREATE script, depending on settings (Preview, read-only)"
        '
        'chkTruncateTable
        '
        Me.chkTruncateTable.AutoSize = True
        Me.chkTruncateTable.ForeColor = System.Drawing.Color.Black
        Me.chkTruncateTable.Location = New System.Drawing.Point(3, 28)
        Me.chkTruncateTable.Name = "chkTruncateTable"
        Me.chkTruncateTable.Size = New System.Drawing.Size(148, 19)
        Me.chkTruncateTable.TabIndex = 1
        Me.chkTruncateTable.Text = "Truncate existing table"
        Me.ToolTip1.SetToolTip(Me.chkTruncateTable, "Use an existing table, truncate before adding the new data.")
        Me.chkTruncateTable.UseVisualStyleBackColor = True
        '
        'chkAppendTable
        '
        Me.chkAppendTable.AutoSize = True
        Me.chkAppendTable.ForeColor = System.Drawing.Color.Black
        Me.chkAppendTable.Location = New System.Drawing.Point(3, 53)
        Me.chkAppendTable.Name = "chkAppendTable"
        Me.chkAppendTable.Size = New System.Drawing.Size(156, 19)
        Me.chkAppendTable.TabIndex = 2
        Me.chkAppendTable.Text = "Append to existing table"
        Me.ToolTip1.SetToolTip(Me.chkAppendTable, "Use an existing table, add the new data."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"Note that table has to have the same fields as the new"&
                " data, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"otherwise you will get an error message."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10))
        Me.chkAppendTable.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage4.Controls.Add(Me.btnGoGoGo_Options)
        Me.TabPage4.Controls.Add(Me.btnGoGoGo)
        Me.TabPage4.Controls.Add(Me.FlowLayoutPanel2)
        Me.TabPage4.Controls.Add(Me.Label12)
        Me.TabPage4.Controls.Add(Me.fpWizardReview)
        Me.TabPage4.Controls.Add(Me.pbCreateTable)
        Me.TabPage4.Controls.Add(Me.GoLoadingCircle)
        Me.TabPage4.Controls.Add(Me.Label5)
        Me.TabPage4.Controls.Add(Me.btnCancelCreateTable)
        Me.TabPage4.Controls.Add(Me.btnChangeDestinationTableName)
        Me.TabPage4.Controls.Add(Me.DlsqlEditor1)
        Me.TabPage4.ImageIndex = 8
        Me.TabPage4.Location = New System.Drawing.Point(4, 39)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(1086, 697)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Setup & Go   "
        '
        'btnGoGoGo_Options
        '
        Me.btnGoGoGo_Options.ActiveGradientHighColor = System.Drawing.Color.White
        Me.btnGoGoGo_Options.ActiveGradientLowColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnGoGoGo_Options.ActiveOnClick = False
        Me.btnGoGoGo_Options.AlphaMax = CType(255, Byte)
        Me.btnGoGoGo_Options.AlphaMin = CType(180, Byte)
        Me.btnGoGoGo_Options.AlphaToolTip = "Additional execution options"
        Me.btnGoGoGo_Options.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGoGoGo_Options.BackColor = System.Drawing.Color.Transparent
        Me.btnGoGoGo_Options.BorderColor = New Ascend.BorderColor(System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer)), System.Drawing.Color.DarkGray, System.Drawing.Color.Gray)
        Me.btnGoGoGo_Options.ButtonBorder = New Ascend.Border(1)
        Me.btnGoGoGo_Options.ButtonFont = New System.Drawing.Font("Calibri", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGoGoGo_Options.ButtonForeColor = System.Drawing.Color.Black
        Me.btnGoGoGo_Options.ButtonForeColorHigh = System.Drawing.Color.Black
        Me.btnGoGoGo_Options.Caption = ""
        Me.btnGoGoGo_Options.CornerRadius = New Ascend.CornerRadius(0, 22, 0, 22)
        Me.btnGoGoGo_Options.debugReset = True
        Me.btnGoGoGo_Options.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnGoGoGo_Options.dynamicFontSize = False
        Me.btnGoGoGo_Options.EnterActsLikeLeftClick = True
        Me.btnGoGoGo_Options.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGoGoGo_Options.GradientHighColor = System.Drawing.Color.Green
        Me.btnGoGoGo_Options.GradientLowColor = System.Drawing.Color.DarkSeaGreen
        Me.btnGoGoGo_Options.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnGoGoGo_Options.HighColorLumiance = 1.4!
        Me.btnGoGoGo_Options.HighlightBorder = False
        Me.btnGoGoGo_Options.HighlightGradientHighColor = System.Drawing.Color.White
        Me.btnGoGoGo_Options.HighlightGradientLowColor = System.Drawing.Color.Lime
        Me.btnGoGoGo_Options.Image = My.Resources.Resources._1336976765_down
        Me.btnGoGoGo_Options.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnGoGoGo_Options.ImageHighlight = Nothing
        Me.btnGoGoGo_Options.ImageMakeHighlightBlue = False
        Me.btnGoGoGo_Options.ImageMakeHighlightBright = False
        Me.btnGoGoGo_Options.ImageMakeHighlightGreen = False
        Me.btnGoGoGo_Options.ImageMakeHighlightRed = False
        Me.btnGoGoGo_Options.ImageMakeHighlightYellow = False
        Me.btnGoGoGo_Options.IsDynamicAnimationStep = True
        Me.btnGoGoGo_Options.Location = New System.Drawing.Point(-2091, 42)
        Me.btnGoGoGo_Options.LowColorLuminance = 1.3!
        Me.btnGoGoGo_Options.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.btnGoGoGo_Options.Name = "btnGoGoGo_Options"
        Me.btnGoGoGo_Options.RenderMode = Ascend.Windows.Forms.RenderMode.SolidGradient
        Me.btnGoGoGo_Options.ShowBorderOnHighlight = False
        Me.btnGoGoGo_Options.Size = New System.Drawing.Size(34, 57)
        Me.btnGoGoGo_Options.TabIndex = 24
        Me.btnGoGoGo_Options.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.btnGoGoGo_Options, "Additional execution options")
        '
        'btnGoGoGo
        '
        Me.btnGoGoGo.ActiveGradientHighColor = System.Drawing.Color.White
        Me.btnGoGoGo.ActiveGradientLowColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnGoGoGo.ActiveOnClick = False
        Me.btnGoGoGo.AlphaMax = CType(255, Byte)
        Me.btnGoGoGo.AlphaMin = CType(180, Byte)
        Me.btnGoGoGo.AlphaToolTip = "Execute - Create/Update table based on all previous settings"
        Me.btnGoGoGo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGoGoGo.AutoSize = True
        Me.btnGoGoGo.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnGoGoGo.BackColor = System.Drawing.Color.Transparent
        Me.btnGoGoGo.BorderColor = New Ascend.BorderColor(System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer)), System.Drawing.Color.DarkGray, System.Drawing.Color.Gray)
        Me.btnGoGoGo.ButtonBorder = New Ascend.Border(1)
        Me.btnGoGoGo.ButtonFont = New System.Drawing.Font("Calibri", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGoGoGo.ButtonForeColor = System.Drawing.Color.Black
        Me.btnGoGoGo.ButtonForeColorHigh = System.Drawing.Color.Black
        Me.btnGoGoGo.Caption = "EXECUTE"
        Me.btnGoGoGo.CornerRadius = New Ascend.CornerRadius(22, 0, 22, 0)
        Me.btnGoGoGo.debugReset = True
        Me.btnGoGoGo.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnGoGoGo.dynamicFontSize = False
        Me.btnGoGoGo.EnterActsLikeLeftClick = True
        Me.btnGoGoGo.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGoGoGo.GradientHighColor = System.Drawing.Color.Green
        Me.btnGoGoGo.GradientLowColor = System.Drawing.Color.DarkSeaGreen
        Me.btnGoGoGo.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnGoGoGo.HighColorLumiance = 1.4!
        Me.btnGoGoGo.HighlightBorder = False
        Me.btnGoGoGo.HighlightGradientHighColor = System.Drawing.Color.White
        Me.btnGoGoGo.HighlightGradientLowColor = System.Drawing.Color.Lime
        Me.btnGoGoGo.Image = My.Resources.Resources._1330964798_database_go
        Me.btnGoGoGo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGoGoGo.ImageHighlight = Nothing
        Me.btnGoGoGo.ImageMakeHighlightBlue = False
        Me.btnGoGoGo.ImageMakeHighlightBright = False
        Me.btnGoGoGo.ImageMakeHighlightGreen = False
        Me.btnGoGoGo.ImageMakeHighlightRed = False
        Me.btnGoGoGo.ImageMakeHighlightYellow = False
        Me.btnGoGoGo.IsDynamicAnimationStep = True
        Me.btnGoGoGo.Location = New System.Drawing.Point(-2254, 42)
        Me.btnGoGoGo.LowColorLuminance = 1.3!
        Me.btnGoGoGo.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.btnGoGoGo.Name = "btnGoGoGo"
        Me.btnGoGoGo.RenderMode = Ascend.Windows.Forms.RenderMode.SolidGradient
        Me.btnGoGoGo.ShowBorderOnHighlight = False
        Me.btnGoGoGo.Size = New System.Drawing.Size(163, 57)
        Me.btnGoGoGo.TabIndex = 5
        Me.btnGoGoGo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.btnGoGoGo, "Create the table according to all prior settings")
        '
        'btnCancelCreateTable
        '
        Me.btnCancelCreateTable.ActiveGradientHighColor = System.Drawing.Color.White
        Me.btnCancelCreateTable.ActiveGradientLowColor = System.Drawing.Color.Silver
        Me.btnCancelCreateTable.ActiveOnClick = False
        Me.btnCancelCreateTable.AlphaMax = CType(255, Byte)
        Me.btnCancelCreateTable.AlphaMin = CType(100, Byte)
        Me.btnCancelCreateTable.AlphaToolTip = "Cancel Operation"
        Me.btnCancelCreateTable.BackColor = System.Drawing.Color.Transparent
        Me.btnCancelCreateTable.BorderColor = New Ascend.BorderColor(System.Drawing.SystemColors.ActiveCaption)
        Me.btnCancelCreateTable.ButtonBorder = New Ascend.Border(2)
        Me.btnCancelCreateTable.ButtonFont = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelCreateTable.ButtonForeColor = System.Drawing.Color.Black
        Me.btnCancelCreateTable.ButtonForeColorHigh = System.Drawing.Color.Black
        Me.btnCancelCreateTable.Caption = "Cancel"
        Me.btnCancelCreateTable.CornerRadius = New Ascend.CornerRadius(8)
        Me.btnCancelCreateTable.debugReset = True
        Me.btnCancelCreateTable.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnCancelCreateTable.dynamicFontSize = False
        Me.btnCancelCreateTable.EnterActsLikeLeftClick = True
        Me.btnCancelCreateTable.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelCreateTable.GradientHighColor = System.Drawing.Color.White
        Me.btnCancelCreateTable.GradientLowColor = System.Drawing.Color.Gray
        Me.btnCancelCreateTable.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnCancelCreateTable.HighColorLumiance = 1.4!
        Me.btnCancelCreateTable.HighlightBorder = False
        Me.btnCancelCreateTable.HighlightGradientHighColor = System.Drawing.Color.White
        Me.btnCancelCreateTable.HighlightGradientLowColor = System.Drawing.Color.DodgerBlue
        Me.btnCancelCreateTable.Image = Nothing
        Me.btnCancelCreateTable.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelCreateTable.ImageHighlight = Nothing
        Me.btnCancelCreateTable.ImageMakeHighlightBlue = False
        Me.btnCancelCreateTable.ImageMakeHighlightBright = False
        Me.btnCancelCreateTable.ImageMakeHighlightGreen = False
        Me.btnCancelCreateTable.ImageMakeHighlightRed = False
        Me.btnCancelCreateTable.ImageMakeHighlightYellow = False
        Me.btnCancelCreateTable.IsDynamicAnimationStep = True
        Me.btnCancelCreateTable.Location = New System.Drawing.Point(880, 114)
        Me.btnCancelCreateTable.LowColorLuminance = 1.3!
        Me.btnCancelCreateTable.Margin = New System.Windows.Forms.Padding(0)
        Me.btnCancelCreateTable.Name = "btnCancelCreateTable"
        Me.btnCancelCreateTable.RenderMode = Ascend.Windows.Forms.RenderMode.Solid
        Me.btnCancelCreateTable.ShowBorderOnHighlight = False
        Me.btnCancelCreateTable.Size = New System.Drawing.Size(74, 21)
        Me.btnCancelCreateTable.TabIndex = 23
        Me.btnCancelCreateTable.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnCancelCreateTable.Visible = False
        '
        'btnChangeDestinationTableName
        '
        Me.btnChangeDestinationTableName.ActiveGradientHighColor = System.Drawing.Color.White
        Me.btnChangeDestinationTableName.ActiveGradientLowColor = System.Drawing.Color.Silver
        Me.btnChangeDestinationTableName.ActiveOnClick = False
        Me.btnChangeDestinationTableName.AlphaMax = CType(255, Byte)
        Me.btnChangeDestinationTableName.AlphaMin = CType(180, Byte)
        Me.btnChangeDestinationTableName.AlphaToolTip = "Go back to table setup and modify the table's name"
        Me.btnChangeDestinationTableName.BackColor = System.Drawing.Color.Transparent
        Me.btnChangeDestinationTableName.BorderColor = New Ascend.BorderColor(System.Drawing.SystemColors.ActiveCaption)
        Me.btnChangeDestinationTableName.ButtonBorder = New Ascend.Border(1)
        Me.btnChangeDestinationTableName.ButtonFont = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnChangeDestinationTableName.ButtonForeColor = System.Drawing.Color.Black
        Me.btnChangeDestinationTableName.ButtonForeColorHigh = System.Drawing.Color.Black
        Me.btnChangeDestinationTableName.Caption = "Change table name"
        Me.btnChangeDestinationTableName.CornerRadius = New Ascend.CornerRadius(8)
        Me.btnChangeDestinationTableName.debugReset = True
        Me.btnChangeDestinationTableName.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnChangeDestinationTableName.dynamicFontSize = False
        Me.btnChangeDestinationTableName.EnterActsLikeLeftClick = True
        Me.btnChangeDestinationTableName.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnChangeDestinationTableName.GradientHighColor = System.Drawing.Color.White
        Me.btnChangeDestinationTableName.GradientLowColor = System.Drawing.Color.Silver
        Me.btnChangeDestinationTableName.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnChangeDestinationTableName.HighColorLumiance = 1.4!
        Me.btnChangeDestinationTableName.HighlightBorder = False
        Me.btnChangeDestinationTableName.HighlightGradientHighColor = System.Drawing.Color.White
        Me.btnChangeDestinationTableName.HighlightGradientLowColor = System.Drawing.Color.DodgerBlue
        Me.btnChangeDestinationTableName.Image = Nothing
        Me.btnChangeDestinationTableName.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnChangeDestinationTableName.ImageHighlight = Nothing
        Me.btnChangeDestinationTableName.ImageMakeHighlightBlue = False
        Me.btnChangeDestinationTableName.ImageMakeHighlightBright = False
        Me.btnChangeDestinationTableName.ImageMakeHighlightGreen = False
        Me.btnChangeDestinationTableName.ImageMakeHighlightRed = False
        Me.btnChangeDestinationTableName.ImageMakeHighlightYellow = False
        Me.btnChangeDestinationTableName.IsDynamicAnimationStep = True
        Me.btnChangeDestinationTableName.Location = New System.Drawing.Point(367, 114)
        Me.btnChangeDestinationTableName.LowColorLuminance = 1.3!
        Me.btnChangeDestinationTableName.Margin = New System.Windows.Forms.Padding(0)
        Me.btnChangeDestinationTableName.Name = "btnChangeDestinationTableName"
        Me.btnChangeDestinationTableName.RenderMode = Ascend.Windows.Forms.RenderMode.Solid
        Me.btnChangeDestinationTableName.ShowBorderOnHighlight = False
        Me.btnChangeDestinationTableName.Size = New System.Drawing.Size(144, 20)
        Me.btnChangeDestinationTableName.TabIndex = 9
        Me.btnChangeDestinationTableName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DlsqlEditor1
        '
        Me.DlsqlEditor1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DlsqlEditor1.AutoScroll = True
        Me.DlsqlEditor1.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DlsqlEditor1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DlsqlEditor1.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DlsqlEditor1.HighlightButtonVisible = False
        Me.DlsqlEditor1.IsReadOnly = True
        Me.DlsqlEditor1.Location = New System.Drawing.Point(15, 142)
        Me.DlsqlEditor1.Margin = New System.Windows.Forms.Padding(0)
        Me.DlsqlEditor1.Name = "DlsqlEditor1"
        Me.DlsqlEditor1.ShowContexMenu = True
        Me.DlsqlEditor1.Size = New System.Drawing.Size(1057, 489)
        Me.DlsqlEditor1.TabIndex = 3
        Me.DlsqlEditor1.ToolbarHighColor = System.Drawing.Color.White
        Me.DlsqlEditor1.ToolbarLowColor = System.Drawing.Color.LightSkyBlue
        Me.DlsqlEditor1.ToolbarVisible = False
        '
        'cboOutputTable
        '
        Me.cboOutputTable.FormattingEnabled = True
        Me.cboOutputTable.Location = New System.Drawing.Point(162, 23)
        Me.cboOutputTable.Name = "cboOutputTable"
        Me.cboOutputTable.Size = New System.Drawing.Size(436, 23)
        Me.cboOutputTable.TabIndex = 13
        Me.cboOutputTable.Text = "Output0001"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(18, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(114, 15)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Output Table Name:"
        '
        'DlsqlAuthDialog1
        '
        Me.DlsqlAuthDialog1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DlsqlAuthDialog1.BackColor = System.Drawing.Color.Transparent
        ConnectionSettings1.AsyncConnection = True
        ConnectionSettings1.Authentication_Type = GalteZa.SQLLibConnectionSettings.Authentication_Type_Enum.Integrated_NT_Authentication
        ConnectionSettings1.ConnectionTimeout = 10
        ConnectionSettings1.Database = "master"
        ConnectionSettings1.Encrypt = False
        ConnectionSettings1.IsDirty = True
        ConnectionSettings1.Password = ""
        ConnectionSettings1.QueryTimeout = 60
        ConnectionSettings1.Server_Address = Nothing
        ConnectionSettings1.Server_Port = 0
        ConnectionSettings1.Server_Protocol = GalteZa.SQLLibConnectionSettings.Server_Protocol_Enum.Default_Protocol
        ConnectionSettings1.Server_Type = GalteZa.SQLLibConnectionSettings.Server_Type_Enum.Backend_Compatible
        ConnectionSettings1.Use_Mars = False
        ConnectionSettings1.useDAC = False
        ConnectionSettings1.Username = ""
        Me.DlsqlAuthDialog1.ConnectionSettings = ConnectionSettings1
        Me.DlsqlAuthDialog1.DatabaseLabelValue = "&Database:"
        Me.DlsqlAuthDialog1.DatabaseSelectionEnabled = True
        Me.DlsqlAuthDialog1.defaultDatabase = CType("tempdb", Object)
        Me.DlsqlAuthDialog1.DialogType = ClipTable.DLSQLAuthDialog.DialogTypeEnum.ServerSelector
        Me.DlsqlAuthDialog1.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DlsqlAuthDialog1.LoadingCircleAnchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DlsqlAuthDialog1.LoadingCircleLocation = New System.Drawing.Point(7, 200)
        Me.DlsqlAuthDialog1.LoadingCircleVisible = False
        Me.DlsqlAuthDialog1.Location = New System.Drawing.Point(3, 9)
        LoggerObject1.Default_Severity = GalteZa.DLLogger.LogSeverity_Enum.logSeverityAudit
        LoggerObject1.logfileMaxSizeK = CType(10240, Long)
        LoggerObject1.logFilename = Nothing
        LoggerObject1.LogToTableDBSettings = Nothing
        LoggerObject1.LogType = 0
        LoggerObject1.PipeName = "\\.\pipe\dllogger"
        LoggerObject1.RaiseListViewWriteEvent = False
        Me.DlsqlAuthDialog1.LoggerObject = LoggerObject1
        Me.DlsqlAuthDialog1.MinimumSize = New System.Drawing.Size(300, 200)
        Me.DlsqlAuthDialog1.Name = "DlsqlAuthDialog1"
        Me.DlsqlAuthDialog1.ServerBrowserEnabled = True
        Me.DlsqlAuthDialog1.ShowServerType = True
        Me.DlsqlAuthDialog1.ShowTestConnection = True
        Me.DlsqlAuthDialog1.showTestConnectionResultLabel = False
        Me.DlsqlAuthDialog1.Size = New System.Drawing.Size(1056, 278)
        Me.DlsqlAuthDialog1.TabIndex = 0
        Me.DlsqlAuthDialog1.TestConnectionAutomaticLocation = True
        Me.DlsqlAuthDialog1.TestConnectionLocation = New System.Drawing.Point(177, 252)
        Me.DlsqlAuthDialog1.WorkingCirclePosition = New System.Drawing.Point(7, 200)
        '
        'TimerTipsScroll
        '
        Me.TimerTipsScroll.Interval = 10000
        '
        'TimerContactUsFadeIn
        '
        Me.TimerContactUsFadeIn.Interval = 10
        '
        'TimerFadeInEffect
        '
        Me.TimerFadeInEffect.Enabled = True
        Me.TimerFadeInEffect.Interval = 1000
        '
        'AndAnotherSubMenuToolStripMenuItem
        '
        Me.AndAnotherSubMenuToolStripMenuItem.Name = "AndAnotherSubMenuToolStripMenuItem"
        Me.AndAnotherSubMenuToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.AndAnotherSubMenuToolStripMenuItem.Text = "And another SubMenu"
        '
        'TheSubMenuToolStripMenuItem
        '
        Me.TheSubMenuToolStripMenuItem.Name = "TheSubMenuToolStripMenuItem"
        Me.TheSubMenuToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.TheSubMenuToolStripMenuItem.Text = "The SubMenu"
        '
        'OneWithSubMenuToolStripMenuItem
        '
        Me.OneWithSubMenuToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TheSubMenuToolStripMenuItem, Me.AndAnotherSubMenuToolStripMenuItem})
        Me.OneWithSubMenuToolStripMenuItem.Name = "OneWithSubMenuToolStripMenuItem"
        Me.OneWithSubMenuToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.OneWithSubMenuToolStripMenuItem.Text = "One with SubMenu"
        '
        'ThisIsClipTableToolStripMenuItem
        '
        Me.ThisIsClipTableToolStripMenuItem.Name = "ThisIsClipTableToolStripMenuItem"
        Me.ThisIsClipTableToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.ThisIsClipTableToolStripMenuItem.Text = "This is ClipTable!"
        '
        'cMenuRepositoryExtender
        '
        Me.cMenuRepositoryExtender.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ThisIsClipTableToolStripMenuItem, Me.OneWithImageToolStripMenuItem, Me.OneWithSubMenuToolStripMenuItem})
        Me.cMenuRepositoryExtender.Name = "cMenuRepositoryExtender"
        Me.cMenuRepositoryExtender.Size = New System.Drawing.Size(177, 70)
        '
        'OneWithImageToolStripMenuItem
        '
        Me.OneWithImageToolStripMenuItem.Image = My.Resources.Resources._1330964527_Information
        Me.OneWithImageToolStripMenuItem.Name = "OneWithImageToolStripMenuItem"
        Me.OneWithImageToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.OneWithImageToolStripMenuItem.Text = "One with Image"
        '
        'cMenuExecuteOptions
        '
        Me.cMenuExecuteOptions.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GenerateINSERTStatementsOnlyToolStripMenuItem, Me.GenerateBULKINSERTStatementToolStripMenuItem, Me.GenerateBCPINCommandToolStripMenuItem})
        Me.cMenuExecuteOptions.Name = "cMenuExecuteOptions"
        Me.cMenuExecuteOptions.Size = New System.Drawing.Size(250, 70)
        '
        'GenerateINSERTStatementsOnlyToolStripMenuItem
        '
        Me.GenerateINSERTStatementsOnlyToolStripMenuItem.Image = My.Resources.Resources._1336983033_clipboard__plus
        Me.GenerateINSERTStatementsOnlyToolStripMenuItem.Name = "GenerateINSERTStatementsOnlyToolStripMenuItem"
        Me.GenerateINSERTStatementsOnlyToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.GenerateINSERTStatementsOnlyToolStripMenuItem.Text = "Generate INSERT statements only"
        '
        'GenerateBULKINSERTStatementToolStripMenuItem
        '
        Me.GenerateBULKINSERTStatementToolStripMenuItem.Image = My.Resources.Resources._1349167241_insert_link
        Me.GenerateBULKINSERTStatementToolStripMenuItem.Name = "GenerateBULKINSERTStatementToolStripMenuItem"
        Me.GenerateBULKINSERTStatementToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.GenerateBULKINSERTStatementToolStripMenuItem.Text = "Generate BULK INSERT statement"
        '
        'GenerateBCPINCommandToolStripMenuItem
        '
        Me.GenerateBCPINCommandToolStripMenuItem.Image = My.Resources.Resources._1349860951_console_add
        Me.GenerateBCPINCommandToolStripMenuItem.Name = "GenerateBCPINCommandToolStripMenuItem"
        Me.GenerateBCPINCommandToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.GenerateBCPINCommandToolStripMenuItem.Text = "Generate BCP IN command"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(222, 6)
        '
        'cMenuImportOptions
        '
        Me.cMenuImportOptions.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImportFromClipboardToolStripMenuItem, Me.ImportFromFileToolStripMenuItem, Me.ReAnalyzeCurrentGridDataToolStripMenuItem, Me.ToolStripMenuItem2, Me.ImportOptionsToolStripMenuItem})
        Me.cMenuImportOptions.Name = "cMenuImportOptions"
        Me.cMenuImportOptions.Size = New System.Drawing.Size(226, 98)
        '
        'ImportFromClipboardToolStripMenuItem
        '
        Me.ImportFromClipboardToolStripMenuItem.Image = My.Resources.Resources._1336983033_clipboard__plus
        Me.ImportFromClipboardToolStripMenuItem.Name = "ImportFromClipboardToolStripMenuItem"
        Me.ImportFromClipboardToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.ImportFromClipboardToolStripMenuItem.Text = "Import from Clipboard"
        '
        'ImportFromFileToolStripMenuItem
        '
        Me.ImportFromFileToolStripMenuItem.Image = My.Resources.Resources.desktop_file
        Me.ImportFromFileToolStripMenuItem.Name = "ImportFromFileToolStripMenuItem"
        Me.ImportFromFileToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.ImportFromFileToolStripMenuItem.Text = "Import from File"
        '
        'ReAnalyzeCurrentGridDataToolStripMenuItem
        '
        Me.ReAnalyzeCurrentGridDataToolStripMenuItem.Image = My.Resources.Resources._1339658135_applications_education
        Me.ReAnalyzeCurrentGridDataToolStripMenuItem.Name = "ReAnalyzeCurrentGridDataToolStripMenuItem"
        Me.ReAnalyzeCurrentGridDataToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.ReAnalyzeCurrentGridDataToolStripMenuItem.Text = "Re-Analyze current Grid data"
        '
        'ImportOptionsToolStripMenuItem
        '
        Me.ImportOptionsToolStripMenuItem.Image = My.Resources.Resources.configure16
        Me.ImportOptionsToolStripMenuItem.Name = "ImportOptionsToolStripMenuItem"
        Me.ImportOptionsToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.ImportOptionsToolStripMenuItem.Text = "Import Options"
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button1.Location = New System.Drawing.Point(652, 698)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 21)
        Me.Button1.TabIndex = 25
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'bgBetaChecker
        '
        Me.bgBetaChecker.WorkerReportsProgress = True
        '
        'ToolTip1
        '
        Me.ToolTip1.BackColor = System.Drawing.Color.Yellow
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'chkIgnoreSerialDelimiterAppearance
        '
        Me.chkIgnoreSerialDelimiterAppearance.AutoSize = True
        Me.chkIgnoreSerialDelimiterAppearance.Location = New System.Drawing.Point(13, 193)
        Me.chkIgnoreSerialDelimiterAppearance.Name = "chkIgnoreSerialDelimiterAppearance"
        Me.chkIgnoreSerialDelimiterAppearance.Size = New System.Drawing.Size(201, 17)
        Me.chkIgnoreSerialDelimiterAppearance.TabIndex = 40
        Me.chkIgnoreSerialDelimiterAppearance.Text = "Ignore serial delimiter appearance"
        Me.ToolTip1.SetToolTip(Me.chkIgnoreSerialDelimiterAppearance, "If a column delimiter repeats itself without actual data in between - ignore it an"&
                "d skip to the next available data.")
        Me.chkIgnoreSerialDelimiterAppearance.UseVisualStyleBackColor = True
        '
        'chkAutomaticallyDetectXMLString
        '
        Me.chkAutomaticallyDetectXMLString.AutoSize = True
        Me.chkAutomaticallyDetectXMLString.Checked = True
        Me.chkAutomaticallyDetectXMLString.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAutomaticallyDetectXMLString.Location = New System.Drawing.Point(13, 319)
        Me.chkAutomaticallyDetectXMLString.Name = "chkAutomaticallyDetectXMLString"
        Me.chkAutomaticallyDetectXMLString.Size = New System.Drawing.Size(155, 17)
        Me.chkAutomaticallyDetectXMLString.TabIndex = 39
        Me.chkAutomaticallyDetectXMLString.Text = "Automatic XML Detection"
        Me.ToolTip1.SetToolTip(Me.chkAutomaticallyDetectXMLString, "Determines whether the source is an XML data")
        Me.chkAutomaticallyDetectXMLString.UseVisualStyleBackColor = True
        '
        'chkFixedColNumberEnabled
        '
        Me.chkFixedColNumberEnabled.AutoSize = True
        Me.chkFixedColNumberEnabled.Location = New System.Drawing.Point(13, 241)
        Me.chkFixedColNumberEnabled.Name = "chkFixedColNumberEnabled"
        Me.chkFixedColNumberEnabled.Size = New System.Drawing.Size(206, 17)
        Me.chkFixedColNumberEnabled.TabIndex = 36
        Me.chkFixedColNumberEnabled.Text = "Use fixed column number (per row)"
        Me.ToolTip1.SetToolTip(Me.chkFixedColNumberEnabled, "Ignore automatically-detected column number per row "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"(use when sourc"&
                "e has an inconsistent usage of row delimiter within each line)"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10))
        Me.chkFixedColNumberEnabled.UseVisualStyleBackColor = True
        '
        'chkStringIsXML
        '
        Me.chkStringIsXML.AutoSize = True
        Me.chkStringIsXML.Enabled = False
        Me.chkStringIsXML.Location = New System.Drawing.Point(13, 342)
        Me.chkStringIsXML.Name = "chkStringIsXML"
        Me.chkStringIsXML.Size = New System.Drawing.Size(119, 17)
        Me.chkStringIsXML.TabIndex = 31
        Me.chkStringIsXML.Text = "This is an XML text"
        Me.ToolTip1.SetToolTip(Me.chkStringIsXML, "If you just copied an XML text, check this option in order to try parsing the XML "&
                "data")
        Me.chkStringIsXML.UseVisualStyleBackColor = True
        '
        'chkRemoveSpecialCharsFromFieldName
        '
        Me.chkRemoveSpecialCharsFromFieldName.AutoSize = True
        Me.chkRemoveSpecialCharsFromFieldName.Checked = True
        Me.chkRemoveSpecialCharsFromFieldName.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRemoveSpecialCharsFromFieldName.Location = New System.Drawing.Point(13, 101)
        Me.chkRemoveSpecialCharsFromFieldName.Name = "chkRemoveSpecialCharsFromFieldName"
        Me.chkRemoveSpecialCharsFromFieldName.Size = New System.Drawing.Size(197, 17)
        Me.chkRemoveSpecialCharsFromFieldName.TabIndex = 25
        Me.chkRemoveSpecialCharsFromFieldName.Text = "Remove invalid header characters"
        Me.ToolTip1.SetToolTip(Me.chkRemoveSpecialCharsFromFieldName, "Remove special chars from header (such as space, new line, """", etc...)")
        Me.chkRemoveSpecialCharsFromFieldName.UseVisualStyleBackColor = True
        '
        'chktreatEmptyStringAsNull
        '
        Me.chktreatEmptyStringAsNull.AutoSize = True
        Me.chktreatEmptyStringAsNull.Checked = True
        Me.chktreatEmptyStringAsNull.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chktreatEmptyStringAsNull.Location = New System.Drawing.Point(13, 146)
        Me.chktreatEmptyStringAsNull.Name = "chktreatEmptyStringAsNull"
        Me.chktreatEmptyStringAsNull.Size = New System.Drawing.Size(166, 17)
        Me.chktreatEmptyStringAsNull.TabIndex = 27
        Me.chktreatEmptyStringAsNull.Text = "Treat empty strings as NULL"
        Me.ToolTip1.SetToolTip(Me.chktreatEmptyStringAsNull, "When checked - if empty string is found ('') - database will contain NULL")
        Me.chktreatEmptyStringAsNull.UseVisualStyleBackColor = True
        '
        'chkManualColumnDelimiter
        '
        Me.chkManualColumnDelimiter.AutoSize = True
        Me.chkManualColumnDelimiter.Location = New System.Drawing.Point(13, 218)
        Me.chkManualColumnDelimiter.Name = "chkManualColumnDelimiter"
        Me.chkManualColumnDelimiter.Size = New System.Drawing.Size(160, 17)
        Me.chkManualColumnDelimiter.TabIndex = 29
        Me.chkManualColumnDelimiter.Text = "Manual Column Delimiter:"
        Me.ToolTip1.SetToolTip(Me.chkManualColumnDelimiter, "Override ClipTable's automatic delimiter detection by typing a manual char or stri"&
                "ng")
        Me.chkManualColumnDelimiter.UseVisualStyleBackColor = True
        '
        'chkEliminateCommaSeparatorInNumbers
        '
        Me.chkEliminateCommaSeparatorInNumbers.AutoSize = True
        Me.chkEliminateCommaSeparatorInNumbers.Checked = True
        Me.chkEliminateCommaSeparatorInNumbers.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEliminateCommaSeparatorInNumbers.Location = New System.Drawing.Point(13, 170)
        Me.chkEliminateCommaSeparatorInNumbers.Name = "chkEliminateCommaSeparatorInNumbers"
        Me.chkEliminateCommaSeparatorInNumbers.Size = New System.Drawing.Size(225, 17)
        Me.chkEliminateCommaSeparatorInNumbers.TabIndex = 28
        Me.chkEliminateCommaSeparatorInNumbers.Text = "Eliminate comma separator in numbers"
        Me.ToolTip1.SetToolTip(Me.chkEliminateCommaSeparatorInNumbers, "For example ""5,432"" will be changed tp 5432 (and considered int)")
        Me.chkEliminateCommaSeparatorInNumbers.UseVisualStyleBackColor = True
        '
        'chkTreatNullAsDbNull
        '
        Me.chkTreatNullAsDbNull.AutoSize = True
        Me.chkTreatNullAsDbNull.Checked = True
        Me.chkTreatNullAsDbNull.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTreatNullAsDbNull.Location = New System.Drawing.Point(13, 124)
        Me.chkTreatNullAsDbNull.Name = "chkTreatNullAsDbNull"
        Me.chkTreatNullAsDbNull.Size = New System.Drawing.Size(180, 17)
        Me.chkTreatNullAsDbNull.TabIndex = 26
        Me.chkTreatNullAsDbNull.Text = "Treat ""NULL"" Strings as DBNull"
        Me.ToolTip1.SetToolTip(Me.chkTreatNullAsDbNull, resources.GetString("chkTreatNullAsDbNull.ToolTip"))
        Me.chkTreatNullAsDbNull.UseVisualStyleBackColor = True
        '
        'chkEliminateQuotedIdentifiers
        '
        Me.chkEliminateQuotedIdentifiers.AutoSize = True
        Me.chkEliminateQuotedIdentifiers.Location = New System.Drawing.Point(13, 79)
        Me.chkEliminateQuotedIdentifiers.Name = "chkEliminateQuotedIdentifiers"
        Me.chkEliminateQuotedIdentifiers.Size = New System.Drawing.Size(171, 17)
        Me.chkEliminateQuotedIdentifiers.TabIndex = 24
        Me.chkEliminateQuotedIdentifiers.Text = "Eliminate Quoted Identifiers"
        Me.ToolTip1.SetToolTip(Me.chkEliminateQuotedIdentifiers, "Replace ""Text"" with Text")
        Me.chkEliminateQuotedIdentifiers.UseVisualStyleBackColor = True
        '
        'chkLimitInputSize
        '
        Me.chkLimitInputSize.AutoSize = True
        Me.chkLimitInputSize.Checked = True
        Me.chkLimitInputSize.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLimitInputSize.Location = New System.Drawing.Point(13, 55)
        Me.chkLimitInputSize.Name = "chkLimitInputSize"
        Me.chkLimitInputSize.Size = New System.Drawing.Size(121, 17)
        Me.chkLimitInputSize.TabIndex = 22
        Me.chkLimitInputSize.Text = "Limit Input Size to:"
        Me.ToolTip1.SetToolTip(Me.chkLimitInputSize, "If clipboard data is larger than X, trim it.")
        Me.chkLimitInputSize.UseVisualStyleBackColor = True
        '
        'chkTextQualifier
        '
        Me.chkTextQualifier.AutoSize = True
        Me.chkTextQualifier.Location = New System.Drawing.Point(13, 33)
        Me.chkTextQualifier.Name = "chkTextQualifier"
        Me.chkTextQualifier.Size = New System.Drawing.Size(97, 17)
        Me.chkTextQualifier.TabIndex = 20
        Me.chkTextQualifier.Text = "Text Qualifier:"
        Me.ToolTip1.SetToolTip(Me.chkTextQualifier, "Delimiters inside qualifier range will be ignored")
        Me.chkTextQualifier.UseVisualStyleBackColor = True
        '
        'chkHeaders
        '
        Me.chkHeaders.AutoSize = True
        Me.chkHeaders.Checked = True
        Me.chkHeaders.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkHeaders.Location = New System.Drawing.Point(13, 10)
        Me.chkHeaders.Name = "chkHeaders"
        Me.chkHeaders.Size = New System.Drawing.Size(142, 17)
        Me.chkHeaders.TabIndex = 19
        Me.chkHeaders.Text = "Data contains Headers"
        Me.ToolTip1.SetToolTip(Me.chkHeaders, "Meaning that 1st line in clipboard text contains list headers")
        Me.chkHeaders.UseVisualStyleBackColor = True
        '
        'ContactLinks1
        '
        Me.ContactLinks1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ContactLinks1.BackColor = System.Drawing.Color.White
        Me.ContactLinks1.emailLink = "mailto:support@vendor.example"
        Me.ContactLinks1.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContactLinks1.GradientHighColor = System.Drawing.Color.White
        Me.ContactLinks1.GradientLowColor = System.Drawing.Color.Silver
        Me.ContactLinks1.Location = New System.Drawing.Point(822, 10)
        Me.ContactLinks1.MinimumAlpha = 190
        Me.ContactLinks1.Name = "ContactLinks1"
        Me.ContactLinks1.Size = New System.Drawing.Size(230, 53)
        Me.ContactLinks1.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.ContactLinks1, "Follow us and help us spread the word!")
        Me.ContactLinks1.twitterLink = "https://twitter.com/#!/examplevendor"
        Me.ContactLinks1.Visible = False
        Me.ContactLinks1.wwwLink = "http://www.vendor.example"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Segoe UI Semibold", 12.75!, System.Drawing.FontStyle.Bold)
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(104, Byte), Integer), CType(CType(67, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(6, 3)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(17, 23)
        Me.Label15.TabIndex = 23
        Me.Label15.Text = "*"
        Me.ToolTip1.SetToolTip(Me.Label15, "Tips Ticker...")
        '
        'btnImport
        '
        Me.btnImport.ActiveGradientHighColor = System.Drawing.Color.White
        Me.btnImport.ActiveGradientLowColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnImport.ActiveOnClick = False
        Me.btnImport.AlphaMax = CType(255, Byte)
        Me.btnImport.AlphaMin = CType(220, Byte)
        Me.btnImport.AlphaToolTip = "(CTRL-V) Turn clipboard data into a table. For additional fine-tuning use the ""A"& _
    "dvanced"" options next to me"
        Me.btnImport.BackColor = System.Drawing.Color.Transparent
        Me.btnImport.BorderColor = New Ascend.BorderColor(System.Drawing.SystemColors.ActiveCaption)
        Me.btnImport.ButtonBorder = New Ascend.Border(2)
        Me.btnImport.ButtonFont = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImport.ButtonForeColor = System.Drawing.Color.Black
        Me.btnImport.ButtonForeColorHigh = System.Drawing.Color.DodgerBlue
        Me.btnImport.Caption = "Import from Clipboard"
        Me.btnImport.CornerRadius = New Ascend.CornerRadius(8, 0, 8, 0)
        Me.btnImport.debugReset = True
        Me.btnImport.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnImport.dynamicFontSize = False
        Me.btnImport.EnterActsLikeLeftClick = True
        Me.btnImport.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImport.GradientHighColor = System.Drawing.Color.LightGray
        Me.btnImport.GradientLowColor = System.Drawing.Color.DarkSeaGreen
        Me.btnImport.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnImport.HighColorLumiance = 1.4!
        Me.btnImport.HighlightBorder = False
        Me.btnImport.HighlightGradientHighColor = System.Drawing.Color.White
        Me.btnImport.HighlightGradientLowColor = System.Drawing.Color.Lime
        Me.btnImport.Image = My.Resources.Resources._1336983033_clipboard__plus
        Me.btnImport.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnImport.ImageHighlight = Nothing
        Me.btnImport.ImageMakeHighlightBlue = False
        Me.btnImport.ImageMakeHighlightBright = False
        Me.btnImport.ImageMakeHighlightGreen = False
        Me.btnImport.ImageMakeHighlightRed = False
        Me.btnImport.ImageMakeHighlightYellow = False
        Me.btnImport.IsDynamicAnimationStep = True
        Me.btnImport.IsTextColorAnimationEnabled = True
        Me.btnImport.Location = New System.Drawing.Point(9, 20)
        Me.btnImport.LowColorLuminance = 1.3!
        Me.btnImport.Margin = New System.Windows.Forms.Padding(0)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.RenderMode = Ascend.Windows.Forms.RenderMode.SolidGradient
        Me.btnImport.ShowBorderOnHighlight = False
        Me.btnImport.Size = New System.Drawing.Size(191, 29)
        Me.btnImport.TabIndex = 10
        Me.btnImport.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.btnImport, "Copy any data to your Clipboard, then click this button")
        '
        'btnShowImportLog
        '
        Me.btnShowImportLog.ActiveGradientHighColor = System.Drawing.Color.White
        Me.btnShowImportLog.ActiveGradientLowColor = System.Drawing.Color.Silver
        Me.btnShowImportLog.ActiveOnClick = True
        Me.btnShowImportLog.AlphaMax = CType(255, Byte)
        Me.btnShowImportLog.AlphaMin = CType(200, Byte)
        Me.btnShowImportLog.AlphaToolTip = "Advanced import options"
        Me.btnShowImportLog.BackColor = System.Drawing.Color.Transparent
        Me.btnShowImportLog.BorderColor = New Ascend.BorderColor(System.Drawing.SystemColors.ActiveCaption)
        Me.btnShowImportLog.ButtonBorder = New Ascend.Border(2)
        Me.btnShowImportLog.ButtonFont = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShowImportLog.ButtonForeColor = System.Drawing.Color.Black
        Me.btnShowImportLog.ButtonForeColorHigh = System.Drawing.Color.Black
        Me.btnShowImportLog.Caption = "Show/Hide Process Log"
        Me.btnShowImportLog.CornerRadius = New Ascend.CornerRadius(8)
        Me.btnShowImportLog.debugReset = True
        Me.btnShowImportLog.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnShowImportLog.dynamicFontSize = False
        Me.btnShowImportLog.EnterActsLikeLeftClick = True
        Me.btnShowImportLog.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShowImportLog.GradientHighColor = System.Drawing.Color.White
        Me.btnShowImportLog.GradientLowColor = System.Drawing.Color.LightGray
        Me.btnShowImportLog.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnShowImportLog.HighColorLumiance = 1.4!
        Me.btnShowImportLog.HighlightBorder = False
        Me.btnShowImportLog.HighlightGradientHighColor = System.Drawing.Color.White
        Me.btnShowImportLog.HighlightGradientLowColor = System.Drawing.Color.LightBlue
        Me.btnShowImportLog.Image = CType(resources.GetObject("btnShowImportLog.Image"), System.Drawing.Image)
        Me.btnShowImportLog.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnShowImportLog.ImageHighlight = Nothing
        Me.btnShowImportLog.ImageMakeHighlightBlue = False
        Me.btnShowImportLog.ImageMakeHighlightBright = False
        Me.btnShowImportLog.ImageMakeHighlightGreen = False
        Me.btnShowImportLog.ImageMakeHighlightRed = False
        Me.btnShowImportLog.ImageMakeHighlightYellow = False
        Me.btnShowImportLog.IsDynamicAnimationStep = True
        Me.btnShowImportLog.Location = New System.Drawing.Point(198, 10)
        Me.btnShowImportLog.LowColorLuminance = 1.3!
        Me.btnShowImportLog.Margin = New System.Windows.Forms.Padding(0)
        Me.btnShowImportLog.Name = "btnShowImportLog"
        Me.btnShowImportLog.RenderMode = Ascend.Windows.Forms.RenderMode.SolidGradient
        Me.btnShowImportLog.ShowBorderOnHighlight = False
        Me.btnShowImportLog.Size = New System.Drawing.Size(157, 27)
        Me.btnShowImportLog.TabIndex = 24
        Me.btnShowImportLog.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnShowImportLog, "Show last import log, directly from ClipTable's engine")
        '
        'btnImportContextMenu
        '
        Me.btnImportContextMenu.ActiveGradientHighColor = System.Drawing.Color.White
        Me.btnImportContextMenu.ActiveGradientLowColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnImportContextMenu.ActiveOnClick = False
        Me.btnImportContextMenu.AlphaMax = CType(255, Byte)
        Me.btnImportContextMenu.AlphaMin = CType(200, Byte)
        Me.btnImportContextMenu.AlphaToolTip = "More options"
        Me.btnImportContextMenu.BackColor = System.Drawing.Color.Transparent
        Me.btnImportContextMenu.BorderColor = New Ascend.BorderColor(System.Drawing.SystemColors.ActiveCaption)
        Me.btnImportContextMenu.ButtonBorder = New Ascend.Border(2)
        Me.btnImportContextMenu.ButtonFont = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImportContextMenu.ButtonForeColor = System.Drawing.Color.Black
        Me.btnImportContextMenu.ButtonForeColorHigh = System.Drawing.Color.Black
        Me.btnImportContextMenu.Caption = ""
        Me.btnImportContextMenu.CornerRadius = New Ascend.CornerRadius(0, 8, 0, 8)
        Me.btnImportContextMenu.debugReset = True
        Me.btnImportContextMenu.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnImportContextMenu.dynamicFontSize = False
        Me.btnImportContextMenu.EnterActsLikeLeftClick = True
        Me.btnImportContextMenu.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImportContextMenu.GradientHighColor = System.Drawing.Color.LightGray
        Me.btnImportContextMenu.GradientLowColor = System.Drawing.Color.DarkSeaGreen
        Me.btnImportContextMenu.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnImportContextMenu.HighColorLumiance = 1.4!
        Me.btnImportContextMenu.HighlightBorder = False
        Me.btnImportContextMenu.HighlightGradientHighColor = System.Drawing.Color.White
        Me.btnImportContextMenu.HighlightGradientLowColor = System.Drawing.Color.Lime
        Me.btnImportContextMenu.Image = My.Resources.Resources._1336976765_down
        Me.btnImportContextMenu.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnImportContextMenu.ImageHighlight = Nothing
        Me.btnImportContextMenu.ImageMakeHighlightBlue = False
        Me.btnImportContextMenu.ImageMakeHighlightBright = False
        Me.btnImportContextMenu.ImageMakeHighlightGreen = False
        Me.btnImportContextMenu.ImageMakeHighlightRed = False
        Me.btnImportContextMenu.ImageMakeHighlightYellow = False
        Me.btnImportContextMenu.IsDynamicAnimationStep = True
        Me.btnImportContextMenu.Location = New System.Drawing.Point(198, 20)
        Me.btnImportContextMenu.LowColorLuminance = 1.3!
        Me.btnImportContextMenu.Margin = New System.Windows.Forms.Padding(0)
        Me.btnImportContextMenu.Name = "btnImportContextMenu"
        Me.btnImportContextMenu.RenderMode = Ascend.Windows.Forms.RenderMode.SolidGradient
        Me.btnImportContextMenu.ShowBorderOnHighlight = False
        Me.btnImportContextMenu.Size = New System.Drawing.Size(30, 29)
        Me.btnImportContextMenu.TabIndex = 11
        Me.btnImportContextMenu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.btnImportContextMenu, "Other Options")
        '
        'DlAlphaButton1
        '
        Me.DlAlphaButton1.ActiveGradientHighColor = System.Drawing.Color.White
        Me.DlAlphaButton1.ActiveGradientLowColor = System.Drawing.Color.DodgerBlue
        Me.DlAlphaButton1.ActiveOnClick = False
        Me.DlAlphaButton1.AlphaMax = CType(255, Byte)
        Me.DlAlphaButton1.AlphaMin = CType(200, Byte)
        Me.DlAlphaButton1.AlphaToolTip = "Use the Shared Repository to maintain and use a single list of SQL Servers across"& _
    " your organization"
        Me.DlAlphaButton1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DlAlphaButton1.AntiAlias = False
        Me.DlAlphaButton1.BackColor = System.Drawing.Color.Transparent
        Me.DlAlphaButton1.BorderColor = New Ascend.BorderColor(System.Drawing.Color.Gainsboro, System.Drawing.Color.Gainsboro, System.Drawing.Color.DarkGray, System.Drawing.Color.DarkGray)
        Me.DlAlphaButton1.ButtonBorder = New Ascend.Border(1)
        Me.DlAlphaButton1.ButtonFont = New System.Drawing.Font("Calibri Light", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DlAlphaButton1.ButtonForeColor = System.Drawing.Color.Black
        Me.DlAlphaButton1.ButtonForeColorHigh = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.DlAlphaButton1.Caption = "Choose a Server from the Shared Repository"
        Me.DlAlphaButton1.CornerRadius = New Ascend.CornerRadius(8)
        Me.DlAlphaButton1.debugReset = True
        Me.DlAlphaButton1.DialogResult = System.Windows.Forms.DialogResult.None
        Me.DlAlphaButton1.dynamicFontSize = False
        Me.DlAlphaButton1.EnterActsLikeLeftClick = True
        Me.DlAlphaButton1.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DlAlphaButton1.GradientHighColor = System.Drawing.Color.White
        Me.DlAlphaButton1.GradientLowColor = System.Drawing.Color.Silver
        Me.DlAlphaButton1.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.DlAlphaButton1.HighColorLumiance = 1.4!
        Me.DlAlphaButton1.HighlightBorder = False
        Me.DlAlphaButton1.HighlightGradientHighColor = System.Drawing.Color.White
        Me.DlAlphaButton1.HighlightGradientLowColor = System.Drawing.Color.LightSkyBlue
        Me.DlAlphaButton1.Image = My.Resources.Resources.Database_Add_32_Group
        Me.DlAlphaButton1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.DlAlphaButton1.ImageHighlight = My.Resources.Resources.Database_Add_32_Group_HL
        Me.DlAlphaButton1.ImageMakeHighlightBlue = False
        Me.DlAlphaButton1.ImageMakeHighlightBright = False
        Me.DlAlphaButton1.ImageMakeHighlightGreen = False
        Me.DlAlphaButton1.ImageMakeHighlightRed = False
        Me.DlAlphaButton1.ImageMakeHighlightYellow = False
        Me.DlAlphaButton1.IsDynamicAnimationStep = True
        Me.DlAlphaButton1.IsImageAnimationEnabled = True
        Me.DlAlphaButton1.IsTextColorAnimationEnabled = True
        Me.DlAlphaButton1.Location = New System.Drawing.Point(288, 5)
        Me.DlAlphaButton1.LowColorLuminance = 1.3!
        Me.DlAlphaButton1.Margin = New System.Windows.Forms.Padding(0)
        Me.DlAlphaButton1.Name = "DlAlphaButton1"
        Me.DlAlphaButton1.RenderMode = Ascend.Windows.Forms.RenderMode.SolidGradient
        Me.DlAlphaButton1.ShowBorderOnHighlight = False
        Me.DlAlphaButton1.Size = New System.Drawing.Size(449, 31)
        Me.DlAlphaButton1.TabIndex = 9
        Me.DlAlphaButton1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.DlAlphaButton1, "Use the Shared Repository to maintain and use a single list of SQL Servers across"& _
    " your organization")
        '
        'chkCreateIdentity
        '
        Me.chkCreateIdentity.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCreateIdentity.ForeColor = System.Drawing.Color.Black
        Me.chkCreateIdentity.Image = My.Resources.Resources.key16
        Me.chkCreateIdentity.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chkCreateIdentity.Location = New System.Drawing.Point(3, 78)
        Me.chkCreateIdentity.Name = "chkCreateIdentity"
        Me.chkCreateIdentity.Size = New System.Drawing.Size(496, 34)
        Me.chkCreateIdentity.TabIndex = 11
        Me.chkCreateIdentity.Text = "Add PRIMARY KEY Identity Column (only when creating a new table)"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"This is req"&
            "uired when the destination server is SQL Azure"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)
        Me.chkCreateIdentity.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.chkCreateIdentity, "Add an identity column to the new table (id)"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10))
        Me.chkCreateIdentity.UseVisualStyleBackColor = True
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(100, 16)
        Me.ToolStripProgressBar1.Visible = False
        '
        'txtStatus
        '
        Me.txtStatus.BackColor = System.Drawing.SystemColors.Control
        Me.txtStatus.ForeColor = System.Drawing.Color.IndianRed
        Me.txtStatus.Name = "txtStatus"
        Me.txtStatus.Size = New System.Drawing.Size(0, 17)
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.Transparent
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtStatus, Me.ToolStripProgressBar1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 719)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1098, 22)
        Me.StatusStrip1.TabIndex = 24
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'imgListTB
        '
        Me.imgListTB.ImageStream = CType(resources.GetObject("imgListTB.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgListTB.TransparentColor = System.Drawing.Color.Transparent
        Me.imgListTB.Images.SetKeyName(0, "Information.ico")
        Me.imgListTB.Images.SetKeyName(1, "table_green_48.png")
        Me.imgListTB.Images.SetKeyName(2, "Database-Add-32.png")
        Me.imgListTB.Images.SetKeyName(3, "__apply.ico")
        Me.imgListTB.Images.SetKeyName(4, "Database.ico")
        Me.imgListTB.Images.SetKeyName(5, "database_focus_play.ico")
        Me.imgListTB.Images.SetKeyName(6, "Ok.ico")
        Me.imgListTB.Images.SetKeyName(7, "Symbol-Information.ico")
        Me.imgListTB.Images.SetKeyName(8, "apply.ico")
        Me.imgListTB.Images.SetKeyName(9, "1330965641_database_table.ico")
        Me.imgListTB.Images.SetKeyName(10, "1330965695_text-x-makefile.ico")
        Me.imgListTB.Images.SetKeyName(11, "1330965690_kexi.ico")
        Me.imgListTB.Images.SetKeyName(12, "1330965762_clipboard.ico")
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel1.Controls.Add(Me.chkDropTable)
        Me.FlowLayoutPanel1.Controls.Add(Me.chkTruncateTable)
        Me.FlowLayoutPanel1.Controls.Add(Me.chkAppendTable)
        Me.FlowLayoutPanel1.Controls.Add(Me.chkCreateIdentity)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(6, 15)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(98, 43)
        Me.FlowLayoutPanel1.TabIndex = 12
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.FlowLayoutPanel1)
        Me.GroupBox2.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.Gray
        Me.GroupBox2.Location = New System.Drawing.Point(17, 52)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(104, 65)
        Me.GroupBox2.TabIndex = 14
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Creation options"
        '
        'txtFixedColNumberValue
        '
        Me.txtFixedColNumberValue.Location = New System.Drawing.Point(189, 23)
        Me.txtFixedColNumberValue.MaxLength = 4
        Me.txtFixedColNumberValue.Name = "txtFixedColNumberValue"
        Me.txtFixedColNumberValue.Size = New System.Drawing.Size(50, 22)
        Me.txtFixedColNumberValue.TabIndex = 39
        Me.txtFixedColNumberValue.Text = "5"
        '
        'chkFixedColNumberAutoCalculateFalse
        '
        Me.chkFixedColNumberAutoCalculateFalse.AutoSize = True
        Me.chkFixedColNumberAutoCalculateFalse.Location = New System.Drawing.Point(26, 23)
        Me.chkFixedColNumberAutoCalculateFalse.Name = "chkFixedColNumberAutoCalculateFalse"
        Me.chkFixedColNumberAutoCalculateFalse.Size = New System.Drawing.Size(156, 17)
        Me.chkFixedColNumberAutoCalculateFalse.TabIndex = 38
        Me.chkFixedColNumberAutoCalculateFalse.Text = "Enter a number manually:"
        Me.chkFixedColNumberAutoCalculateFalse.UseVisualStyleBackColor = True
        '
        'chkFixedColNumberAutoCalculate
        '
        Me.chkFixedColNumberAutoCalculate.AutoSize = True
        Me.chkFixedColNumberAutoCalculate.Checked = True
        Me.chkFixedColNumberAutoCalculate.Location = New System.Drawing.Point(26, 3)
        Me.chkFixedColNumberAutoCalculate.Name = "chkFixedColNumberAutoCalculate"
        Me.chkFixedColNumberAutoCalculate.Size = New System.Drawing.Size(241, 17)
        Me.chkFixedColNumberAutoCalculate.TabIndex = 37
        Me.chkFixedColNumberAutoCalculate.TabStop = True
        Me.chkFixedColNumberAutoCalculate.Text = "Automatically detect fixed column number"
        Me.chkFixedColNumberAutoCalculate.UseVisualStyleBackColor = True
        '
        'LoadingCircle1
        '
        Me.LoadingCircle1.Active = False
        Me.LoadingCircle1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LoadingCircle1.BackColor = System.Drawing.Color.Transparent
        Me.LoadingCircle1.Color = System.Drawing.Color.LawnGreen
        Me.LoadingCircle1.InnerCircleRadius = 8
        Me.LoadingCircle1.Location = New System.Drawing.Point(-2103, 6)
        Me.LoadingCircle1.MinimumSize = New System.Drawing.Size(40, 40)
        Me.LoadingCircle1.Name = "LoadingCircle1"
        Me.LoadingCircle1.NumberSpoke = 24
        Me.LoadingCircle1.OuterCircleRadius = 9
        Me.LoadingCircle1.RotationSpeed = 10
        Me.LoadingCircle1.Size = New System.Drawing.Size(53, 49)
        Me.LoadingCircle1.SpokeThickness = 4
        Me.LoadingCircle1.StylePreset = MRG.Controls.UI.LoadingCircle.StylePresets.IE7
        Me.LoadingCircle1.TabIndex = 26
        Me.LoadingCircle1.Visible = False
        '
        'btnCancelClipboardImport
        '
        Me.btnCancelClipboardImport.ActiveGradientHighColor = System.Drawing.Color.White
        Me.btnCancelClipboardImport.ActiveGradientLowColor = System.Drawing.Color.Silver
        Me.btnCancelClipboardImport.ActiveOnClick = False
        Me.btnCancelClipboardImport.AlphaMax = CType(255, Byte)
        Me.btnCancelClipboardImport.AlphaMin = CType(200, Byte)
        Me.btnCancelClipboardImport.AlphaToolTip = "Cancel Operation"
        Me.btnCancelClipboardImport.BackColor = System.Drawing.Color.Transparent
        Me.btnCancelClipboardImport.BorderColor = New Ascend.BorderColor(System.Drawing.SystemColors.ActiveCaption)
        Me.btnCancelClipboardImport.ButtonBorder = New Ascend.Border(2)
        Me.btnCancelClipboardImport.ButtonFont = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelClipboardImport.ButtonForeColor = System.Drawing.Color.Black
        Me.btnCancelClipboardImport.ButtonForeColorHigh = System.Drawing.Color.Black
        Me.btnCancelClipboardImport.Caption = "Cancel"
        Me.btnCancelClipboardImport.CornerRadius = New Ascend.CornerRadius(8)
        Me.btnCancelClipboardImport.debugReset = True
        Me.btnCancelClipboardImport.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnCancelClipboardImport.dynamicFontSize = False
        Me.btnCancelClipboardImport.EnterActsLikeLeftClick = True
        Me.btnCancelClipboardImport.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelClipboardImport.GradientHighColor = System.Drawing.Color.White
        Me.btnCancelClipboardImport.GradientLowColor = System.Drawing.Color.LightGray
        Me.btnCancelClipboardImport.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnCancelClipboardImport.HighColorLumiance = 1.4!
        Me.btnCancelClipboardImport.HighlightBorder = False
        Me.btnCancelClipboardImport.HighlightGradientHighColor = System.Drawing.Color.White
        Me.btnCancelClipboardImport.HighlightGradientLowColor = System.Drawing.Color.LightBlue
        Me.btnCancelClipboardImport.Image = Nothing
        Me.btnCancelClipboardImport.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelClipboardImport.ImageHighlight = Nothing
        Me.btnCancelClipboardImport.ImageMakeHighlightBlue = False
        Me.btnCancelClipboardImport.ImageMakeHighlightBright = False
        Me.btnCancelClipboardImport.ImageMakeHighlightGreen = False
        Me.btnCancelClipboardImport.ImageMakeHighlightRed = False
        Me.btnCancelClipboardImport.ImageMakeHighlightYellow = False
        Me.btnCancelClipboardImport.IsDynamicAnimationStep = True
        Me.btnCancelClipboardImport.Location = New System.Drawing.Point(415, 19)
        Me.btnCancelClipboardImport.LowColorLuminance = 1.3!
        Me.btnCancelClipboardImport.Margin = New System.Windows.Forms.Padding(0)
        Me.btnCancelClipboardImport.Name = "btnCancelClipboardImport"
        Me.btnCancelClipboardImport.RenderMode = Ascend.Windows.Forms.RenderMode.SolidGradient
        Me.btnCancelClipboardImport.ShowBorderOnHighlight = False
        Me.btnCancelClipboardImport.Size = New System.Drawing.Size(174, 29)
        Me.btnCancelClipboardImport.TabIndex = 22
        Me.btnCancelClipboardImport.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnCancelClipboardImport.Visible = False
        '
        'panelImportOptions
        '
        Me.panelImportOptions.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelImportOptions.AutoScroll = True
        Me.panelImportOptions.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.panelImportOptions.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelImportOptions.Controls.Add(Me.chkIgnoreSerialDelimiterAppearance)
        Me.panelImportOptions.Controls.Add(Me.btnShowImportLog)
        Me.panelImportOptions.Controls.Add(Me.chkAutomaticallyDetectXMLString)
        Me.panelImportOptions.Controls.Add(Me.PanelFixedColNumber)
        Me.panelImportOptions.Controls.Add(Me.Label7)
        Me.panelImportOptions.Controls.Add(Me.txtManualColumnDelimiterHex)
        Me.panelImportOptions.Controls.Add(Me.chkFixedColNumberEnabled)
        Me.panelImportOptions.Controls.Add(Me.chkStringIsXML)
        Me.panelImportOptions.Controls.Add(Me.chkRemoveSpecialCharsFromFieldName)
        Me.panelImportOptions.Controls.Add(Me.lblPleaseReimport)
        Me.panelImportOptions.Controls.Add(Me.chktreatEmptyStringAsNull)
        Me.panelImportOptions.Controls.Add(Me.Label6)
        Me.panelImportOptions.Controls.Add(Me.txtManualColumnDelimiter)
        Me.panelImportOptions.Controls.Add(Me.chkManualColumnDelimiter)
        Me.panelImportOptions.Controls.Add(Me.chkEliminateCommaSeparatorInNumbers)
        Me.panelImportOptions.Controls.Add(Me.btnImportOptionsApply)
        Me.panelImportOptions.Controls.Add(Me.chkTreatNullAsDbNull)
        Me.panelImportOptions.Controls.Add(Me.chkEliminateQuotedIdentifiers)
        Me.panelImportOptions.Controls.Add(Me.Label2)
        Me.panelImportOptions.Controls.Add(Me.txtLimitInputSize)
        Me.panelImportOptions.Controls.Add(Me.chkLimitInputSize)
        Me.panelImportOptions.Controls.Add(Me.txtTextQualifier)
        Me.panelImportOptions.Controls.Add(Me.chkTextQualifier)
        Me.panelImportOptions.Controls.Add(Me.chkHeaders)
        Me.panelImportOptions.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.panelImportOptions.Location = New System.Drawing.Point(236, 55)
        Me.panelImportOptions.MaximumSize = New System.Drawing.Size(400, 450)
        Me.panelImportOptions.MinimumSize = New System.Drawing.Size(300, 400)
        Me.panelImportOptions.Name = "panelImportOptions"
        Me.panelImportOptions.Size = New System.Drawing.Size(369, 450)
        Me.panelImportOptions.TabIndex = 19
        Me.panelImportOptions.Visible = False
        '
        'PanelFixedColNumber
        '
        Me.PanelFixedColNumber.Controls.Add(Me.txtFixedColNumberValue)
        Me.PanelFixedColNumber.Controls.Add(Me.chkFixedColNumberAutoCalculateFalse)
        Me.PanelFixedColNumber.Controls.Add(Me.chkFixedColNumberAutoCalculate)
        Me.PanelFixedColNumber.Enabled = False
        Me.PanelFixedColNumber.Location = New System.Drawing.Point(7, 264)
        Me.PanelFixedColNumber.Name = "PanelFixedColNumber"
        Me.PanelFixedColNumber.Size = New System.Drawing.Size(281, 49)
        Me.PanelFixedColNumber.TabIndex = 38
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(218, 219)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 13)
        Me.Label7.TabIndex = 35
        Me.Label7.Text = "Hex:"
        '
        'txtManualColumnDelimiterHex
        '
        Me.txtManualColumnDelimiterHex.ForeColor = System.Drawing.Color.Blue
        Me.txtManualColumnDelimiterHex.Location = New System.Drawing.Point(250, 216)
        Me.txtManualColumnDelimiterHex.MaxLength = 16
        Me.txtManualColumnDelimiterHex.Name = "txtManualColumnDelimiterHex"
        Me.txtManualColumnDelimiterHex.Size = New System.Drawing.Size(42, 22)
        Me.txtManualColumnDelimiterHex.TabIndex = 34
        Me.txtManualColumnDelimiterHex.Text = "2C"
        '
        'lblPleaseReimport
        '
        Me.lblPleaseReimport.AutoSize = True
        Me.lblPleaseReimport.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblPleaseReimport.Location = New System.Drawing.Point(5, 398)
        Me.lblPleaseReimport.Name = "lblPleaseReimport"
        Me.lblPleaseReimport.Size = New System.Drawing.Size(233, 13)
        Me.lblPleaseReimport.TabIndex = 33
        Me.lblPleaseReimport.Text = "* Please re-import in order to apply changes"
        Me.lblPleaseReimport.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label6.Location = New System.Drawing.Point(12, 382)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(181, 13)
        Me.Label6.TabIndex = 32
        Me.Label6.Text = "Mouse over options for more info"
        '
        'txtManualColumnDelimiter
        '
        Me.txtManualColumnDelimiter.ForeColor = System.Drawing.Color.Green
        Me.txtManualColumnDelimiter.Location = New System.Drawing.Point(178, 216)
        Me.txtManualColumnDelimiter.MaxLength = 8
        Me.txtManualColumnDelimiter.Name = "txtManualColumnDelimiter"
        Me.txtManualColumnDelimiter.Size = New System.Drawing.Size(35, 22)
        Me.txtManualColumnDelimiter.TabIndex = 30
        Me.txtManualColumnDelimiter.Text = ","
        '
        'btnImportOptionsApply
        '
        Me.btnImportOptionsApply.ActiveGradientHighColor = System.Drawing.Color.White
        Me.btnImportOptionsApply.ActiveGradientLowColor = System.Drawing.Color.Silver
        Me.btnImportOptionsApply.ActiveOnClick = False
        Me.btnImportOptionsApply.AlphaMax = CType(255, Byte)
        Me.btnImportOptionsApply.AlphaMin = CType(244, Byte)
        Me.btnImportOptionsApply.AlphaToolTip = Nothing
        Me.btnImportOptionsApply.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnImportOptionsApply.BackColor = System.Drawing.Color.Transparent
        Me.btnImportOptionsApply.BorderColor = New Ascend.BorderColor(System.Drawing.SystemColors.ActiveCaption)
        Me.btnImportOptionsApply.ButtonBorder = New Ascend.Border(1)
        Me.btnImportOptionsApply.ButtonFont = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImportOptionsApply.ButtonForeColor = System.Drawing.Color.Black
        Me.btnImportOptionsApply.ButtonForeColorHigh = System.Drawing.Color.Black
        Me.btnImportOptionsApply.Caption = "&OK"
        Me.btnImportOptionsApply.CornerRadius = New Ascend.CornerRadius(8)
        Me.btnImportOptionsApply.debugReset = True
        Me.btnImportOptionsApply.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnImportOptionsApply.dynamicFontSize = False
        Me.btnImportOptionsApply.EnterActsLikeLeftClick = True
        Me.btnImportOptionsApply.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImportOptionsApply.GradientHighColor = System.Drawing.Color.White
        Me.btnImportOptionsApply.GradientLowColor = System.Drawing.Color.Silver
        Me.btnImportOptionsApply.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnImportOptionsApply.HighColorLumiance = 1.4!
        Me.btnImportOptionsApply.HighlightBorder = False
        Me.btnImportOptionsApply.HighlightGradientHighColor = System.Drawing.Color.White
        Me.btnImportOptionsApply.HighlightGradientLowColor = System.Drawing.Color.DodgerBlue
        Me.btnImportOptionsApply.Image = Nothing
        Me.btnImportOptionsApply.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnImportOptionsApply.ImageHighlight = Nothing
        Me.btnImportOptionsApply.ImageMakeHighlightBlue = False
        Me.btnImportOptionsApply.ImageMakeHighlightBright = False
        Me.btnImportOptionsApply.ImageMakeHighlightGreen = False
        Me.btnImportOptionsApply.ImageMakeHighlightRed = False
        Me.btnImportOptionsApply.ImageMakeHighlightYellow = False
        Me.btnImportOptionsApply.IsDynamicAnimationStep = True
        Me.btnImportOptionsApply.Location = New System.Drawing.Point(274, 408)
        Me.btnImportOptionsApply.LowColorLuminance = 1.3!
        Me.btnImportOptionsApply.Margin = New System.Windows.Forms.Padding(0)
        Me.btnImportOptionsApply.Name = "btnImportOptionsApply"
        Me.btnImportOptionsApply.RenderMode = Ascend.Windows.Forms.RenderMode.SolidGradient
        Me.btnImportOptionsApply.ShowBorderOnHighlight = False
        Me.btnImportOptionsApply.Size = New System.Drawing.Size(81, 29)
        Me.btnImportOptionsApply.TabIndex = 32
        Me.btnImportOptionsApply.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(188, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 13)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "Bytes"
        '
        'txtLimitInputSize
        '
        Me.txtLimitInputSize.Location = New System.Drawing.Point(140, 55)
        Me.txtLimitInputSize.MaxLength = 10
        Me.txtLimitInputSize.Name = "txtLimitInputSize"
        Me.txtLimitInputSize.Size = New System.Drawing.Size(44, 22)
        Me.txtLimitInputSize.TabIndex = 23
        Me.txtLimitInputSize.Text = "65536"
        '
        'txtTextQualifier
        '
        Me.txtTextQualifier.Location = New System.Drawing.Point(140, 31)
        Me.txtTextQualifier.Name = "txtTextQualifier"
        Me.txtTextQualifier.Size = New System.Drawing.Size(44, 22)
        Me.txtTextQualifier.TabIndex = 21
        Me.txtTextQualifier.Text = """"
        '
        'DLProcessLogConsole
        '
        Me.DLProcessLogConsole.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DLProcessLogConsole.BackColor = System.Drawing.Color.Transparent
        Me.DLProcessLogConsole.ConsoleBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.DLProcessLogConsole.IncludeDate = False
        Me.DLProcessLogConsole.Location = New System.Drawing.Point(0, 0)
        Me.DLProcessLogConsole.loggerObject = Nothing
        Me.DLProcessLogConsole.loggerObjectExtra1 = Nothing
        Me.DLProcessLogConsole.loggerObjectExtra2 = Nothing
        Me.DLProcessLogConsole.Margin = New System.Windows.Forms.Padding(4)
        Me.DLProcessLogConsole.MaximumLines = 100000
        Me.DLProcessLogConsole.Name = "DLProcessLogConsole"
        Me.DLProcessLogConsole.PipeName = "\\.\pipe\dllogger"
        Me.DLProcessLogConsole.ScrollEnabled = True
        Me.DLProcessLogConsole.SeverityOutput = 30
        Me.DLProcessLogConsole.Size = New System.Drawing.Size(110, 87)
        Me.DLProcessLogConsole.TabIndex = 0
        '
        'TabControl1
        '
        Me.TabControl1.AllowDrop = True
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Font = New System.Drawing.Font("Segoe WP SemiLight", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.HotTrack = True
        Me.TabControl1.ImageList = Me.imgListTB
        Me.TabControl1.Location = New System.Drawing.Point(-8, 1)
        Me.TabControl1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1094, 740)
        Me.TabControl1.TabIndex = 23
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.txtBetaExpiredMainWindow)
        Me.TabPage1.Controls.Add(Me.btnDebug)
        Me.TabPage1.Controls.Add(Me.lblBetaExpiredMessage)
        Me.TabPage1.Controls.Add(Me.ContactLinks1)
        Me.TabPage1.Controls.Add(Me.WebBrowser1)
        Me.TabPage1.ImageIndex = 0
        Me.TabPage1.Location = New System.Drawing.Point(4, 39)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1086, 697)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Welcome"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'txtBetaExpiredMainWindow
        '
        Me.txtBetaExpiredMainWindow.ActiveGradientHighColor = System.Drawing.Color.White
        Me.txtBetaExpiredMainWindow.ActiveGradientLowColor = System.Drawing.Color.Silver
        Me.txtBetaExpiredMainWindow.ActiveOnClick = False
        Me.txtBetaExpiredMainWindow.AlphaMax = CType(255, Byte)
        Me.txtBetaExpiredMainWindow.AlphaMin = CType(200, Byte)
        Me.txtBetaExpiredMainWindow.AlphaToolTip = Nothing
        Me.txtBetaExpiredMainWindow.BackColor = System.Drawing.Color.Transparent
        Me.txtBetaExpiredMainWindow.BorderColor = New Ascend.BorderColor(System.Drawing.SystemColors.ActiveCaption)
        Me.txtBetaExpiredMainWindow.ButtonBorder = New Ascend.Border(1)
        Me.txtBetaExpiredMainWindow.ButtonFont = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBetaExpiredMainWindow.ButtonForeColor = System.Drawing.Color.Black
        Me.txtBetaExpiredMainWindow.ButtonForeColorHigh = System.Drawing.Color.Black
        Me.txtBetaExpiredMainWindow.Caption = "Trial has been expired. Please visit our web site in order to purchase ClipTable"
        Me.txtBetaExpiredMainWindow.CornerRadius = New Ascend.CornerRadius(8)
        Me.txtBetaExpiredMainWindow.debugReset = True
        Me.txtBetaExpiredMainWindow.DialogResult = System.Windows.Forms.DialogResult.None
        Me.txtBetaExpiredMainWindow.dynamicFontSize = False
        Me.txtBetaExpiredMainWindow.EnterActsLikeLeftClick = False
        Me.txtBetaExpiredMainWindow.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBetaExpiredMainWindow.GradientHighColor = System.Drawing.Color.White
        Me.txtBetaExpiredMainWindow.GradientLowColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtBetaExpiredMainWindow.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.txtBetaExpiredMainWindow.HighColorLumiance = 1.4!
        Me.txtBetaExpiredMainWindow.HighlightBorder = False
        Me.txtBetaExpiredMainWindow.HighlightGradientHighColor = System.Drawing.Color.White
        Me.txtBetaExpiredMainWindow.HighlightGradientLowColor = System.Drawing.Color.DodgerBlue
        Me.txtBetaExpiredMainWindow.Image = Nothing
        Me.txtBetaExpiredMainWindow.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtBetaExpiredMainWindow.ImageHighlight = Nothing
        Me.txtBetaExpiredMainWindow.ImageMakeHighlightBlue = False
        Me.txtBetaExpiredMainWindow.ImageMakeHighlightBright = False
        Me.txtBetaExpiredMainWindow.ImageMakeHighlightGreen = False
        Me.txtBetaExpiredMainWindow.ImageMakeHighlightRed = False
        Me.txtBetaExpiredMainWindow.ImageMakeHighlightYellow = False
        Me.txtBetaExpiredMainWindow.IsDynamicAnimationStep = True
        Me.txtBetaExpiredMainWindow.Location = New System.Drawing.Point(159, 12)
        Me.txtBetaExpiredMainWindow.LowColorLuminance = 1.3!
        Me.txtBetaExpiredMainWindow.Margin = New System.Windows.Forms.Padding(0)
        Me.txtBetaExpiredMainWindow.Name = "txtBetaExpiredMainWindow"
        Me.txtBetaExpiredMainWindow.RenderMode = Ascend.Windows.Forms.RenderMode.Solid
        Me.txtBetaExpiredMainWindow.ShowBorderOnHighlight = False
        Me.txtBetaExpiredMainWindow.Size = New System.Drawing.Size(565, 38)
        Me.txtBetaExpiredMainWindow.TabIndex = 3
        Me.txtBetaExpiredMainWindow.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.txtBetaExpiredMainWindow.Visible = False
        '
        'btnDebug
        '
        Me.btnDebug.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDebug.Location = New System.Drawing.Point(626, 6)
        Me.btnDebug.Name = "btnDebug"
        Me.btnDebug.Size = New System.Drawing.Size(45, 23)
        Me.btnDebug.TabIndex = 4
        Me.btnDebug.Text = "debug"
        Me.btnDebug.UseVisualStyleBackColor = True
        Me.btnDebug.Visible = False
        '
        'lblBetaExpiredMessage
        '
        Me.lblBetaExpiredMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBetaExpiredMessage.ForeColor = System.Drawing.Color.RoyalBlue
        Me.lblBetaExpiredMessage.Location = New System.Drawing.Point(14, 9)
        Me.lblBetaExpiredMessage.Name = "lblBetaExpiredMessage"
        Me.lblBetaExpiredMessage.Size = New System.Drawing.Size(894, 67)
        Me.lblBetaExpiredMessage.TabIndex = 7
        Me.lblBetaExpiredMessage.Text = "Note: This trial version will be expired soon. Please visit our homepage for more"& _
    " info"
        Me.lblBetaExpiredMessage.Visible = False
        '
        'WebBrowser1
        '
        Me.WebBrowser1.AllowWebBrowserDrop = False
        Me.WebBrowser1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.WebBrowser1.IsWebBrowserContextMenuEnabled = False
        Me.WebBrowser1.Location = New System.Drawing.Point(6, 6)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(1075, 678)
        Me.WebBrowser1.TabIndex = 1
        Me.WebBrowser1.Url = New System.Uri("about:blank", System.UriKind.Absolute)
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.PanelProcessLog)
        Me.TabPage2.Controls.Add(Me.LoadingCircle1)
        Me.TabPage2.Controls.Add(Me.btnCancelClipboardImport)
        Me.TabPage2.Controls.Add(Me.panelImportOptions)
        Me.TabPage2.Controls.Add(Me.lblImportTips)
        Me.TabPage2.Controls.Add(Me.DataGridView1)
        Me.TabPage2.Controls.Add(Me.Label15)
        Me.TabPage2.Controls.Add(Me.btnImport)
        Me.TabPage2.Controls.Add(Me.btnImportContextMenu)
        Me.TabPage2.Controls.Add(Me.btnImportOptions)
        Me.TabPage2.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage2.ImageIndex = 12
        Me.TabPage2.Location = New System.Drawing.Point(4, 39)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1086, 697)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Import Data"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'PanelProcessLog
        '
        Me.PanelProcessLog.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelProcessLog.Controls.Add(Me.DLProcessLogConsole)
        Me.PanelProcessLog.Font = New System.Drawing.Font("Calibri Light", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelProcessLog.Location = New System.Drawing.Point(605, 55)
        Me.PanelProcessLog.Name = "PanelProcessLog"
        Me.PanelProcessLog.Size = New System.Drawing.Size(110, 87)
        Me.PanelProcessLog.TabIndex = 25
        Me.PanelProcessLog.Visible = False
        '
        'lblImportTips
        '
        Me.lblImportTips.AutoSize = True
        Me.lblImportTips.Font = New System.Drawing.Font("Segoe UI Semibold", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblImportTips.ForeColor = System.Drawing.Color.RoyalBlue
        Me.lblImportTips.Location = New System.Drawing.Point(19, 5)
        Me.lblImportTips.Name = "lblImportTips"
        Me.lblImportTips.Size = New System.Drawing.Size(575, 13)
        Me.lblImportTips.TabIndex = 9
        Me.lblImportTips.Text = "Let the magic happen! Copy the desired data into your clipboard, then click the """& _
    "Import from Clipboard"" button"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowDrop = True
        Me.DataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.AutoExtendFieldSize = True
        Me.DataGridView1.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DataGridView1.ColumnColors = Nothing
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView1.ColumnValueColors = Nothing
        Me.DataGridView1.ContextMenuStrip = Me.cmDataGrid
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(75, Byte), Integer))
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridView1.GridColor = System.Drawing.SystemColors.ActiveCaption
        Me.DataGridView1.Location = New System.Drawing.Point(6, 55)
        Me.DataGridView1.Mylogger = Nothing
        Me.DataGridView1.Name = "DataGridView1"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(112, Byte), Integer), CType(CType(173, Byte), Integer))
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridView1.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ShowEditingIcon = False
        Me.DataGridView1.ShowRowNumber = False
        Me.DataGridView1.Size = New System.Drawing.Size(1074, 597)
        Me.DataGridView1.TabIndex = 8
        Me.DataGridView1.WR = Nothing
        '
        'cmDataGrid
        '
        Me.cmDataGrid.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SortAscendingToolStripMenuItem, Me.SortDescendingToolStripMenuItem, Me.RenameColumnToolStripMenuItem, Me.ToolStripMenuItem1, Me.RemoveSelectedRowToolStripMenuItem, Me.ConvertSelectedColumnToStringToolStripMenuItem, Me.ToolStripMenuItem3, Me.ReAnalyzeCurrentGridDataToolStripMenuItem1})
        Me.cmDataGrid.Name = "cmDataGrid"
        Me.cmDataGrid.Size = New System.Drawing.Size(255, 164)
        '
        'SortAscendingToolStripMenuItem
        '
        Me.SortAscendingToolStripMenuItem.Image = My.Resources.Resources._1335882575_gtk_sort_descending
        Me.SortAscendingToolStripMenuItem.Name = "SortAscendingToolStripMenuItem"
        Me.SortAscendingToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
        Me.SortAscendingToolStripMenuItem.Text = "Sort Ascending"
        '
        'SortDescendingToolStripMenuItem
        '
        Me.SortDescendingToolStripMenuItem.Image = My.Resources.Resources.sort_1335882577_view_sort_ascending
        Me.SortDescendingToolStripMenuItem.Name = "SortDescendingToolStripMenuItem"
        Me.SortDescendingToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
        Me.SortDescendingToolStripMenuItem.Text = "Sort Descending"
        '
        'RenameColumnToolStripMenuItem
        '
        Me.RenameColumnToolStripMenuItem.Image = My.Resources.Resources._1339602533_textfield_rename
        Me.RenameColumnToolStripMenuItem.Name = "RenameColumnToolStripMenuItem"
        Me.RenameColumnToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
        Me.RenameColumnToolStripMenuItem.Text = "Rename Column"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Image = My.Resources.Resources._1339677863_stock_delete_column
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(254, 22)
        Me.ToolStripMenuItem1.Text = "Remove Selected Column/s"
        '
        'RemoveSelectedRowToolStripMenuItem
        '
        Me.RemoveSelectedRowToolStripMenuItem.Image = My.Resources.Resources._1339677852_stock_delete_row
        Me.RemoveSelectedRowToolStripMenuItem.Name = "RemoveSelectedRowToolStripMenuItem"
        Me.RemoveSelectedRowToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
        Me.RemoveSelectedRowToolStripMenuItem.Text = "Remove Selected Row/s"
        '
        'ConvertSelectedColumnToStringToolStripMenuItem
        '
        Me.ConvertSelectedColumnToStringToolStripMenuItem.Image = My.Resources.Resources._1349879890_readme
        Me.ConvertSelectedColumnToStringToolStripMenuItem.Name = "ConvertSelectedColumnToStringToolStripMenuItem"
        Me.ConvertSelectedColumnToStringToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
        Me.ConvertSelectedColumnToStringToolStripMenuItem.Text = "Convert selected column to String"
        Me.ConvertSelectedColumnToStringToolStripMenuItem.ToolTipText = "Change the column's datatype to String (NVARCHAR)"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(251, 6)
        '
        'ReAnalyzeCurrentGridDataToolStripMenuItem1
        '
        Me.ReAnalyzeCurrentGridDataToolStripMenuItem1.Image = My.Resources.Resources._1339658135_applications_education
        Me.ReAnalyzeCurrentGridDataToolStripMenuItem1.Name = "ReAnalyzeCurrentGridDataToolStripMenuItem1"
        Me.ReAnalyzeCurrentGridDataToolStripMenuItem1.Size = New System.Drawing.Size(254, 22)
        Me.ReAnalyzeCurrentGridDataToolStripMenuItem1.Text = "Re-Analyze current Grid data"
        '
        'btnImportOptions
        '
        Me.btnImportOptions.ActiveGradientHighColor = System.Drawing.Color.White
        Me.btnImportOptions.ActiveGradientLowColor = System.Drawing.Color.Silver
        Me.btnImportOptions.ActiveOnClick = True
        Me.btnImportOptions.AlphaMax = CType(255, Byte)
        Me.btnImportOptions.AlphaMin = CType(200, Byte)
        Me.btnImportOptions.AlphaToolTip = "Advanced import options"
        Me.btnImportOptions.BackColor = System.Drawing.Color.Transparent
        Me.btnImportOptions.BorderColor = New Ascend.BorderColor(System.Drawing.SystemColors.ActiveCaption)
        Me.btnImportOptions.ButtonBorder = New Ascend.Border(2)
        Me.btnImportOptions.ButtonFont = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImportOptions.ButtonForeColor = System.Drawing.Color.Black
        Me.btnImportOptions.ButtonForeColorHigh = System.Drawing.Color.Black
        Me.btnImportOptions.Caption = "Advanced Options"
        Me.btnImportOptions.CornerRadius = New Ascend.CornerRadius(8)
        Me.btnImportOptions.debugReset = True
        Me.btnImportOptions.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnImportOptions.dynamicFontSize = False
        Me.btnImportOptions.EnterActsLikeLeftClick = True
        Me.btnImportOptions.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImportOptions.GradientHighColor = System.Drawing.Color.White
        Me.btnImportOptions.GradientLowColor = System.Drawing.Color.LightGray
        Me.btnImportOptions.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnImportOptions.HighColorLumiance = 1.4!
        Me.btnImportOptions.HighlightBorder = False
        Me.btnImportOptions.HighlightGradientHighColor = System.Drawing.Color.White
        Me.btnImportOptions.HighlightGradientLowColor = System.Drawing.Color.LightBlue
        Me.btnImportOptions.Image = My.Resources.Resources.configure16
        Me.btnImportOptions.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnImportOptions.ImageHighlight = Nothing
        Me.btnImportOptions.ImageMakeHighlightBlue = False
        Me.btnImportOptions.ImageMakeHighlightBright = False
        Me.btnImportOptions.ImageMakeHighlightGreen = False
        Me.btnImportOptions.ImageMakeHighlightRed = False
        Me.btnImportOptions.ImageMakeHighlightYellow = False
        Me.btnImportOptions.IsDynamicAnimationStep = True
        Me.btnImportOptions.Location = New System.Drawing.Point(234, 20)
        Me.btnImportOptions.LowColorLuminance = 1.3!
        Me.btnImportOptions.Margin = New System.Windows.Forms.Padding(0)
        Me.btnImportOptions.Name = "btnImportOptions"
        Me.btnImportOptions.RenderMode = Ascend.Windows.Forms.RenderMode.SolidGradient
        Me.btnImportOptions.ShowBorderOnHighlight = False
        Me.btnImportOptions.Size = New System.Drawing.Size(174, 29)
        Me.btnImportOptions.TabIndex = 12
        Me.btnImportOptions.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage3.Controls.Add(Me.DlAlphaButton1)
        Me.TabPage3.Controls.Add(Me.lblLastConnectionStatus)
        Me.TabPage3.Controls.Add(Me.Label4)
        Me.TabPage3.Controls.Add(Me.gbTableOptions)
        Me.TabPage3.Controls.Add(Me.DlsqlAuthDialog1)
        Me.TabPage3.Controls.Add(Me.btnRepositoryHelp)
        Me.TabPage3.ImageIndex = 9
        Me.TabPage3.Location = New System.Drawing.Point(4, 39)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(1086, 697)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Target Server & Table setup"
        '
        'lblLastConnectionStatus
        '
        Me.lblLastConnectionStatus.AutoSize = True
        Me.lblLastConnectionStatus.Font = New System.Drawing.Font("Segoe UI Light", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLastConnectionStatus.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblLastConnectionStatus.Location = New System.Drawing.Point(343, 259)
        Me.lblLastConnectionStatus.Name = "lblLastConnectionStatus"
        Me.lblLastConnectionStatus.Size = New System.Drawing.Size(37, 21)
        Me.lblLastConnectionStatus.TabIndex = 8
        Me.lblLastConnectionStatus.Text = "N/A"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI Light", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(175, 259)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(167, 21)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Last Connection Status:"
        '
        'gbTableOptions
        '
        Me.gbTableOptions.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbTableOptions.Controls.Add(Me.GroupBox2)
        Me.gbTableOptions.Controls.Add(Me.cboOutputTable)
        Me.gbTableOptions.Controls.Add(Me.Label3)
        Me.gbTableOptions.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbTableOptions.Location = New System.Drawing.Point(9, 297)
        Me.gbTableOptions.Name = "gbTableOptions"
        Me.gbTableOptions.Size = New System.Drawing.Size(110, 87)
        Me.gbTableOptions.TabIndex = 5
        Me.gbTableOptions.TabStop = False
        Me.gbTableOptions.Text = "Table Options"
        '
        'btnRepositoryHelp
        '
        Me.btnRepositoryHelp.ActiveGradientHighColor = System.Drawing.Color.White
        Me.btnRepositoryHelp.ActiveGradientLowColor = System.Drawing.Color.Silver
        Me.btnRepositoryHelp.ActiveOnClick = False
        Me.btnRepositoryHelp.AlphaMax = CType(200, Byte)
        Me.btnRepositoryHelp.AlphaMin = CType(50, Byte)
        Me.btnRepositoryHelp.AlphaToolTip = "What is this?"
        Me.btnRepositoryHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRepositoryHelp.BackColor = System.Drawing.Color.Transparent
        Me.btnRepositoryHelp.BorderColor = New Ascend.BorderColor(System.Drawing.SystemColors.ActiveCaption)
        Me.btnRepositoryHelp.ButtonBorder = New Ascend.Border(1)
        Me.btnRepositoryHelp.ButtonFont = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRepositoryHelp.ButtonForeColor = System.Drawing.Color.Black
        Me.btnRepositoryHelp.ButtonForeColorHigh = System.Drawing.Color.Black
        Me.btnRepositoryHelp.Caption = ""
        Me.btnRepositoryHelp.CornerRadius = New Ascend.CornerRadius(8)
        Me.btnRepositoryHelp.debugReset = True
        Me.btnRepositoryHelp.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnRepositoryHelp.dynamicFontSize = False
        Me.btnRepositoryHelp.EnterActsLikeLeftClick = True
        Me.btnRepositoryHelp.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRepositoryHelp.GradientHighColor = System.Drawing.Color.White
        Me.btnRepositoryHelp.GradientLowColor = System.Drawing.Color.DodgerBlue
        Me.btnRepositoryHelp.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnRepositoryHelp.HighColorLumiance = 1.4!
        Me.btnRepositoryHelp.HighlightBorder = False
        Me.btnRepositoryHelp.HighlightGradientHighColor = System.Drawing.Color.White
        Me.btnRepositoryHelp.HighlightGradientLowColor = System.Drawing.Color.DodgerBlue
        Me.btnRepositoryHelp.Image = My.Resources.Resources.questionmark_48
        Me.btnRepositoryHelp.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnRepositoryHelp.ImageHighlight = Nothing
        Me.btnRepositoryHelp.ImageMakeHighlightBlue = False
        Me.btnRepositoryHelp.ImageMakeHighlightBright = False
        Me.btnRepositoryHelp.ImageMakeHighlightGreen = False
        Me.btnRepositoryHelp.ImageMakeHighlightRed = False
        Me.btnRepositoryHelp.ImageMakeHighlightYellow = False
        Me.btnRepositoryHelp.IsDynamicAnimationStep = True
        Me.btnRepositoryHelp.Location = New System.Drawing.Point(-2139, 21)
        Me.btnRepositoryHelp.LowColorLuminance = 1.3!
        Me.btnRepositoryHelp.Margin = New System.Windows.Forms.Padding(0)
        Me.btnRepositoryHelp.Name = "btnRepositoryHelp"
        Me.btnRepositoryHelp.RenderMode = Ascend.Windows.Forms.RenderMode.Solid
        Me.btnRepositoryHelp.ShowBorderOnHighlight = False
        Me.btnRepositoryHelp.Size = New System.Drawing.Size(50, 49)
        Me.btnRepositoryHelp.TabIndex = 6
        Me.btnRepositoryHelp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnNext
        '
        Me.btnNext.ActiveGradientHighColor = System.Drawing.Color.DeepSkyBlue
        Me.btnNext.ActiveGradientLowColor = System.Drawing.Color.White
        Me.btnNext.ActiveOnClick = False
        Me.btnNext.AlphaMax = CType(255, Byte)
        Me.btnNext.AlphaMin = CType(100, Byte)
        Me.btnNext.AlphaToolTip = Nothing
        Me.btnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNext.BackColor = System.Drawing.Color.Transparent
        Me.btnNext.BorderColor = New Ascend.BorderColor(System.Drawing.SystemColors.ActiveCaption)
        Me.btnNext.ButtonBorder = New Ascend.Border(0)
        Me.btnNext.ButtonFont = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNext.ButtonForeColor = System.Drawing.Color.DarkGreen
        Me.btnNext.ButtonForeColorHigh = System.Drawing.Color.Black
        Me.btnNext.Caption = "Next"
        Me.btnNext.CornerRadius = New Ascend.CornerRadius(0, 10, 0, 10)
        Me.btnNext.debugReset = True
        Me.btnNext.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnNext.dynamicFontSize = False
        Me.btnNext.EnterActsLikeLeftClick = True
        Me.btnNext.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNext.GradientHighColor = System.Drawing.Color.Lime
        Me.btnNext.GradientLowColor = System.Drawing.Color.Transparent
        Me.btnNext.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.btnNext.HighColorLumiance = 1.4!
        Me.btnNext.HighlightBorder = False
        Me.btnNext.HighlightGradientHighColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnNext.HighlightGradientLowColor = System.Drawing.Color.Transparent
        Me.btnNext.Image = My.Resources.Resources._1330964578_next
        Me.btnNext.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnNext.ImageHighlight = Nothing
        Me.btnNext.ImageMakeHighlightBlue = False
        Me.btnNext.ImageMakeHighlightBright = False
        Me.btnNext.ImageMakeHighlightGreen = False
        Me.btnNext.ImageMakeHighlightRed = False
        Me.btnNext.ImageMakeHighlightYellow = False
        Me.btnNext.IsDynamicAnimationStep = True
        Me.btnNext.IsTextColorAnimationEnabled = True
        Me.btnNext.Location = New System.Drawing.Point(1006, 698)
        Me.btnNext.LowColorLuminance = 1.3!
        Me.btnNext.Margin = New System.Windows.Forms.Padding(0)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.RenderMode = Ascend.Windows.Forms.RenderMode.Solid
        Me.btnNext.ShowBorderOnHighlight = False
        Me.btnNext.ShowDisabledBackgroundColor = False
        Me.btnNext.Size = New System.Drawing.Size(80, 21)
        Me.btnNext.TabIndex = 26
        Me.btnNext.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnPrev
        '
        Me.btnPrev.ActiveGradientHighColor = System.Drawing.Color.White
        Me.btnPrev.ActiveGradientLowColor = System.Drawing.Color.DeepSkyBlue
        Me.btnPrev.ActiveOnClick = False
        Me.btnPrev.AlphaMax = CType(255, Byte)
        Me.btnPrev.AlphaMin = CType(100, Byte)
        Me.btnPrev.AlphaToolTip = Nothing
        Me.btnPrev.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrev.BackColor = System.Drawing.Color.Transparent
        Me.btnPrev.BorderColor = New Ascend.BorderColor(System.Drawing.SystemColors.ActiveCaption)
        Me.btnPrev.ButtonBorder = New Ascend.Border(0)
        Me.btnPrev.ButtonFont = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrev.ButtonForeColor = System.Drawing.Color.DarkGreen
        Me.btnPrev.ButtonForeColorHigh = System.Drawing.Color.Black
        Me.btnPrev.Caption = "Back"
        Me.btnPrev.CornerRadius = New Ascend.CornerRadius(10, 0, 10, 0)
        Me.btnPrev.debugReset = True
        Me.btnPrev.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnPrev.dynamicFontSize = False
        Me.btnPrev.EnterActsLikeLeftClick = True
        Me.btnPrev.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrev.GradientHighColor = System.Drawing.Color.Transparent
        Me.btnPrev.GradientLowColor = System.Drawing.Color.Lime
        Me.btnPrev.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.btnPrev.HighColorLumiance = 1.4!
        Me.btnPrev.HighlightBorder = False
        Me.btnPrev.HighlightGradientHighColor = System.Drawing.Color.White
        Me.btnPrev.HighlightGradientLowColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnPrev.Image = My.Resources.Resources._1330964585_previous
        Me.btnPrev.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPrev.ImageHighlight = Nothing
        Me.btnPrev.ImageMakeHighlightBlue = False
        Me.btnPrev.ImageMakeHighlightBright = False
        Me.btnPrev.ImageMakeHighlightGreen = False
        Me.btnPrev.ImageMakeHighlightRed = False
        Me.btnPrev.ImageMakeHighlightYellow = False
        Me.btnPrev.IsDynamicAnimationStep = True
        Me.btnPrev.IsTextColorAnimationEnabled = True
        Me.btnPrev.Location = New System.Drawing.Point(927, 698)
        Me.btnPrev.LowColorLuminance = 1.3!
        Me.btnPrev.Margin = New System.Windows.Forms.Padding(0)
        Me.btnPrev.Name = "btnPrev"
        Me.btnPrev.RenderMode = Ascend.Windows.Forms.RenderMode.Solid
        Me.btnPrev.ShowBorderOnHighlight = False
        Me.btnPrev.ShowDisabledBackgroundColor = False
        Me.btnPrev.Size = New System.Drawing.Size(80, 21)
        Me.btnPrev.TabIndex = 27
        Me.btnPrev.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnAbout
        '
        Me.btnAbout.ActiveGradientHighColor = System.Drawing.Color.White
        Me.btnAbout.ActiveGradientLowColor = System.Drawing.Color.Silver
        Me.btnAbout.ActiveOnClick = False
        Me.btnAbout.AlphaMax = CType(255, Byte)
        Me.btnAbout.AlphaMin = CType(100, Byte)
        Me.btnAbout.AlphaToolTip = "Info / About ClipTable"
        Me.btnAbout.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAbout.BackColor = System.Drawing.SystemColors.Window
        Me.btnAbout.BorderColor = New Ascend.BorderColor(System.Drawing.SystemColors.ActiveCaption)
        Me.btnAbout.ButtonBorder = New Ascend.Border(1)
        Me.btnAbout.ButtonFont = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAbout.ButtonForeColor = System.Drawing.Color.Black
        Me.btnAbout.ButtonForeColorHigh = System.Drawing.Color.Black
        Me.btnAbout.Caption = "About"
        Me.btnAbout.CornerRadius = New Ascend.CornerRadius(16)
        Me.btnAbout.debugReset = True
        Me.btnAbout.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnAbout.dynamicFontSize = False
        Me.btnAbout.EnterActsLikeLeftClick = True
        Me.btnAbout.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAbout.GradientHighColor = System.Drawing.Color.White
        Me.btnAbout.GradientLowColor = System.Drawing.Color.DodgerBlue
        Me.btnAbout.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnAbout.HighColorLumiance = 1.4!
        Me.btnAbout.HighlightBorder = False
        Me.btnAbout.HighlightGradientHighColor = System.Drawing.Color.DodgerBlue
        Me.btnAbout.HighlightGradientLowColor = System.Drawing.Color.White
        Me.btnAbout.Image = My.Resources.Resources._1330964527_Information
        Me.btnAbout.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAbout.ImageHighlight = Nothing
        Me.btnAbout.ImageMakeHighlightBlue = False
        Me.btnAbout.ImageMakeHighlightBright = False
        Me.btnAbout.ImageMakeHighlightGreen = False
        Me.btnAbout.ImageMakeHighlightRed = False
        Me.btnAbout.ImageMakeHighlightYellow = False
        Me.btnAbout.IsDynamicAnimationStep = True
        Me.btnAbout.Location = New System.Drawing.Point(1036, 1)
        Me.btnAbout.LowColorLuminance = 1.3!
        Me.btnAbout.Margin = New System.Windows.Forms.Padding(0)
        Me.btnAbout.Name = "btnAbout"
        Me.btnAbout.RenderMode = Ascend.Windows.Forms.RenderMode.Solid
        Me.btnAbout.ShowBorderOnHighlight = False
        Me.btnAbout.Size = New System.Drawing.Size(76, 36)
        Me.btnAbout.TabIndex = 28
        Me.btnAbout.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '__Form3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1098, 741)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnPrev)
        Me.Controls.Add(Me.btnAbout)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Name = "__Form3"
        Me.Text = "__Form3"
        Me.fpWizardReview.ResumeLayout(False)
        Me.fpWizardReview.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.cMenuRepositoryExtender.ResumeLayout(False)
        Me.cMenuExecuteOptions.ResumeLayout(False)
        Me.cMenuImportOptions.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.panelImportOptions.ResumeLayout(False)
        Me.panelImportOptions.PerformLayout()
        Me.PanelFixedColNumber.ResumeLayout(False)
        Me.PanelFixedColNumber.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.PanelProcessLog.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmDataGrid.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.gbTableOptions.ResumeLayout(False)
        Me.gbTableOptions.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
