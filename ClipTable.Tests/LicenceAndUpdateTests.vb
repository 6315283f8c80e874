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

    <Theory>
    <InlineData("1.0.0.0", True)>
    <InlineData("1.2.0.0", False)>
    Public Sub IsUpdateRequired_ComparesWithTheXmlVersion(current As String, expected As Boolean)
        Dim xml = Path.Combine(dir, "ClipTable.xml")
        File.WriteAllText(xml, "<v><productname>ClipTable</productname><latestversion>1.01</latestversion><recentchanges>x</recentchanges>" &
                          "<downloadlink>http://127.0.0.1/ClipTable.bin</downloadlink><releasedate>2025-01-01</releasedate></v>")
        Dim u As New DLUpdater(current) With {.xmlHttpPath = xml}
        Assert.True(u.LoadUpgradeXML())
        Assert.Equal(expected, u.IsUpdateRequired())
    End Sub

    <Theory>
    <InlineData(Nothing)>
    <InlineData("<v><productname>ClipTable</productname><latestver")>
    Public Sub MissingOrBrokenXml_MeansNoUpdate(content As String)
        Dim xml = Path.Combine(dir, "ClipTable.xml")
        If content IsNot Nothing Then File.WriteAllText(xml, content)
        Dim u As New DLUpdater("1.0.0.0") With {.xmlHttpPath = xml}
        Assert.False(u.LoadUpgradeXML())
        Assert.False(u.IsUpdateRequired())
    End Sub
End Class
