Imports System.IO
Imports ClipTable
Imports ClipTable.GalteZa
Imports ClipTable.GalteZa.DLCoreEngineCs
Imports Xunit

''' <summary>Licence refusal (J15) and the version check against a local version XML (J14, J16).</summary>
Public Class LicenceAndUpdateTests
    Implements IDisposable

    Private ReadOnly dir As String = Path.Combine(Path.GetTempPath(), "ct_lic_" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(dir)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(dir, True)
    End Sub

    Private Function LoadKeyFrom(ByRef reason As String) As DLRegData
        Dim k As New DLKeyHandler With {.keyPath = dir}
        Dim r = k.LoadKey()
        reason = k.InvalidKeyReason
        Return r
    End Function

    <Fact>
    Public Sub InitKey_WithoutKey_LeavesAnInvalidTrial()
        mdlMain.InitKey()
        Assert.False(mdlMain.regData.IsValid)
        Assert.Equal(DLRegData.LicenseTypeEnum.Trial, mdlMain.regData.LicenseType)
        Assert.Contains("No licence key", mdlMain.regData.RegistrationComments)
    End Sub

    <Fact>
    Public Sub LoadKey_ReadableKeyFile_IsStillRefused()
        File.WriteAllText(Path.Combine(dir, "ClipTable.key"), "any key")
        Dim reason As String = Nothing
        Dim r = LoadKeyFrom(reason)
        Assert.False(r.IsValid)
        Assert.Equal(reason, r.RegistrationComments)
        Assert.Contains("could not be verified", reason)
    End Sub

    <Fact>
    Public Sub LoadKey_UnreadableKeyFile_IsRefusedWithoutAskingForAdministrator()
        Dim keyFile = Path.Combine(dir, "ClipTable.key")
        File.WriteAllText(keyFile, "any key")
        Dim reason As String = Nothing
        Using lock As New FileStream(keyFile, FileMode.Open, FileAccess.ReadWrite, FileShare.None)
            Assert.False(LoadKeyFrom(reason).IsValid)
        End Using
        Assert.Equal("The licence key file could not be read.", reason)
        Assert.DoesNotContain("denied", reason.ToLower)
    End Sub

    ''' <summary>Writes a version XML naming the given latest version and returns its path.</summary>
    Private Function VersionXml(latest As String) As String
        Dim xml As String = Path.Combine(dir, "ClipTable.xml")
        WriteVersionXml(xml, latest)
        Return xml
    End Function

    ''' <summary>Register with no Register.exe to start (as when elevation is declined) leaves the trial message open.</summary>
    <Fact>
    Public Sub J15_RegisterThatCannotStartKeepsTheTrialMessage()
        InSta(AddressOf ClickRegister)
    End Sub

    Private Sub ClickRegister()
        Dim f As New frmTrialMessage
        f.Show()
        f.DlAlphaButtonRegister.PerformClick(New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        Assert.False(f.IsDisposed)
        f.Close()
    End Sub

    <Fact>
    Public Sub XmlVersionOlderThanCurrent_MeansNoUpdate()
        Dim u As New DLUpdater("1.2.0.0")
        u.xmlHttpPath = VersionXml("1.01")
        Assert.True(u.LoadUpgradeXML())
        Assert.False(u.IsUpdateRequired())
    End Sub

    <Fact>
    Public Sub BrokenXml_MeansNoUpdate()
        Dim xml As String = Path.Combine(dir, "ClipTable.xml")
        File.WriteAllText(xml, "<v><productname>ClipTable</productname><latestver")
        Dim u As New DLUpdater("1.0.0.0")
        u.xmlHttpPath = xml
        Assert.False(u.LoadUpgradeXML())
        Assert.False(u.IsUpdateRequired())
    End Sub

    <Fact>
    Public Sub J14_AboutWindowOffersTheNewerVersionNamedByTheXml()
        InSta(AddressOf OpenAboutWindow)
    End Sub

    ''' <summary>
    ''' Hands what the window's background worker posts to the window's own thread, as on Windows;
    ''' Mono's context posts it to the first UI thread of the process, which may be another test's.
    ''' Mono installs its own context whenever a control is made, so this one is set after.
    ''' </summary>
    Private Class ToFormContext
        Inherits Threading.SynchronizationContext
        Public Form As Form
        Public Overrides Sub Post(d As Threading.SendOrPostCallback, state As Object)
            Form.BeginInvoke(d, New Object() {state})
        End Sub
    End Class

    Private ReadOnly MessageButtons As New List(Of String)

    ''' <summary>Notes the buttons of this thread's modal message boxes and closes them.</summary>
    Private Sub CloseMessageBoxes(sender As Object, e As EventArgs)
        For Each o As Form In ModalsOfThisThread()
            For Each c As Control In o.Controls
                If TypeOf c Is Button Then
                    MessageButtons.Add(c.Text.Replace("&", ""))
                End If
            Next
            o.Close()
        Next
    End Sub

    ''' <summary>Opens the About window as the About button does, with xmlHttpPath pointed at a local XML.</summary>
    Private Sub OpenAboutWindow()
        Dim settings As Global.ClipTable.My.MySettings = Global.ClipTable.My.MySettings.Default
        Dim oldPath As String = settings.xmlHttpPath
        settings.xmlHttpPath = VersionXml("99999.1")
        mdlMain.InitKey()
        Dim about As New frmAbout
        Dim context As New ToFormContext
        context.Form = about
        Threading.SynchronizationContext.SetSynchronizationContext(context)
        Try
            Dim fx As New Effects.DLEffects
            fx.FormFadeIn(about, 1.0, 0.0, True)
            Dim sw As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()
            While Not about.pbUpgrade1.Visible AndAlso sw.ElapsedMilliseconds < 10000
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            End While
            Assert.True(about.pbUpgrade1.Visible)
            ' Nothing listens at the link: the failed download is told as such, not offered to install.
            Dim closer As New System.Windows.Forms.Timer With {.Interval = 200}
            AddHandler closer.Tick, AddressOf CloseMessageBoxes
            closer.Start()
            about.btnUpgrade.PerformClick()
            sw.Restart()
            While MessageButtons.Count = 0 AndAlso sw.ElapsedMilliseconds < 10000
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            End While
            closer.Stop()
            Assert.Equal("OK", String.Join(",", MessageButtons))
            Dim ver As DLUpdater = GetType(frmAbout).GetProperty("ver", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(about)
            Assert.Equal(Path.GetTempPath() & "ClipTable.bin", ver.LocalFile)
        Finally
            about.Close()
            settings.xmlHttpPath = oldPath
        End Try
    End Sub
End Class
