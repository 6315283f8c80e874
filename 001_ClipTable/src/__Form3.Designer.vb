<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class __Form3
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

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

    Friend WithEvents chkDropTable As System.Windows.Forms.RadioButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnGoGoGo_Options As DLAlphaButton
    Friend WithEvents btnGoGoGo As DLAlphaButton
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents fpWizardReview As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblSummaryCreate As System.Windows.Forms.LinkLabel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblSummaryTableName As System.Windows.Forms.LinkLabel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblSummaryServer As System.Windows.Forms.LinkLabel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lblSummaryDatabase As System.Windows.Forms.LinkLabel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblSummaryRows As System.Windows.Forms.LinkLabel
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblSummaryDataSize As System.Windows.Forms.LinkLabel
    Friend WithEvents pbCreateTable As System.Windows.Forms.ProgressBar
    Friend WithEvents GoLoadingCircle As MRG.Controls.UI.LoadingCircle
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnNext As DLAlphaButton
    Friend WithEvents chkTruncateTable As System.Windows.Forms.RadioButton
    Friend WithEvents chkAppendTable As System.Windows.Forms.RadioButton
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents btnCancelCreateTable As DLAlphaButton
    Friend WithEvents btnChangeDestinationTableName As DLAlphaButton
    Friend WithEvents DlsqlEditor1 As DLSQLEditor
    Friend WithEvents cboOutputTable As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DlsqlAuthDialog1 As DLSQLAuthDialog
    Friend WithEvents chkCreateIdentity As System.Windows.Forms.CheckBox
    Friend WithEvents btnRepositoryHelp As DLAlphaButton
    Friend WithEvents btnPrev As DLAlphaButton
    Friend WithEvents btnAbout As DLAlphaButton
    Friend WithEvents TimerTipsScroll As System.Windows.Forms.Timer
    Friend WithEvents TimerContactUsFadeIn As System.Windows.Forms.Timer
    Friend WithEvents TimerFadeInEffect As System.Windows.Forms.Timer
    Friend WithEvents AndAnotherSubMenuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TheSubMenuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OneWithSubMenuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OneWithImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ThisIsClipTableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cMenuRepositoryExtender As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents GenerateBCPINCommandToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GenerateBULKINSERTStatementToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GenerateINSERTStatementsOnlyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cMenuExecuteOptions As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ImportOptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ReAnalyzeCurrentGridDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportFromFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportFromClipboardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cMenuImportOptions As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents bgBetaChecker As System.ComponentModel.BackgroundWorker
    Friend WithEvents btnImport As DLAlphaButton
    Friend WithEvents chkIgnoreSerialDelimiterAppearance As System.Windows.Forms.CheckBox
    Friend WithEvents btnShowImportLog As DLAlphaButton
    Friend WithEvents chkAutomaticallyDetectXMLString As System.Windows.Forms.CheckBox
    Friend WithEvents chkFixedColNumberEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents chkStringIsXML As System.Windows.Forms.CheckBox
    Friend WithEvents chkRemoveSpecialCharsFromFieldName As System.Windows.Forms.CheckBox
    Friend WithEvents chktreatEmptyStringAsNull As System.Windows.Forms.CheckBox
    Friend WithEvents chkManualColumnDelimiter As System.Windows.Forms.CheckBox
    Friend WithEvents chkEliminateCommaSeparatorInNumbers As System.Windows.Forms.CheckBox
    Friend WithEvents chkTreatNullAsDbNull As System.Windows.Forms.CheckBox
    Friend WithEvents chkEliminateQuotedIdentifiers As System.Windows.Forms.CheckBox
    Friend WithEvents chkLimitInputSize As System.Windows.Forms.CheckBox
    Friend WithEvents chkTextQualifier As System.Windows.Forms.CheckBox
    Friend WithEvents chkHeaders As System.Windows.Forms.CheckBox
    Friend WithEvents ContactLinks1 As QuadeLio
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents btnImportContextMenu As DLAlphaButton
    Friend WithEvents DlAlphaButton1 As DLAlphaButton
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents txtStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents imgListTB As System.Windows.Forms.ImageList
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtFixedColNumberValue As System.Windows.Forms.TextBox
    Friend WithEvents chkFixedColNumberAutoCalculateFalse As System.Windows.Forms.RadioButton
    Friend WithEvents chkFixedColNumberAutoCalculate As System.Windows.Forms.RadioButton
    Friend WithEvents LoadingCircle1 As MRG.Controls.UI.LoadingCircle
    Friend WithEvents btnCancelClipboardImport As DLAlphaButton
    Friend WithEvents panelImportOptions As System.Windows.Forms.Panel
    Friend WithEvents PanelFixedColNumber As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtManualColumnDelimiterHex As System.Windows.Forms.TextBox
    Friend WithEvents lblPleaseReimport As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtManualColumnDelimiter As System.Windows.Forms.TextBox
    Friend WithEvents btnImportOptionsApply As DLAlphaButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtLimitInputSize As System.Windows.Forms.TextBox
    Friend WithEvents txtTextQualifier As System.Windows.Forms.TextBox
    Friend WithEvents DLProcessLogConsole As DLDebugConsole
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents txtBetaExpiredMainWindow As DLAlphaButton
    Friend WithEvents btnDebug As System.Windows.Forms.Button
    Friend WithEvents lblBetaExpiredMessage As System.Windows.Forms.Label
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents PanelProcessLog As System.Windows.Forms.Panel
    Friend WithEvents lblImportTips As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As GalteZaUC.UserControls.DLDataGridViewExtender
    Friend WithEvents cmDataGrid As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SortAscendingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SortDescendingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RenameColumnToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveSelectedRowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConvertSelectedColumnToStringToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ReAnalyzeCurrentGridDataToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnImportOptions As DLAlphaButton
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents lblLastConnectionStatus As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents gbTableOptions As System.Windows.Forms.GroupBox
End Class
