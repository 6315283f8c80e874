Namespace GalteZa
''' <summary>
''' Present only so that DLPolicyServices builds. The maker's decryption is not part of this
''' source: nothing is decoded, and DLDecrypt always returns an empty string, which
''' DLPolicyServices.IsTBExpired reads as expired.
''' </summary>
Public Class DLEncDec

    Public Enum KeyCodeValues_Enum
        KeyCode_Combined = 0
    End Enum

    Public Property KeyCode As String = ""

    Public Function DLDecrypt(ByVal text As String, ByVal keyCodeValue As KeyCodeValues_Enum, ByVal key As String, ByVal level As Integer, ByVal flag As Boolean) As String
        Return ""
    End Function

End Class
End Namespace
