' Keeps the manual row and column delimiter inputs consistent with their checkboxes and hex
' fields, reacting to user events on the form. Typing in the row hex box rewrites the plain row
' delimiter from the hex text, and each checkbox switches its own pair of text and hex boxes.
Imports ClipTable.GalteZa.Common
Imports GalteZa.ClipDataEngine

Partial Public Class frmMainScreen
    Inherits System.Windows.Forms.Form

#Region "Declarations"
#End Region

#Region "Escape Sequences"

    ''' <summary>
    ''' This runs on every key release, so partly typed hex leaves the plain delimiter box as it was
    ''' until the text passes the check.
    ''' </summary>
    Private Sub txtManualRowDelimiterHex_KeyUp(sender As Object, e As KeyEventArgs) Handles txtManualRowDelimiterHex.KeyUp
        If CF.isValidHexString(txtManualRowDelimiterHex.Text) Then
            txtManualRowDelimiter.Text = CF.HexToString(txtManualRowDelimiterHex.Text)
        End If
    End Sub

    Private Sub chkManualColumnDelimiter_CheckedChanged(sender As Object, e As EventArgs) Handles chkManualColumnDelimiter.CheckedChanged
        ' The text box and its hex box both follow the checkbox, so neither can be edited while
        ' the manual delimiter is off.
        Dim lBool As Boolean = chkManualColumnDelimiter.Checked
        txtManualColumnDelimiter.Enabled = lBool
        txtManualColumnDelimiterHex.Enabled = lBool
    End Sub

    Private Sub chkManualRowDelimiter_CheckedChanged(sender As Object, e As EventArgs) Handles chkManualRowDelimiter.CheckedChanged
        Dim lBool As Boolean = chkManualRowDelimiter.Checked
        txtManualRowDelimiter.Enabled = lBool
        txtManualRowDelimiterHex.Enabled = lBool
    End Sub
#End Region

    ''' <summary>
    ''' Opens the purchase page with the shell's default handler when the banner's button is
    ''' clicked.
    ''' </summary>
    Private Sub txtBetaExpiredMainWindow_ButtonClick(sender As Object, e As MouseEventArgs) Handles txtBetaExpiredMainWindow.ButtonClick
        Process.Start("http://www.vendor.example/purchase")
    End Sub

    ''' <summary>
    ''' Takes the same parameters and returns a Boolean like the framework's certificate validation
    ''' callback.
    ''' </summary>
    Public Delegate Function RemoteCertificateValidationCallback(ByVal sender As Object, ByVal certificate As System.Security.Cryptography.X509Certificates.X509Certificate, ByVal chain As System.Security.Cryptography.X509Certificates.X509Chain, ByVal sslPolicyErrors As System.Net.Security.SslPolicyErrors) As Boolean

End Class
