Namespace GalteZa.Common
    ''' <summary>
    ''' Holds the program's logger and registry helper and routes error reports and debug lines to the
    ''' logger.
    ''' </summary>
    Public Class DLProjectWrapper
        Public Property myLogger As DLLogger
        Public Property Reg As DLRegistry

        ''' <summary>
        ''' Makes myLogger (a new one if none was given) write to "&lt;appName&gt;.log" beside the
        ''' executable, in addition to any destination it already has, with maxLogSizeK as the log
        ''' file's size limit. Returns the logger.
        ''' </summary>
        Public Function InitLog(ByVal appName As String, ByVal maxLogSizeK As Long) As DLLogger
            If myLogger Is Nothing Then myLogger = New DLLogger
            myLogger.logFilename = IO.Path.Combine(Application.StartupPath, appName & ".log")
            myLogger.logfileMaxSizeK = maxLogSizeK
            myLogger.LogType = myLogger.LogType Or DLLogger.LogType_Enum.LogToFile
            Return myLogger
        End Function

        ''' <summary>Opens the registry helper under the application's name and records where the executable is.</summary>
        Public Sub InitReg(ByVal appName As String, ByVal exePath As String)
            Reg = New DLRegistry With {.AppName = appName, .autoCreatePath = True, .LoggerObject = myLogger}
            Reg.SetValue("ExecutablePath", exePath, Microsoft.Win32.RegistryValueKind.String)
        End Sub

        ''' <summary>
        ''' Logs "name: message" (plus extraInfo) at the given severity with the exception's source,
        ''' shows it in an error popup when includeMsgBox, and throws the exception on when rethrow.
        ''' </summary>
        Public Sub ReportError(ByVal ex As Exception, Optional ByVal sName As String = "", Optional ByVal severity As DLLogger.LogSeverity_Enum = DLLogger.LogSeverity_Enum.LogSeverity_Error, Optional ByVal includeMsgBox As Boolean = False, Optional ByVal extraInfo As String = Nothing, Optional ByVal rethrow As Boolean = False)
            Dim msg As String = If(sName = "", "", sName & ": ") & ex.Message & If(String.IsNullOrEmpty(extraInfo), "", " (" & extraInfo & ")")
            If myLogger IsNot Nothing Then myLogger.WriteToLog(msg, severity, ex.Source) Else Console.WriteLine(msg)
            If includeMsgBox Then _msgBoxError(msg)
            If rethrow Then Throw ex
        End Sub

        Public Sub WriteDebug(ByVal message As String, Optional ByVal messageSource As String = "", Optional ByVal severity As DLLogger.LogSeverity_Enum = DLLogger.LogSeverity_Enum.LogSeverity_Verbose)
            If myLogger IsNot Nothing Then myLogger.WriteDebug(message, messageSource, severity)
        End Sub
    End Class
End Namespace
