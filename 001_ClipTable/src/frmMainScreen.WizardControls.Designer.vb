Partial Class frmMainScreen
    Inherits System.Windows.Forms.Form

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents DataGridView1 As GalteZaUC.UserControls.DLDataGridViewExtender
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents btnNext As DLAlphaButton
    Friend WithEvents btnPrev As DLAlphaButton
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents imgListTB As System.Windows.Forms.ImageList
    Friend WithEvents lblImportTips As System.Windows.Forms.Label
    Friend WithEvents btnImport As DLAlphaButton
    Friend WithEvents btnImportOptions As DLAlphaButton
    Friend WithEvents panelImportOptions As System.Windows.Forms.Panel
    Friend WithEvents chkHeaders As System.Windows.Forms.CheckBox
    Friend WithEvents txtTextQualifier As System.Windows.Forms.TextBox
    Friend WithEvents chkTextQualifier As System.Windows.Forms.CheckBox
    Friend WithEvents txtLimitInputSize As System.Windows.Forms.TextBox
    Friend WithEvents chkLimitInputSize As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkEliminateQuotedIdentifiers As System.Windows.Forms.CheckBox
    Friend WithEvents chkTreatNullAsDbNull As System.Windows.Forms.CheckBox
    Friend WithEvents DlsqlAuthDialog1 As DLSQLAuthDialog
    Friend WithEvents gbTableOptions As System.Windows.Forms.GroupBox
    Friend WithEvents chkCreateIdentity As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboOutputTable As System.Windows.Forms.ComboBox
    Friend WithEvents btnImportOptionsApply As DLAlphaButton
    Friend WithEvents btnRepositoryHelp As DLAlphaButton
    Friend WithEvents btnGoGoGo As DLAlphaButton
    Friend WithEvents lblLastConnectionStatus As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnAbout As DLAlphaButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents DlsqlEditorCreateTableScript As DLSQLEditor
    Friend WithEvents txtStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents chkEliminateCommaSeparatorInNumbers As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents GoLoadingCircle As MRG.Controls.UI.LoadingCircle

End Class
