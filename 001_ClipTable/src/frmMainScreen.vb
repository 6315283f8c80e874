Imports GalteZa.Common

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmMainScreen
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents chkManualRowDelimiter As CheckBox
    Friend WithEvents lblTableCreationDisabledMessage As Label
    Friend WithEvents chkRemovePartialLine As CheckBox

    ''' <summary>
    ''' These public fields can be set by any code holding the form and are not validated here.
    ''' Until assigned they hold False, 0, False and Nothing, so readers of CheckString must allow
    ''' for Nothing.
    ''' </summary>
    Public IsTrialExpired As Boolean
    Public TrialExpiresInDays As Integer
    Public IsNewVersionAvailable As Boolean

    Dim ImportTips As List(Of String)

    ''' <summary>
    ''' This starts at 0 and is not tied to the size of ImportTips here. Any code that indexes
    ''' ImportTips with it must keep it below the list's Count.
    ''' </summary>
    Private ImportTipsCurrent As Integer

End Class
