' Trial-notice dialog: its buttons close it, open the purchase page then close, open the homepage
' link, start a prefilled support email, or launch Register.exe through RunAsAdministrator.
Imports System.Windows.Forms

Public Class frmTrialMessage

    Private Sub DlAlphaButton2_ButtonClick(sender As Object, e As MouseEventArgs) Handles DlAlphaButton2.ButtonClick

        Close()

    End Sub

    Private Sub DlAlphaButton1_ButtonClick(sender As Object, e As MouseEventArgs) Handles DlAlphaButton1.ButtonClick

        Process.Start("http://www.galteza.com/purchase")

        Close()

    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkHomepage.LinkClicked

        ' The label's displayed text is used as the address, so editing that text changes where
        ' the link goes.
        Process.Start(LinkHomepage.Text)

    End Sub

    Private Sub DlAlphaButtonExtendTrialRequest_ButtonClick(sender As Object,
                                                            e As MouseEventArgs) Handles _
DlAlphaButtonExtendTrialRequest.ButtonClick

        'Open mail to self message
        Process.Start("mailto:support@galteza.com?subject=ClipTable%20Extended%20Trial%20Request")

    End Sub

    Private Sub DlAlphaButtonRegister_ButtonClick(sender As Object, e As MouseEventArgs) Handles _
DlAlphaButtonRegister.ButtonClick

        ' Register.exe must sit in the application's startup folder.
        RunAsAdministrator(Application.StartupPath & "\Register.exe")

    End Sub

End Class
