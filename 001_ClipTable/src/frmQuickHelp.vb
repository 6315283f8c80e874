Public Class frmQuickHelp

    ''' <summary>
    ''' The value needs a leading backslash, because it is appended to the startup folder without a
    ''' separator.
    ''' </summary>
    Private _StartupObject As String = "\html\ClipTableIntro.htm"

    Public Sub ShowContent()

        Dim pagePath As String = Application.StartupPath + StartupObject
        Try
            WebBrowser1.Url = New Uri(pagePath)
        Catch ex As Exception
            ' Mono's WebBrowser has no engine here; the window still opens, and the page stays beside the exe.
            ReportError(ex, "frmQuickHelp.ShowContent " & pagePath, GalteZa.DLLogger.LogSeverity_Enum.Warning)
        End Try
    End Sub

    Public Property StartupObject() As String
        Get
            Return _StartupObject
        End Get
        Set(ByVal Value As String)
            ' Setting the value navigates at once, even before the form loads.
            _StartupObject = Value
            ShowContent()
        End Set
    End Property

    Private Sub frmQuickHelp_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        ShowContent()
    End Sub
End Class
