Partial Class frmMainScreen
    Inherits System.Windows.Forms.Form

    Friend WithEvents bgBetaChecker As System.ComponentModel.BackgroundWorker
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents cmDataGrid As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContactLinks1 As QuadeLio
    Friend WithEvents txtManualColumnDelimiter As System.Windows.Forms.TextBox
    Friend WithEvents chkManualColumnDelimiter As System.Windows.Forms.CheckBox
    Friend WithEvents chkStringIsXML As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents SortAscendingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SortDescendingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chktreatEmptyStringAsNull As System.Windows.Forms.CheckBox
    Friend WithEvents lblPleaseReimport As System.Windows.Forms.Label
    Friend WithEvents chkRemoveSpecialCharsFromFieldName As System.Windows.Forms.CheckBox
    Friend WithEvents btnImportContextMenu As DLAlphaButton
    Friend WithEvents cMenuImportOptions As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ImportFromClipboardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportFromFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImportOptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtBetaExpiredMainWindow As DLAlphaButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkAppendTable As System.Windows.Forms.RadioButton
    Friend WithEvents chkTruncateTable As System.Windows.Forms.RadioButton
    Friend WithEvents chkDropTable As System.Windows.Forms.RadioButton
    Friend WithEvents txtManualColumnDelimiterHex As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkFixedColNumberEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents PanelFixedColNumber As System.Windows.Forms.Panel
    Friend WithEvents txtFixedColNumberValue As System.Windows.Forms.TextBox
    Friend WithEvents chkFixedColNumberAutoCalculateFalse As System.Windows.Forms.RadioButton
    Friend WithEvents chkFixedColNumberAutoCalculate As System.Windows.Forms.RadioButton
    Friend WithEvents chkAutomaticallyDetectXMLString As System.Windows.Forms.CheckBox
    Friend WithEvents btnChangeDestinationTableName As DLAlphaButton
    Friend WithEvents RenameColumnToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveSelectedRowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReAnalyzeCurrentGridDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReAnalyzeCurrentGridDataToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnDebug As System.Windows.Forms.Button
    Friend WithEvents fpWizardReview As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label8 As System.Windows.Forms.Label
End Class
