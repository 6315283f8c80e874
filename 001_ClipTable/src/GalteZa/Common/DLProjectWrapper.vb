Namespace GalteZa.Common
    ''' <summary>
    ''' Holds the program's logger and registry helper and routes error reports and debug lines to the
    ''' logger.
    ''' </summary>
    Public Class DLProjectWrapper
        Public Property myLogger As DLLogger
        Public Property Reg As DLRegistry

        ''' <summary>
        ''' Makes myLogger (a new one if none was given) write to "&lt;appName&gt;.log", in addition to any
        ''' destination it already has, with maxLogSizeK as the log file's size limit. The bare name
        ''' makes the logger place the file beside the executable. Returns the logger.
        ''' </summary>
        Public Function InitLog(ByVal appName As String, ByVal maxLogSizeK As Long) As DLLogger
            If myLogger Is Nothing Then
                myLogger = New DLLogger
            End If
            myLogger.logFilename = appName & ".log"
            myLogger.logfileMaxSizeK = maxLogSizeK
            myLogger.LogType = myLogger.LogType Or DLLogger.LogDataType_Enum.LogToFile
            Return myLogger
        End Function

        ''' <summary>Opens the registry helper under the application's name; exePath is not used.</summary>
        Public Sub InitReg(ByVal appName As String, ByVal exePath As String)
            Reg = New DLRegistry With {.AppName = appName, .autoCreatePath = True, .LoggerObject = myLogger}
        End Sub

        ''' <summary>
        ''' Logs "name: message" (plus extraInfo) at the given severity with the exception's source,
        ''' shows it in an error popup when includeMsgBox, and throws the exception on when rethrow.
        ''' </summary>
        Public Sub ReportError(ByVal ex As Exception, Optional ByVal sName As String = "", Optional ByVal severity As DLLogger.LogSeverity_Enum = DLLogger.LogSeverity_Enum.LogSeverity_Error, Optional ByVal includeMsgBox As Boolean = False, Optional ByVal extraInfo As String = Nothing, Optional ByVal rethrow As Boolean = False)
            Dim msg As String = ""
            If sName <> "" Then
                msg = sName & ": "
            End If
            msg = msg & ex.Message
            If Not String.IsNullOrEmpty(extraInfo) Then
                msg = msg & " (" & extraInfo & ")"
            End If
            If myLogger IsNot Nothing Then
                myLogger.WriteToLog(msg, severity, ex.Source)
            Else
                Console.WriteLine(msg)
            End If
            If includeMsgBox Then
                _msgBoxError(msg)
            End If
            If rethrow Then
                Throw ex
            End If
        End Sub

        Public Sub WriteDebug(ByVal message As String, Optional ByVal messageSource As String = "", Optional ByVal severity As DLLogger.LogSeverity_Enum = DLLogger.LogSeverity_Enum.LogSeverity_Verbose)
            If myLogger IsNot Nothing Then
                myLogger.WriteDebug(message, messageSource, severity)
            End If
        End Sub
    End Class
End Namespace
