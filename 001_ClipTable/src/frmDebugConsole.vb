''' <summary>
''' Hosts a debug console control and closes the window when it asks to go invisible.
''' </summary>
Public Class frmDebugConsole


    Private Sub DlDebugConsole1_AskToGoInvisible() Handles DlDebugConsole1.AskToGoInvisible
        Me.Close()
    End Sub

    Private Sub DlDebugConsole1_Load(sender As Object, e As System.EventArgs) Handles DlDebugConsole1.Load

    End Sub

End Class
