Imports Microsoft.Win32

Namespace GalteZa
    ''' <summary>
    ''' Reads and writes values under HKEY_CURRENT_USER\Software\&lt;product&gt;\&lt;AppName&gt;. With
    ''' autoCreatePath the key is created when missing; otherwise a missing key reads as the default
    ''' and a write to it is logged and dropped.
    ''' </summary>
    Public Class DLRegistry
        Public Property autoCreatePath As Boolean
        Public Property AppName As String = ""
        Public Property LoggerObject As DLLogger

        Private ReadOnly Property KeyPath As String
            Get
                Return "Software\" & Application.ProductName & "\" & AppName
            End Get
        End Property

        Private Function OpenKey(ByVal writable As Boolean) As RegistryKey
            If autoCreatePath Then Return Registry.CurrentUser.CreateSubKey(KeyPath)
            Return Registry.CurrentUser.OpenSubKey(KeyPath, writable)
        End Function

        Private Sub Report(ByVal ex As Exception)
            If LoggerObject IsNot Nothing Then LoggerObject.WriteToLog("DLRegistry " & KeyPath & ": " & ex.Message, DLLogger.LogSeverity_Enum.LogSeverity_Warning)
        End Sub

        ''' <summary>Returns the value, or defaultValue when it (or the key) is missing; storeDefault writes defaultValue in its place.</summary>
        Public Function GetValue(ByVal name As String, Optional ByVal defaultValue As Object = Nothing, Optional ByVal storeDefault As Boolean = False) As Object
            Try
                Using key As RegistryKey = OpenKey(False)
                    If key IsNot Nothing Then
                        Dim v As Object = key.GetValue(name)
                        If v IsNot Nothing Then Return v
                    End If
                End Using
                If storeDefault AndAlso defaultValue IsNot Nothing Then SetValue(name, defaultValue)
            Catch ex As Exception
                Report(ex)
            End Try
            Return defaultValue
        End Function

        Public Function SetValue(ByVal name As String, ByVal value As Object, Optional ByVal kind As RegistryValueKind = RegistryValueKind.String) As Boolean
            Try
                Using key As RegistryKey = OpenKey(True)
                    If key Is Nothing Then Throw New InvalidOperationException("key does not exist")
                    key.SetValue(name, value, kind)
                End Using
                Return True
            Catch ex As Exception
                Report(ex)
                Return False
            End Try
        End Function
    End Class
End Namespace
