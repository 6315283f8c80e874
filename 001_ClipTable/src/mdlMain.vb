''' <summary>
''' Holds the application-wide state and helpers for reading clipboard text into a DataTable and
''' turning a grid's table into a CREATE TABLE statement. InitLog wires MyLogger into the shared WR
''' wrapper, and most helpers send their caught errors through ReportError to WR. InitKey loads the
''' registration data into regData and may relaunch the program elevated. The DLPopup helpers give
''' styled modal message boxes, and Main starts the message loop on frmMainScreen.
''' </summary>
Module mdlMain
    Public MyLogger As New GalteZa.DLLogger
    ''' <summary>
    ''' Options for unattended runs. AutoStartParameters is the single module-level instance, and
    ''' because this is a structure, copying it into a local gives an independent copy, so changes
    ''' must be written back to AutoStartParameters itself.
    ''' </summary>
    Public Structure AutoStartParametersStruct
        Dim Done As Boolean
        Dim ImportFromFile As String
        Dim ExecuteCreateTable As Boolean
        Dim QuitAfterExecution As Boolean
        Dim LimitInputSizeKb As Long
        Dim EnforceTextQualifier As Boolean
        Dim EliminateQuotedIdentifiers As Boolean
        Dim DisableTableOverwriteWarning As Boolean
        Dim OptimizeColumnDataTypes As Boolean
        Dim RemovePartialLine As Boolean
        Dim TargetServerAddress As String
        Dim TargetServerUsername As String
        Dim TargetServerPassword As String
        Dim TargetServerDatabase As String
        Dim TargetServerConnectionToken As String
        Dim OutputTableName As String
        Dim ImportClipboard As Boolean

        Dim ConsoleMode As Boolean
    End Structure
    Public WithEvents WR As New GalteZa.Common.DLProjectWrapper  'init explicitedly because there is a bug in the VS2017 IDE
    ''' <summary>
    ''' Filled by InitKey from the key handler's LoadKey and Nothing until something assigns it.
    ''' </summary>
    Public WithEvents regData As GalteZa.DLCoreEngineCs.DLRegData
    Private WithEvents CF As New GalteZa.Common.DLCommonFunctions 'init explicitedly because there is a bug in the VS2017 IDE
    Public IsFirstLoad As Boolean = True
    Public AutoStartParameters As New AutoStartParametersStruct
    Public Function DataGridToCreateTableStatement(ByVal dg As DataGridView, ByVal TableName As String _
                                                 , ByVal CreateIdentityColumn As Boolean _
                                                 , Optional ByVal DestinationServerType As GalteZa.SQLLibConnectionSettings.Server_Type_Enum = GalteZa.SQLLibConnectionSettings.Server_Type_Enum.SqlServer) As String
        ' Stays empty when the grid or its data source is missing or generation throws, so callers
        ' get an empty string rather than Nothing.
        Dim rv As String = ""
        'get data from datatable
        Try
            Dim SQL As New GalteZa.SqlLib
            ' The destination server type is set on the generator before the statement is built,
            ' and it defaults to SqlServer.
            If dg IsNot Nothing AndAlso dg.DataSource IsNot Nothing Then
                SQL.Settings.Server_Type = DestinationServerType
                ' Late-bound set of the source's table name so the statement is built for
                ' TableName. The CType below needs the source to be a DataTable, and an
                ' InvalidCastException is caught and reported.
                dg.DataSource.tablename = TableName
                rv = SQL.ShowCreateTableSQLSyntaxFromDataTable(CType(dg.DataSource, DataTable), False, "", CreateIdentityColumn, False, True, False, False)
            End If
            SQL = Nothing
        Catch ex As Exception
            ReportError(ex, "", GalteZa.DLLogger.LogSeverity_Enum.FatalError)
        End Try
        Return rv
    End Function

    Public Sub InitLog()
        WR.myLogger = MyLogger
        ' MyLogger is handed to WR first and then overwritten by the logger WR.InitLog returns, so
        ' later writes through MyLogger go to that returned instance.
        MyLogger = WR.InitLog(Application.ProductName, 128)
        WR.InitReg(Application.ProductName, Application.ExecutablePath)
    End Sub

    ''' <summary>
    ''' Starts a new copy with the "runas" verb and then ends this process with exit code 1.
    ''' Execution never continues past Environment.Exit, so callers never get control back. When the
    ''' start fails or the user declines the elevation prompt, the error is reported and the caller
    ''' goes on.
    ''' </summary>
    Public Sub RunAsAdministrator(ByVal appName As String)
        Dim proc As ProcessStartInfo = New ProcessStartInfo(appName)
        proc.UseShellExecute = True
        proc.Verb = "runas"

        Try
            Process.Start(proc)
        Catch ex As System.ComponentModel.Win32Exception
            ReportError(ex, "RunAsAdministrator", GalteZa.DLLogger.LogSeverity_Enum.LogSeverity_Warning)
            Return
        End Try
        Environment.Exit(1)

        Return
    End Sub

    Public Sub InitKey()
        Dim k As New GalteZa.DLCoreEngineCs.DLKeyHandler
        k.PW = WR ' initialize the wrapper
        k.Product = 0
        k.keyPath = Application.StartupPath
        regData = k.LoadKey()
        ' A key that fails validation keeps its failure reason in RegistrationComments. Only a
        ' reason containing "denied", compared in lower case, triggers an elevated restart, and a
        ' successful restart ends this process inside RunAsAdministrator.
        If Not regData.IsValid Then
            regData.RegistrationComments = k.InvalidKeyReason
            If k.InvalidKeyReason.ToLower.Contains("denied") Then
                MyLogger.WriteToLog("Re-running as Administrator")
                RunAsAdministrator(Application.ExecutablePath)
            End If
        End If
    End Sub

    Public Sub ReportError(ByVal ex As Exception, Optional ByVal sName As String = "", Optional ByVal overrideDefaultSeverity As GalteZa.DLLogger.LogSeverity_Enum = GalteZa.DLLogger.LogSeverity_Enum.FatalError, Optional ByVal includeMsgBox As Boolean = False, Optional ByVal extraInfo As String = Nothing)
        ' The default severity is FatalError unless the caller overrides it, and the last argument
        ' to WR is always False.
        WR.ReportError(ex, sName, overrideDefaultSeverity, includeMsgBox, extraInfo, False)
    End Sub

    Public Sub WriteDebug(ByVal message As String, Optional ByVal messageSource As String = "", Optional ByVal severity As GalteZa.DLLogger.LogSeverity_Enum = GalteZa.DLLogger.LogSeverity_Enum.Debug)
        WR.WriteDebug(message, messageSource, severity)
    End Sub

    Public Function ClipboardToDatatable(Optional ByVal LimitInputSize As Boolean = False, Optional ByVal LimitInputSizeKb As Integer = 0, Optional ByVal headersIncluded As Boolean = True, Optional ByVal treatNullStringAsNull As Boolean = False, Optional ByVal EliminateQuotedIdentifiers As Boolean = False, Optional ByVal UseTextQualifier As Boolean = False, Optional ByVal TextQualifier As String = "") As DataTable
        Dim clipFunctions As New GalteZa.Common.DLCommonFunctions
        Dim rv As DataTable = Nothing
        Try
            ' The size cap is applied only when LimitInputSize is True. For example,
            ' LimitInputSize False with LimitInputSizeKb 512 still gives the parser 0.
            If LimitInputSize Then
                clipFunctions.LimitInputSizeKb = LimitInputSizeKb
            Else
                clipFunctions.LimitInputSizeKb = 0
            End If
            clipFunctions.headersIncluded = headersIncluded
            clipFunctions.treatNullStringAsNull = treatNullStringAsNull
            clipFunctions.EliminateQuotedIdentifiers = EliminateQuotedIdentifiers
            clipFunctions.UseTextQualifier = UseTextQualifier
            clipFunctions.TextQualifier = TextQualifier
            rv = clipFunctions.ClipboardToDataTable
        Catch ex As Exception
            ReportError(ex, "Main.ClipboardToDatatable", CType(-1, GalteZa.DLLogger.LogSeverity_Enum))
        Finally
            clipFunctions = Nothing
        End Try
        ' Nothing when parsing threw, after the error has been reported.
        Return rv
    End Function

    Public Function isNewVersionAvailable() As Boolean
        ' The running ProductVersion is the baseline, and the upgrade XML must be loaded from the
        ' configured path before IsUpdateRequired is asked. There is no handler here, so failures
        ' reach the caller.
        Dim updater As New GalteZa.DLUpdater(Application.ProductVersion)
        updater.xmlHttpPath = My.Settings.xmlHttpPath
        updater.LoadUpgradeXML()
        Dim retVal = updater.IsUpdateRequired()
        WriteDebug("Version check using " & updater.xmlHttpPath)
        MyLogger.WriteToLog("Version check result: " & CStr(retVal))
        Return retVal
    End Function

    Public Sub _msgBoxWarning(ByVal msg As String, Optional ByVal title As String = "")
        ' An empty title falls back to the product name, and each popup is modal and disposed
        ' after it closes.
        If title = "" Then title = Application.ProductName
        With New DLPopup(DLPopup.MessageStyle_Enum.NotDefined, msg)
            .PopupTitle = title
            .PopupColorStyle = DLPopup.ColorStyle_Enum.Yellow
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    Public Sub _msgBoxError(ByVal msg As String, Optional ByVal title As String = "")
        If title = "" Then title = Application.ProductName
        With New DLPopup(DLPopup.MessageStyle_Enum.NotDefined, msg)
            .PopupTitle = title
            .PopupColorStyle = DLPopup.ColorStyle_Enum.Red
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    Public Sub _msgBoxInfo(ByVal msg As String, Optional ByVal title As String = "")
        If title = "" Then title = Application.ProductName
        ' Unlike the warning and error popups, this one uses PopupNoAutoClose, set both in the
        ' constructor and on the property.
        With New DLPopup(DLPopup.MessageStyle_Enum.PopupNoAutoClose, msg)
            .PopupTitle = title
            .PopupMessageStyle = DLPopup.MessageStyle_Enum.PopupNoAutoClose
            .PopupColorStyle = DLPopup.ColorStyle_Enum.Blue
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    Public Function _msgBoxQuestion(ByVal msg As String, Optional ByVal title As String = "") As DialogResult
        If title = "" Then title = Application.ProductName
        Dim q As New DLPopup(DLPopup.MessageStyle_Enum.DialogQuestion, msg)
        With q
            .PopupTitle = title
            .PopupColorStyle = DLPopup.ColorStyle_Enum.Green
            .ShowDialog()
            .Dispose()
        End With
        ' The answer is read from the form's DialogResult after ShowDialog has returned and the
        ' popup has been disposed.
        Return q.DialogResult
    End Function

    Public Function GetAutoConnectServerAddress() As Global.GalteZa.Interfaces.DLGlobalInterfaces.IRepositoryServer
        Try
            ' Without a /connect switch the method returns Nothing at once.
            Dim connectCmd As String = CF.ParseCommandLineArgs(System.Environment.GetCommandLineArgs, "/connect")

            If connectCmd IsNot Nothing Then
                ' Takes the text after the colon. The braces are then stripped, so
                ' "/connect:{guid}" and "/connect:guid" both give a bare GUID string.
                Dim switchValue As String = CF.ParseCommandLineValues(System.Environment.GetCommandLineArgs, "/connect", ":", False)
                switchValue = switchValue.Replace("{", "")
                switchValue = switchValue.Replace("}", "")
                Dim guid1 As Guid
                If CF.IsGuid(switchValue, True) Then
                    guid1 = New Guid(switchValue)
                    Dim RC As New UCRepository.UCRepository(WR.myLogger, WR.Reg)
                    RC.RepositoryItems.InitStandaloneConnection()
                    ' Loads the saved server for that GUID through a standalone repository
                    ' connection. A record with no address counts as an unknown GUID and falls
                    ' through to Nothing.
                    Dim srv As Global.GalteZa.Interfaces.DLGlobalInterfaces.IRepositoryServer = RC.RepositoryItems.serverLoad(guid1, Nothing, Nothing)
                    If srv.serverAddress Is Nothing Then
                        WriteDebug("Invalid auto-connect guid sent: " & switchValue, "8")
                    Else
                        Return srv
                    End If
                Else
                    WriteDebug("Invalid auto-connect guid sent: " & switchValue, "8")
                End If
            Else
                Return Nothing
            End If
        Catch ex As Exception
            ReportError(ex, "GetAutoConnectServerAddress")
        End Try
        ' Reached for invalid GUIDs, servers without an address and caught exceptions.
        Return Nothing
    End Function

    ''' <summary>
    ''' The straight-line distance between two screen locations.
    ''' </summary>
    Public Function LocationDistance(ByVal a As Point, ByVal b As Point) As Double
        ' Example: (0,0) and (3,4) give Sqrt(9 + 16) = 5.
        Return Math.Sqrt((a.X - b.X) ^ 2 + (a.Y - b.Y) ^ 2)
    End Function

    Sub Main()
        Dim frm As New frmMainScreen
        ' Application.Run blocks until frmMainScreen closes, and then Main returns.
        Application.Run(frm)
    End Sub

End Module
