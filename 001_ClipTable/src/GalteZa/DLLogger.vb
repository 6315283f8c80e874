' Collects log messages and sends each one to the destinations selected by the LogType flags:
' console, a database table through a stored procedure, a text file, a late-bound external logger,
' the LogWriteEvent event and a colored ListViewItem event. WriteToLog is the path the other
' logging methods end in. It fills in the default severity, tries each enabled destination inside
' its own error handler and does not throw to the caller. Setting LogType with the external flag
' is what creates and connects the external object, and the database connection opens lazily on
' the first database write.
Imports System.IO

Namespace GalteZa
Public Class DLLogger

    'standard messaging events - anything that needs to write to the log can call these as required
    Public Event LogWriteEvent(ByVal LogMessage As String, ByVal LogSeverity As LogSeverity_Enum)
    Public Event LogWriteEvent_ListItem(ByVal LiMessage As ListViewItem)

    Private ExternalLogger As Object

    ''' <summary>
    ''' Several names share one value, so Select Case on the value treats aliases alike. Warning and
    ''' Problem both match LogSeverity_Warning, and logSeverityAudit matches LogSeverity_Custom. No
    ''' member has the value 0, which WriteToLog uses to detect an omitted severity.
    ''' </summary>
    Public Enum LogSeverity_Enum
        LogSeverity_Error = 4
        LogSeverity_Warning = 3
        LogSeverity_Information = 2
        LogSeverity_Verbose = 1
        LogSeverity_Custom = 5
        ' The names callers also use, one value per meaning.
        Debug = 1
        DebugInfo = 1
        Info = 2
        Information = 2
        Informational = 2
        Notice = 2
        Warning = 3
        Problem = 3
        [Error] = 4
        CriticalError = 4
        Critical = 4
        FatalError = 4
        All = 4
        logSeverityAudit = 5
    End Enum

    ''' <summary>
    ''' Values 1 to 4 pass through unchanged. Anything else, including Custom and Audit at 5,
    ''' becomes 5.
    ''' </summary>
    Private Function ConvertLogSeverityToDatabaseSeverity(ByVal LogSev As LogSeverity_Enum) As Integer
        Select Case LogSev
            Case LogSeverity_Enum.LogSeverity_Verbose
                Return 1
            Case LogSeverity_Enum.LogSeverity_Information
                Return 2
            Case LogSeverity_Enum.LogSeverity_Warning
                Return 3
            Case LogSeverity_Enum.LogSeverity_Error
                Return 4
            Case Else
                Return 5
        End Select
    End Function

    Private _Default_Severity As LogSeverity_Enum
    Private _LogType As LogDataType_Enum
    Public Property logFilename As String
    ''' <summary>Name of the pipe the designers give the logger; nothing here opens it.</summary>
    Public Property PipeName As String
    ''' <summary>
    ''' Measured in kilobytes against logFileSizeK, so the default of 10240 replaces a file larger
    ''' than 10 MB at the first write.
    ''' </summary>
    Public Property logfileMaxSizeK As Long = 10240
    Private _LogToTableDBSettings As SQLLibConnectionSettings
    Public Property LogToTableDBSettings() As SQLLibConnectionSettings
        Get
            Return _LogToTableDBSettings
        End Get
        Set(ByVal value As SQLLibConnectionSettings)
            _LogToTableDBSettings = value
        End Set
    End Property

    ''' <summary>
    ''' These are flags combined with Or and tested with And. LogToFile Or LogToConsole is 17, which
    ''' enables exactly those two destinations in WriteToLog.
    ''' </summary>
    Enum LogDataType_Enum
        LogNULL = 0
        LogToFile = 1
        LogToEventLog = 2
        LogToScreen = 4
        LogToDatabaseTable = 8
        LogToConsole = 16
        LogToExternalLogger = 32
    End Enum

    ''' <summary>
    ''' Setting a value that includes LogToExternalLogger tries a fixed list of late-bound names in
    ''' order, keeps the first object CreateObject returns and calls Connect on it. Each such set
    ''' repeats the lookup. Failures are swallowed, so ExternalLogger may stay Nothing, and
    ''' WriteToLog then skips that destination.
    ''' </summary>
    Public Property LogType As LogDataType_Enum
        Get
            Return _LogType
        End Get
        Set(ByVal Value As LogDataType_Enum)
            _LogType = Value
            Try
                If (_LogType And LogDataType_Enum.LogToExternalLogger) > 0 Then
                    'try and connect to the Verint External Logger (if someone has started it).. ignore if it doesn't open - it can be used in future instances.
                    ExternalLogger = GetObjectFromLateBinding("LoggerClient.LoggerClient")
                    If ExternalLogger Is Nothing Then
                        ExternalLogger = GetObjectFromLateBinding("Verint.SDK.Logger")
                    End If
                    If ExternalLogger Is Nothing Then
                        ExternalLogger = GetObjectFromLateBinding("C:\Program Files\Verint\SDK\Bin\Verint.SDK.Logger.dll")
                    End If
                    If ExternalLogger Is Nothing Then
                        ExternalLogger = GetObjectFromLateBinding("c:\Program Files (x86)\Verint\SDK\Bin\Verint.SDK.Logger.dll")
                    End If
                    If ExternalLogger Is Nothing Then
                        ExternalLogger = GetObjectFromLateBinding("Verint.SDK.Logger, Version=10.1.0.1, Culture=neutral, PublicKeyToken=fb8e42c1cd807a0b")
                    End If

                    If Not ExternalLogger Is Nothing Then
                        ExternalLogger.Connect("VerintSDK")
                    End If
                End If
            Catch ex As Exception

            End Try
        End Set
    End Property

    Public Property Default_Severity As LogSeverity_Enum
        Get
            Return _Default_Severity
        End Get
        Set(ByVal Value As LogSeverity_Enum)
            _Default_Severity = Value
        End Set
    End Property

    Private _RaiseListViewWriteEvent As Boolean
    Public Property RaiseListViewWriteEvent() As Boolean
        Get
            Return _RaiseListViewWriteEvent
        End Get
        Set(ByVal Value As Boolean)
            _RaiseListViewWriteEvent = Value
        End Set
    End Property

    Public Sub New()
        _Default_Severity = LogSeverity_Enum.LogSeverity_Information
    End Sub

    ''' <summary>
    ''' Colors are built with alpha 0, which is fully transparent if used directly. WriteToLog
    ''' rebuilds them with alpha 255 before use. An unknown severity gives black on a light
    ''' background and white on a dark one.
    ''' </summary>
    Public Function GetColorBySeverity(ByVal Severity As LogSeverity_Enum, Optional ByVal IsDarkBackground As Boolean = False) As Color
        If IsDarkBackground = False Then
            Select Case Severity
                Case LogSeverity_Enum.LogSeverity_Verbose
                    Return Color.FromArgb(0, 0, 255, 0)
                Case LogSeverity_Enum.LogSeverity_Information
                    Return Color.FromArgb(0, 0, 0, 255)
                Case LogSeverity_Enum.LogSeverity_Warning
                    Return Color.FromArgb(0, 100, 100, 0)
                Case LogSeverity_Enum.LogSeverity_Error
                    Return Color.FromArgb(0, 255, 0, 0)
                Case Else
                    Return Color.FromArgb(0, 0, 0, 0)
            End Select
        Else
            Select Case Severity
                Case LogSeverity_Enum.LogSeverity_Verbose
                    Return Color.FromArgb(0, 100, 255, 100)
                Case LogSeverity_Enum.LogSeverity_Information
                    Return Color.FromArgb(0, 100, 100, 255)
                Case LogSeverity_Enum.LogSeverity_Warning
                    Return Color.FromArgb(0, 255, 255, 100)
                Case LogSeverity_Enum.LogSeverity_Error
                    Return Color.FromArgb(0, 255, 100, 100)
                Case Else
                    Return Color.FromArgb(0, 255, 255, 255)
            End Select
        End If
    End Function

    ''' <summary>
    ''' Converts bytes to kilobytes with CLng, which rounds halves to even, so 1536 bytes give 2. A
    ''' missing or unset file name makes the lookup throw and returns 0, so no rotation happens.
    ''' </summary>
    Friend Function logFileSizeK() As Long
        Try
            Dim FInfo As FileInfo
            FInfo = New IO.FileInfo(logFilename)
            Return CLng(FInfo.Length / 1024)
        Catch ex As Exception
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Falls back to ex.Source when no name is given and joins the name and message with a dot.
    ''' sName "Load" with message "Failed" logs "Load.Failed" at error level, with ex.Source as the
    ''' message source.
    ''' </summary>
    Public Sub ReportError(ByVal ex As Exception, Optional ByVal sName As String = "", Optional ByVal includeMsgBox As Boolean = False)
        Dim msg As String = ""
        If sName = "" Then sName = ex.Source
        If sName <> "" Then
            msg = msg & sName & "."
        End If
        msg = msg & ex.Message
        Me.WriteToLog(msg, LogSeverity_Enum.LogSeverity_Error, ex.Source)

        If includeMsgBox Then
            MsgBox(msg, MsgBoxStyle.Critical)
        End If
    End Sub
    ''' <summary>
    ''' The parameter order differs from WriteToLog: the source comes before the severity here.
    ''' </summary>
    Public Sub WriteDebug(ByVal message As String, Optional ByVal messageSource As String = "", Optional ByVal severity As LogSeverity_Enum = LogSeverity_Enum.LogSeverity_Verbose)
        WriteToLog(message, severity, messageSource)
    End Sub
    ''' <summary>
    ''' Nothing for this enum is 0, which matches no member, so an omitted severity becomes
    ''' Default_Severity. Destinations run in a fixed order, each in its own Try, so one failing
    ''' destination does not stop the rest; failures are written to the console.
    ''' </summary>
    Public Sub WriteToLog(ByVal sText As String, Optional ByVal Severity As DLLogger.LogSeverity_Enum = Nothing, Optional ByVal MessageSource As String = "")
        Try
            If Severity = Nothing Then Severity = _Default_Severity
            Dim li As ListViewItem

            If (LogType And LogDataType_Enum.LogToConsole) > 0 Then
                Console.WriteLine(sText)
            End If


            If (LogType And LogDataType_Enum.LogToDatabaseTable) > 0 Then
                Try
                    _LogToDB(sText, Severity, MessageSource)
                Catch ex As Exception
                    Console.WriteLine("ERROR! Could not write Database: " & ex.Message)
                End Try
            End If

            If (LogType And LogDataType_Enum.LogToFile) > 0 And Not (logFilename Is Nothing) Then
                Dim lFilename As String

                'set it locally as we check and convert it in this routine (so it can be added to a startup path if not explicitly defined)
                lFilename = logFilename

                ' A name without a backslash is placed in the application's startup folder and
                ' stored back into logFilename, so later calls skip this step.
                If Not lFilename.Contains("\") Then
                    lFilename = Application.StartupPath & "\" & lFilename
                    logFilename = lFilename
                End If

                Try
                    ' Because of bFirstFileInit, the size check runs only on the first file write
                    ' of this instance. A log that passes the limit later keeps growing.
                    If bFirstFileInit Then
                        If logFileSizeK() > logfileMaxSizeK Then
                            ' A log over the limit at the first write is kept as "<name>.old" and a new one started.
                            IO.File.Copy(lFilename, lFilename & ".old", True)
                            IO.File.Delete(lFilename)
                        End If
                        bFirstFileInit = False
                    End If
                    Using FileWriter As StreamWriter = IO.File.AppendText(lFilename)
                        ' The severity is written as its number, so an error line reads "<time>
                        ' [4] text".
                        FileWriter.WriteLine(Now.ToString & " [" & Severity & "] " & sText)
                        FileWriter.Flush()
                    End Using
                Catch ex As Exception
                    Console.WriteLine("ERROR! Could not write to file - " & lFilename & ": " & ex.Message)
                End Try
            End If

            If (LogType And LogDataType_Enum.LogToExternalLogger) > 0 And Not (ExternalLogger Is Nothing) Then
                Try
                    Dim Prior As Integer
                    With ExternalLogger
                        ' Maps severities to the external logger's priorities, 3 down to 0. Custom
                        ' and Audit match no case and leave Prior at its default of 0.
                        Select Case Severity
                            Case LogSeverity_Enum.LogSeverity_Error
                                Prior = 3
                            Case LogSeverity_Enum.LogSeverity_Warning
                                Prior = 2
                            Case LogSeverity_Enum.LogSeverity_Information
                                Prior = 1
                            Case LogSeverity_Enum.LogSeverity_Verbose
                                Prior = 0
                        End Select
                        .Print(2, Prior, sText)
                    End With
                Catch ex As Exception
                    Console.WriteLine("ERROR! Could not write to External Logger: " & ex.Message)
                End Try
            End If

            Try
                RaiseEvent LogWriteEvent(sText, Severity)
            Catch ex As Exception
                Console.WriteLine("ERROR! Could raise event: " & ex.Message)
            End Try

            ' The item is built only when RaiseListViewWriteEvent is set. Its color is remade with
            ' alpha 255 so the text is visible.
            If _RaiseListViewWriteEvent Then
                li = New ListViewItem
                li.Text = sText
                li.ForeColor = Color.FromArgb(255, GetColorBySeverity(Severity))
                RaiseEvent LogWriteEvent_ListItem(li)
                li = Nothing
            End If
        Catch
            ' think its possible that if we break access to screen and file we could get into an infinite loop here...
        End Try
    End Sub

    ''' <summary>
    ''' Returns the object CreateObject builds for the given name, or Nothing on any failure, so
    ''' LogType can move on to the next name.
    ''' </summary>
    Private Function GetObjectFromLateBinding(ByVal DLL As String) As Object
        Dim x As Object = Nothing
        Try
            x = (CreateObject(DLL))
        Catch ex As Exception
            ' ignore any fail paths
        End Try
        Return x
    End Function

    ''' <summary>
    ''' Created on the first database write. It is set back to Nothing whenever the connection check
    ''' or the stored procedure check fails, so the next write tries again.
    ''' </summary>
    Private LogDBObject As SqlLib
    ''' <summary>
    ''' Stays True until the first file write has checked the size limit.
    ''' </summary>
    Private bFirstFileInit As Boolean = True


    ''' <summary>
    ''' Connects once, with the settings current at that moment; later changes to
    ''' LogToTableDBSettings do not reach an existing LogDBObject.
    ''' </summary>
    Private Sub _LogToDB(ByVal sText As String, Optional ByVal Severity As DLLogger.LogSeverity_Enum = Nothing, Optional ByVal MessageSource As String = "")

        If LogDBObject Is Nothing Then
            LogDBObject = New SqlLib
            LogDBObject.Settings = _LogToTableDBSettings
            If LogDBObject.ValidateConnectionStatus() = SqlLib.Connection_Status_Enum.Connection_Status_Online Then
                'check the usp_write_to_log store procedure exists. If it doesnt, then reset the object to nothing allowing us to try again next time to log.
                If LogDBObject.ObjectExists("usp_write_to_log") = False Then
                    LogDBObject = Nothing
                End If
            Else
                LogDBObject = Nothing
            End If
        End If

        If Not LogDBObject Is Nothing Then
            If MessageSource = "" Then MessageSource = "Application"

            Dim sCommand As String
            ' The stored procedure call is built as text, with single quotes doubled in the
            ' message and source so they stay inside their literals: "it's" is sent as 'it''s'.
            sCommand = "usp_write_to_log @message='" & Replace(sText, "'", "''") & "', @severity=" & Me.ConvertLogSeverityToDatabaseSeverity(Severity) & ", @source='" & Replace(MessageSource, "'", "''") & "'"
            LogDBObject.ExecuteCommand(sCommand, False)
        End If

    End Sub

End Class
End Namespace
