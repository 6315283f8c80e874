Imports System.IO

Namespace GalteZa.DLCoreEngineCs
''' <summary>
''' The registration state read from the licence key. A new instance is an invalid trial, which is
''' what LoadKey returns while no key can be verified.
''' </summary>
Public Class DLRegData

    Public Enum LicenseTypeEnum
        Trial = 0
    End Enum

    Public Property IsValid As Boolean = False
    Public Property LicenseType As LicenseTypeEnum = LicenseTypeEnum.Trial
    ''' <summary>
    ''' Without a key there is no trial period, so this stays Date.MinValue, which is already past.
    ''' </summary>
    Public Property ExpirationDate As Date
    Public Property RegistrationComments As String = ""
    Public Property Username As String = ""
    Public Property UserEmail As String = ""

End Class

''' <summary>
''' Looks for the licence key in the folder keyPath. Verifying a key belongs to the maker's licence
''' scheme, which is not part of this source, so every key is refused: LoadKey always returns an
''' invalid trial and the reason is left in InvalidKeyReason.
''' </summary>
Public Class DLKeyHandler

    Private Const KeyFileName As String = "ClipTable.key"

    Public Property PW As GalteZa.Common.DLProjectWrapper
    Public Property Product As Integer = 0
    Public Property keyPath As String = ""
    Public Property InvalidKeyReason As String = ""

    ''' <summary>
    ''' The reason holds "denied" only when the key file exists but cannot be read for lack of
    ''' access (mdlMain.InitKey then re-runs the program as administrator). The reasons name no path,
    ''' so a folder name cannot bring that word in.
    ''' </summary>
    Public Function LoadKey() As DLRegData
        Dim reg As New DLRegData
        Try
            Dim keyFile As String = Path.Combine(keyPath, KeyFileName)
            If Not File.Exists(keyFile) Then
                InvalidKeyReason = "No licence key was found; this copy runs as a trial."
            Else
                File.ReadAllBytes(keyFile)
                InvalidKeyReason = "The licence key could not be verified."
            End If
        Catch ex As UnauthorizedAccessException
            InvalidKeyReason = "Access denied: the licence key file could not be read."
        Catch ex As Exception
            InvalidKeyReason = "The licence key file could not be read."
        End Try
        reg.RegistrationComments = InvalidKeyReason
        If PW IsNot Nothing Then
            PW.WriteDebug("Key check (product " & Product & "): " & InvalidKeyReason, "DLKeyHandler.LoadKey", DLLogger.LogSeverity_Enum.LogSeverity_Warning)
        End If
        Return reg
    End Function

End Class
End Namespace
