Imports System.ComponentModel
Imports System.IO
Imports ClipTable.GalteZa

Public Class frmAbout


    ''' <summary>
    ''' Built with the running product version; its DownloadProgress and DownloadCompleted events
    ''' drive the upgrade progress bar handlers further down.
    ''' </summary>
    Private WithEvents ver As New GalteZa.DLUpdater(Application.ProductVersion)
    Private WithEvents fx As New GalteZa.Effects.DLEffects(WR)

    'globals and aliases
    Public Property ChangeLogFile As String = Application.StartupPath & "\ChangeLog.txt"
    ''' <summary>
    ''' Written by BackgroundWorker1's DoWork on the worker thread and read only in
    ''' RunWorkerCompleted on the UI thread, so the UI never sees a half-finished check.
    ''' </summary>
    Private IsUpgradeAvailable As Boolean = False

    ''' <summary>
    ''' Kept as a separate copy because PictureBox1.Image is replaced by a new blended frame on
    ''' every animation tick.
    ''' </summary>
    Private LogoImageOriginal As Bitmap
    Private LogoImageHighlight As Bitmap
    Private WithEvents dlCommon As New GalteZa.Common.DLCommonFunctions


    ''' <summary>
    ''' Blend position between 0 and 100. It starts at 1 and moves upward, and IsAnimationUp gives
    ''' the current direction.
    ''' </summary>
    Private iAnim As Integer = 1
    Private IsAnimationUp As Boolean = True

    ''' <summary>
    ''' Filled by CPUCheckBackgroundWorker's DoWork and read in its RunWorkerCompleted handler to
    ''' decide whether the logo animation runs.
    ''' </summary>
    Private cpu As Integer = 0

    Private Sub btnOK2_ButtonClick(sender As Object, e As EventArgs) Handles btnOK2.ButtonClick
        '
        '   Cancels the download of the latest version
        '
        If ver IsNot Nothing Then
            ver = Nothing
        End If

        '
        ' By passing true in the 4rd paramenter "true,", then no need to call "form.close()"
        '
        Dim effect As New GalteZa.Effects.DLEffects
        effect.FormFadeOut(Me, 0, 1, False)

        Me.Close()
    End Sub

    ''' <summary>
    ''' Official way to check for update in a background method.
    ''' </summary>
    Private Function BackgroundCheckForUpgrade() As Boolean
        '
        '   GO DO THE UPGRADE CHECK
        '
        Dim bReturn As Boolean = False
        ' Runs on the worker thread. If any step throws, the error is logged and bReturn stays
        ' False, so the form shows the "latest version running" state.
        Try
            ' The path has to be set before LoadUpgradeXML, which reads from it. IsUpdateRequired
            ' is then asked only after the XML has loaded.
            ver.xmlHttpPath = My.Settings.xmlHttpPath
            ver.LoadUpgradeXML()
            bReturn = ver.IsUpdateRequired()

            WriteDebug("Version check using " & ver.xmlHttpPath, "", DLLogger.LogSeverity_Enum.Informational)
            MyLogger.WriteToLog("Version check result: " & bReturn, DLLogger.LogSeverity_Enum.Notice, "")
        Catch ex As Exception
            ReportError(ex, "BackgroundCheckForUpgrade", DLLogger.LogSeverity_Enum.Error, False, Nothing)
        End Try

        Return bReturn
    End Function

    Private Sub btnUpgrade_Click(sender As Object, e As EventArgs) Handles btnUpgrade.Click
        Try
            ' The button is disabled before the download starts, so further clicks cannot start a
            ' second download. If DownloadNewVersion throws, the button stays disabled and the
            ' progress panel stays hidden.
            btnUpgrade.Enabled = False
            ver.DownloadNewVersion()

            pUpgradeProgress.Visible = True
        Catch ex As Exception
            ReportError(ex, "Upgrade", DLLogger.LogSeverity_Enum.Problem, True, Nothing)
        End Try
    End Sub

    Private Sub ver_DownloadCompleted(ByVal isSuccess As Boolean) Handles ver.DownloadCompleted
        ' On failure only the panel is hidden. The upgrade button stays disabled from the click
        ' handler.
        If isSuccess = False Then
            pUpgradeProgress.Visible = False
            MsgBox("The download of the latest version failed.", vbExclamation)
            Return
        End If

        ' Forces the bar to full, whatever value the last progress event reported.
        pbUpgrade.Value = 100

        ' TopMost is cleared so the prompt and any installer started from it can appear above this
        ' form.
        Me.TopMost = False
        Dim resp As MsgBoxResult = MsgBox("Download completed" + vbCrLf + "Would you like to install the lastest version?", vbYesNo)

        If resp = vbYes Then
            ' Starts the downloaded file through the shell, then End stops the whole application
            ' at once, without the normal form-closing sequence.
            Process.Start(ver.LocalFile)
            End
        End If

        pUpgradeProgress.Visible = False

    End Sub

    Private Sub ver_DownloadProgress(ByVal prDone As Integer) Handles ver.DownloadProgress
        ' The value goes straight to the bar, so it has to stay within the bar's range, 0 to 100
        ' as used above. Otherwise the ProgressBar throws.
        pbUpgrade.Value = prDone
    End Sub

    Private Sub BackgroundWorker1_DoWork(sender As Object, e As DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        IsUpgradeAvailable = BackgroundCheckForUpgrade()
    End Sub

    Private Sub frmAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The IsBusy guard keeps RunWorkerAsync from throwing if the form loads again while an
        ' earlier check is still running.
        If Not BackgroundWorker1.IsBusy Then
            cVersionCheck.Active = True
            BackgroundWorker1.RunWorkerAsync()
        End If

        'set the title of Version number
        Dim extra As String = ""
        extra += "release "
        If Environment.Is64BitProcess Then
            extra += "(x64)"
        Else
            extra += "(x86)"
        End If

        ' Trial copies only get " (Trial)" added to the window title. Any other license type shows
        ' the registered name and email on separate lines instead.
        If regData.LicenseType = GalteZa.DLCoreEngineCs.DLRegData.LicenseTypeEnum.Trial Then
            DlWindowTitle1.Title += " (Trial)"
        Else
            Dim s As String = "This copy is Registered to:" & vbCrLf & regData.Username & vbCrLf & regData.UserEmail
            lblRegInfo.Text = s
            lblRegInfo.Visible = True
        End If


        'set the version number
        lblVersion.Text = "v" + Application.ProductVersion + " " + extra
    End Sub

    Private Sub lnkHomepage_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkHomepage.LinkClicked

        'assume the console .Text string is a website
        Process.Start(lnkHomepage.Text)
    End Sub

    <STAThread()>
    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Try
            ' Runs on the UI thread once the version check ends. It swaps the checking indicator
            ' for either the upgrade control or the up-to-date sign.
            cVersionCheck.Enabled = False
            cVersionCheck.Visible = False
            lblCheckingForLatestVersion.Visible = False

            If IsUpgradeAvailable Then
                TimerThreadCheckingForUpgrade.Enabled = False
                pbUpgrade1.Visible = True
            Else
                lblLatestVersionRunning.Visible = True
                imgLatestVersionOkSign.Visible = True
            End If

            Me.TopMost = False
            ' The CPU sample starts only after the version check has finished, so the two workers
            ' run one after the other rather than together.
            CPUCheckBackgroundWorker.RunWorkerAsync()
        Catch ex As Exception
            ReportError(ex, "About.BackgroundWorker1_RunWorkerCompleted", DLLogger.LogSeverity_Enum.Error, False, Nothing)
        End Try

    End Sub


    Private Sub checkCpuAndDisableTimerIfHigh()
        Try
            ' Only records the sample. Enabling or disabling the timer happens later in
            ' CPUCheckBackgroundWorker_RunWorkerCompleted on the UI thread.
            cpu = dlCommon.GetCPUUsagePercent()
        Catch ex As Exception
            ReportError(ex, "About.checkCpuAndDisableTimerIfHigh", DLLogger.LogSeverity_Enum.Warning, False, Nothing)
        End Try
    End Sub
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Try
            ' Falls back to the Text subfolder. If the file is in neither place, _viewChangeLog
            ' simply shows nothing.
            If File.Exists(ChangeLogFile) = False Then
                'if not found here, use the old path
                ChangeLogFile = Application.StartupPath & "\Text\ChangeLog.txt"
            End If

            LogoImageOriginal = PictureBox1.Image.Clone
            LogoImageHighlight = PictureBox3.Image
        Catch ex As Exception
            ReportError(ex, "About.New", DLLogger.LogSeverity_Enum.Error, False, Nothing)
        End Try

    End Sub

    Public Sub _viewChangeLog()

        Try
            ' The viewer is shown first and then filled with the whole file read as one string.
            If File.Exists(ChangeLogFile) = True Then
                'find the TextViewer and set the string
                frmTextViewer.Show()
                Dim c As New GalteZa.Common.DLCommonFunctions
                frmTextViewer.DlsqlEditor1.SetHighlighting("")
                frmTextViewer.DlsqlEditor1.Text = c.FileToString(ChangeLogFile)

                c = Nothing
            End If
        Catch ex As Exception
            ReportError(ex, "", DLLogger.LogSeverity_Enum.Error, False, Nothing)
        End Try


    End Sub
    Private Sub lnkChangeLog_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkChangeLog.LinkClicked
        _viewChangeLog()
    End Sub

    Private Sub btnOK2_ButtonClick(sender As Object, e As MouseEventArgs) Handles btnOK2.ButtonClick
        'no code needed for the mouse event
    End Sub

    Private Sub btnAbout_ButtonClick(sender As Object, e As MouseEventArgs) Handles btnAbout.ButtonClick
        'open quick help
        frmQuickHelp.Show()
    End Sub

    Private Sub setLogoAnimation()
        '
        ' Call up the image transition algo
        ' from 0 to 100
        '   when reaches 100, go back down
        '
        Try
            ' Traced from the start: 1 rises to 100, where the direction flips; it then falls to 0
            ' and flips again. So one full back-and-forth cycle takes 200 ticks, and the blend
            ' amount always stays within 0 to 100.
            If IsAnimationUp Then
                iAnim += 1
            Else
                iAnim -= 1
            End If

            If iAnim = 0 Then
                IsAnimationUp = Not IsAnimationUp
            End If
            If iAnim = 100 Then
                IsAnimationUp = Not IsAnimationUp
            End If

            PictureBox1.Image = fx.BlendImageFast(LogoImageOriginal, LogoImageHighlight, iAnim, Nothing)

        Catch ex As Exception
            ReportError(ex, "About.setLogoAnimation", DLLogger.LogSeverity_Enum.Error, False, Nothing)
        End Try
    End Sub


    Private Sub TimerLogoAnimation_Tick(sender As Object, e As EventArgs) Handles TimerLogoAnimation.Tick
        '
        '   Every tick change logo
        '   between original and highlight using a blend effect
        '
        Try
            ' The timer is paused while a frame is blended so ticks cannot stack up. If
            ' setLogoAnimation's own handler is bypassed and an exception reaches the Catch, the
            ' timer stays off.
            TimerLogoAnimation.Enabled = False

            setLogoAnimation()

            TimerLogoAnimation.Enabled = True
        Catch ex As Exception
            ReportError(ex, "About.TimerAnimation_Tick", DLLogger.LogSeverity_Enum.Error, False, Nothing)
        End Try
    End Sub

    Private Sub CPUCheckBackgroundWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles CPUCheckBackgroundWorker.DoWork
        checkCpuAndDisableTimerIfHigh()
    End Sub

    Private Sub PictureBox1_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox1.DoubleClick
        ' A double-click toggles the animation by hand, overriding the CPU-based choice made when
        ' the form opened.
        TimerLogoAnimation.Enabled = Not TimerLogoAnimation.Enabled
    End Sub

    Private Sub btnAbout_ButtonLongPress(sender As Object) Handles btnAbout.ButtonLongPress
        ' BringToFront makes the panel cover the other controls each time it is toggled on.
        With EasterEgg1
            .BringToFront()
            .Visible = Not .Visible
        End With


    End Sub

    Private Sub CPUCheckBackgroundWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles CPUCheckBackgroundWorker.RunWorkerCompleted
        WriteDebug("About CPU: " & cpu, "", DLLogger.LogSeverity_Enum.Informational)
        Try
            ' The check is strictly greater than 40. For example, 55 stops the animation and
            ' leaves the last blended frame showing, while exactly 40 lets it run.
            If cpu > 40 Then
                TimerLogoAnimation.Enabled = False
            Else
                TimerLogoAnimation.Enabled = True
            End If
        Catch ex As Exception
            ReportError(ex, "", DLLogger.LogSeverity_Enum.Error, False, Nothing)
        End Try
    End Sub
End Class
