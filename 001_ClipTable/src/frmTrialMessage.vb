Imports System.Windows.Forms

Public Class frmTrialMessage

    ''' <summary>
    ''' Where no browser or mail program is installed Process.Start throws; the failure is logged
    ''' and the window stays open.
    ''' </summary>
    Private Sub StartHarmlessly(ByVal target As String)
        Try
            Process.Start(target)
        Catch ex As Exception
            ReportError(ex, "frmTrialMessage " & target, GalteZa.DLLogger.LogSeverity_Enum.LogSeverity_Warning)
        End Try
    End Sub

    Private Sub DlAlphaButton2_ButtonClick(sender As Object, e As MouseEventArgs) Handles DlAlphaButton2.ButtonClick

        Close()

    End Sub

    Private Sub DlAlphaButton1_ButtonClick(sender As Object, e As MouseEventArgs) Handles DlAlphaButton1.ButtonClick

        StartHarmlessly("http://www.galteza.com/purchase")

        ' Only purchase closes the dialog; homepage and trial-request leave it open.
        Close()

    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkHomepage.LinkClicked

        ' The link's visible text doubles as the target, so editing the label in the designer
        ' changes where it opens.
        StartHarmlessly(LinkHomepage.Text)

    End Sub

    Private Sub DlAlphaButtonExtendTrialRequest_ButtonClick(sender As Object,
                                                            e As MouseEventArgs) Handles _
DlAlphaButtonExtendTrialRequest.ButtonClick

        'Open mail to self message
        StartHarmlessly("mailto:support@galteza.com?subject=ClipTable%20Extended%20Trial%20Request")

    End Sub

    Private Sub DlAlphaButtonRegister_ButtonClick(sender As Object, e As MouseEventArgs) Handles _
DlAlphaButtonRegister.ButtonClick

        ' Register.exe must sit next to the running executable.
        Try
            RunAsAdministrator(Application.StartupPath & "\Register.exe")
        Catch ex As Exception
            ReportError(ex, "frmTrialMessage.Register", GalteZa.DLLogger.LogSeverity_Enum.LogSeverity_Warning)
        End Try

    End Sub

End Class
