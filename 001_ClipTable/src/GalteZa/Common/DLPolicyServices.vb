' Decides whether an encrypted expiry date has passed, judging the current time by the latest of
' several independent clocks so that turning back only the local clock does not undo expiry. A
' caller sets keyCode and TBDateStringEnc, then calls IsTBExpired, which decrypts the date and
' compares it with getLatestTBDate. getLatestTBDate gathers the local time, the newest process
' start time, a time fetched over HTTP and the domain controller time, and takes the largest with
' maxOfDates. Failures in a source are passed to mdlMain.ReportError or replaced by the local
' time, and messages from this class go through the shared MyLogger.
Option Compare Text
Option Strict Off
Imports System.DirectoryServices.ActiveDirectory
Imports Microsoft.SqlServer.Management.Smo


Namespace GalteZa.Common
Public Class DLPolicyServices
    Public MyLogger As DLLogger = New DLLogger
    Private MyCommon As DLCommonFunctions = New DLCommonFunctions

    ''' <summary>
    ''' Setting the logger also hands it to MyCommon, so both objects write to the same log. The
    ''' getter returns the public MyLogger field, which can also be replaced directly without
    ''' reaching MyCommon.
    ''' </summary>
    Public Property LoggerObject() As DLLogger
        Get
            Return MyLogger
        End Get
        Set(ByVal Value As DLLogger)
            MyLogger = Value
            If Not MyCommon Is Nothing Then
                MyCommon.LoggerObject = Value
            End If
        End Set
    End Property


    Public Property keyCode As String = "YOUR_KEY_CODE"
    Public Property TBDateStringEnc As String

    ''' <summary>
    ''' The class name and, when given, the function name are put before the text with no space, so
    ''' FunctionName "Check" and text "done" give "[DLPolicyServices].[Check]done".
    ''' </summary>
    Private Sub WriteDebug(ByVal sText As String, Optional ByVal Sev As DLLogger.LogSeverity_Enum = DLLogger.LogSeverity_Enum.LogSeverity_Verbose, Optional ByVal FunctionName As String = "")
        Dim BuildString As String = "[DLPolicyServices]"
        If Not FunctionName = "" Then
            BuildString = BuildString & ".[" & FunctionName & "]"
        End If
        BuildString = BuildString & sText
        MyLogger.WriteToLog(BuildString, Sev)
    End Sub

    Enum DomainTimeFetchTypeEnum
        DomainTimeFetchTypeProcess = 0
        DomainTimeFetchTypeActiveDirectory = 1
    End Enum

    ''' <summary>
    ''' TBDateStringEnc must be set before this is called. keyCode is given both to the object and
    ''' as a call argument, and the string DLDecrypt returns is passed back unchecked; IsTBExpired
    ''' then tests it with IsDate.
    ''' </summary>
    Friend Function decryptTBDateString() As String

        Dim EncDec As New DLEncDec
        EncDec.KeyCode = keyCode
        Dim decString As String = EncDec.DLDecrypt(TBDateStringEnc, DLEncDec.KeyCodeValues_Enum.KeyCode_Combined, keyCode, 5, True)
        EncDec = Nothing

        Return decString

    End Function

    ''' <summary>
    ''' curMax starts as Nothing, which for a Date is Date.MinValue, so slots left at their default
    ''' never win and an empty array returns MinValue. For example, {MinValue, t1, t2} with t2 the
    ''' latest returns t2.
    ''' </summary>
    Private Function maxOfDates(ByVal dateArray As Date()) As Date
        Dim curMax As Date
        Dim d As Date

        curMax = Nothing

        For Each d In dateArray
            If d > curMax Then
                curMax = d
            End If
        Next d

        Return curMax
    End Function

    Private Function minOfDates(ByVal dateArray As Date()) As Date
        Dim curMin As Date
        Dim d As Date

        curMin = Nothing

        For Each d In dateArray
            If d < curMin Then
                curMin = d
            End If
        Next d

        Return curMin
    End Function

    ''' <summary>
    ''' Returns the downloaded body, or an empty string if the request throws. The error goes to
    ''' mdlMain.ReportError instead of being raised, so callers test the length.
    ''' </summary>
    Private Function getHTTPResult(ByVal url As String) As String
        Dim strResult As String = ""
        Try
            Dim webSEnv As New System.Net.WebClient
            strResult = webSEnv.DownloadString(url)     ' no timeout is set - we wait for the result
        Catch ex As Exception
            mdlMain.ReportError(ex, url, DLLogger.LogSeverity_Enum.LogSeverity_Error, False, Nothing)
        End Try
        Return strResult
    End Function

    Friend Function getAtomicTime(ByVal bUseLocalTimeOnError As Boolean) As Date
        '
        ' One such style is the XML based interface provided by Yahoo
        '
        Dim xmlResult As String = getHTTPResult("http://developer.yahooapis.com/TimeService/V1/getTime?appid=YOUR_APP_ID")
        Dim sTime As String = ""
        ' Seconds read from the reply are added to this base date. With Option Strict Off the
        ' string literal converts to a Date implicitly.
        Dim dTime As Date = "01/01/1970"
        If xmlResult.Length > 0 And xmlResult.Contains("<Timestamp>") Then
            Dim iFrom As Integer
            Dim iTo As Integer
            ' The value is the text between the first opening and closing Timestamp tags, so a
            ' reply containing "<Timestamp>86400</Timestamp>" yields "86400".
            iFrom = xmlResult.IndexOf("<Timestamp>")
            iTo = xmlResult.IndexOf("</Timestamp>")
            sTime = xmlResult.Substring(iFrom + Len("<Timestamp>"), iTo - (iFrom + Len("<Timestamp>")))
        End If
        ' A reply of 86400 gives the base date plus one day. A missing or non-numeric value gives
        ' Now when bUseLocalTimeOnError is set; otherwise it leaves the base date, which loses in
        ' maxOfDates to any real clock.
        If IsNumeric(sTime) Then
            dTime = dTime.AddSeconds(CDbl(sTime))
        ElseIf bUseLocalTimeOnError Then
            dTime = Now
        End If

        Return dTime
    End Function

    ''' <summary>
    ''' Reads the time in one of two ways: by running NET TIME and parsing its output, or through
    ''' Active Directory from a domain controller that serves time. If dTime is never assigned it
    ''' stays Date.MinValue. The outer Catch logs unexpected failures at error level and does not
    ''' apply the local-time fallback.
    ''' </summary>
    Friend Function getDomainTime(ByVal bUseLocalTimeOnError As Boolean, ByVal DomainTimeFetchType As DomainTimeFetchTypeEnum) As Date
        Dim dTime As Date
        Try
            If DomainTimeFetchType = DomainTimeFetchTypeEnum.DomainTimeFetchTypeProcess Then
                Dim oNet As System.Diagnostics.Process = New System.Diagnostics.Process()
                With oNet.StartInfo
                    .FileName = "NET.EXE"
                    .Arguments = "TIME"
                    .WindowStyle = ProcessWindowStyle.Hidden
                    .RedirectStandardOutput = True
                    .UseShellExecute = False
                    .WindowStyle = ProcessWindowStyle.Minimized
                End With
                oNet.Start()
                oNet.WaitForExit()

                ' The output is read after the process exits. The date text runs from just after
                ' the first "is " up to the next CRLF and is converted implicitly to a Date; if
                ' that fails, Now is used when allowed.
                Dim sOutput As String = oNet.StandardOutput.ReadToEnd

                If sOutput.Contains("is") Then
                    Try
                        Dim iFrom As Integer
                        Dim iTo As Integer
                        iFrom = sOutput.IndexOf("is ") + 3
                        iTo = sOutput.IndexOf(vbCrLf, iFrom)
                        dTime = sOutput.Substring(iFrom, iTo - iFrom)
                    Catch ex As Exception
                        If bUseLocalTimeOnError Then
                            dTime = Now
                        End If
                    End Try
                End If
            Else
                Try
                    Dim ctx As New DirectoryContext(DirectoryContextType.Domain)
                    ' If FindOne finds no suitable controller it throws. That lands in the Catch
                    ' below, is logged as a warning and is replaced by Now when allowed.
                    Dim dc As DomainController = DomainController.FindOne(ctx, LocatorOptions.TimeServerRequired)

                    dTime = dc.CurrentTime

                Catch ex As Exception
                    mdlMain.ReportError(ex, "getDomainTime", DLLogger.LogSeverity_Enum.LogSeverity_Warning, False, Nothing)

                    If bUseLocalTimeOnError Then
                        dTime = Now
                    End If
                End Try
            End If
        Catch ex As Exception
            mdlMain.ReportError(ex, "getDomainTime", DLLogger.LogSeverity_Enum.LogSeverity_Error, False, Nothing)
        End Try
        Return dTime
    End Function

    ''' <summary>
    ''' Returns the latest StartTime among running processes, which cannot be earlier than the real
    ''' time at which that process began. An exception from any process ends the scan and keeps the
    ''' newest time found so far. Now is used only when nothing was found and bUseLocalTimeOnError
    ''' is set.
    ''' </summary>
    Friend Function getNewestProcessTime(ByVal bUseLocalTimeOnError As Boolean) As Date
        '
        ' This can be used to compare if a system clock has been rewound to a previous time
        '	(but not if its a *p* time as any process would have to have started in that time)
        '
        Dim pProcessList() As System.Diagnostics.Process = System.Diagnostics.Process.GetProcesses()
        Dim dCurrentLastProcess As Date
        Dim i As Integer

        Try
            For i = 0 To pProcessList.Length - 1
                If pProcessList(i).StartTime > dCurrentLastProcess Then
                    dCurrentLastProcess = pProcessList(i).StartTime
                End If
            Next
        Catch ex As Exception
            If bUseLocalTimeOnError And dCurrentLastProcess = Nothing Then
                dCurrentLastProcess = Now
            End If
        End Try

        Return dCurrentLastProcess
    End Function

    ' compares latest date for:
    '		- the local system time
    '		- last startup time of the running processes
    '		- an atomic source time
    '		- the domain controller time
    '
    '	We can hopefully assume that none of these are in the future... 


    Friend Function getLatestTBDate() As Date
        ' There are four slots, indices 0 to 3. Each source is asked to fall back to Now on error.
        ' If a call throws anyway, the later slots stay Date.MinValue, and maxOfDates still
        ' returns the latest value gathered.
        Dim curMax(3) As Date

        Try
            curMax(0) = Now
            curMax(1) = getNewestProcessTime(True)
            curMax(2) = getAtomicTime(True)
            curMax(3) = getDomainTime(True, DomainTimeFetchTypeEnum.DomainTimeFetchTypeActiveDirectory)
        Catch ex As Exception
            mdlMain.ReportError(ex, "", DLLogger.LogSeverity_Enum.LogSeverity_Error, False, Nothing)
        End Try

        Return maxOfDates(curMax)
    End Function

    ''' <summary>
    ''' Returns False only when the decrypted text is a valid date and the latest known time is not
    ''' after it; a string that is not a date counts as expired. Because the maximum of all sources
    ''' is used, a single clock past the stored date is enough to return True.
    ''' </summary>
    Public Function IsTBExpired() As Boolean
        Dim decodedString As String = decryptTBDateString()
        If IsDate(decodedString) Then
            Dim TBDate As Date = CDate(decodedString)

            If getLatestTBDate() > TBDate Then
                Return True
            Else
                Return False
            End If
        End If
        Return True
    End Function


    Sub New()

    End Sub
End Class
End Namespace
