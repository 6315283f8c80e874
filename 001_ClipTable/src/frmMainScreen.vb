Imports ClipTable.GalteZa.Common

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmMainScreen
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods of this partial class handle its events with Handles clauses, and
    ''' Friend makes it reachable anywhere in the assembly.
    ''' </summary>
    Friend WithEvents chkManualRowDelimiter As CheckBox
    Friend WithEvents lblTableCreationDisabledMessage As Label
    Friend WithEvents chkRemovePartialLine As CheckBox

End Class
