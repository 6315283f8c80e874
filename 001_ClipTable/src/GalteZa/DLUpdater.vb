Imports System
Imports System.ComponentModel
Imports System.IO

Namespace GalteZa

''' <summary>
''' DLUpdater - assumes version format is ANN.NNN.N.N
''' where N = 0..9
''' </summary>
Public Class DLUpdater

    'Properties

    ''' <summary>
    ''' URL for XML File
    ''' </summary>
    Public Property xmlHttpPath As String

    ''' <summary>
    ''' Local version of XML file
    ''' </summary>
    Public Property xmlFile As System.Xml.XmlDocument

    ''' <summary>
    ''' Name of product's download
    ''' </summary>
    Public Property productname As String = ""

    ''' <summary>
    ''' numeric value of the latest version
    ''' </summary>
    Public Property latestversion As Double = 0.0

    ''' <summary>
    ''' Description of what has changed
    ''' </summary>
    Public Property recentchanges As String = ""

    ''' <summary>
    ''' release date of the data
    ''' </summary>
    Public Property releaseDate As String

    ''' <summary>
    ''' URL to download new software
    ''' </summary>
    Public Property downloadlink As String = ""

    ''' <summary>
    ''' Downloaded file
    ''' </summary>
    Public Property LocalFile As String = ""


    ''' <summary>
    ''' current product version, converted into numeric format
    ''' </summary>
    Private currentProductVersion As Double

    ''' <summary>
    ''' Support conversion between various types of version numbers
    ''' </summary>
    Private _currentProductVersionString As String

    Private Function ProductVersionToDouble() As Double

        Dim ret As Double = 0.0
        Dim oindex As Integer
        Dim strver As String = ""

        oindex = InStr(_currentProductVersionString, ".")
        strver = Left(_currentProductVersionString, oindex)
        strver = strver & Replace(Right(_currentProductVersionString, Len(_currentProductVersionString) - oindex), ".", "")
        If IsNumeric(strver) = True Then
            ret = CDbl(strver)
        End If

        Return ret

    End Function
    Public Property currentProductVersionString As String
        Get
            Return _currentProductVersionString
        End Get
        Set(ByVal value As String)
            _currentProductVersionString = value
            'Setting the string portion also make it convert the current version
            currentProductVersion = Me.ProductVersionToDouble
        End Set
    End Property

    Private Function getSingleXMLValue(ByVal tagName As String)
        Dim temp As Object

        Try
            Dim nodelist As System.Xml.XmlNodeList = xmlFile.GetElementsByTagName(tagName)

            temp = nodelist.Item(0).FirstChild.Value.ToString

        Catch ex As Exception
            ReportError(ex, "", DLLogger.LogSeverity_Enum.LogSeverity_Error, False, Nothing)
            temp = Nothing
        End Try
        Return temp

    End Function

    Public Function LoadUpgradeXML() As Boolean

        Dim retvalue As Boolean

        xmlFile = New System.Xml.XmlDocument

        Try

            xmlFile.Load(Me.xmlHttpPath)
            WriteDebug("version xml: " & xmlFile.InnerXml, "", DLLogger.LogSeverity_Enum.LogSeverity_Verbose)
            Me.productname = getSingleXMLValue("productname").ToString


            Me.latestversion = getSingleXMLValue("latestversion")
            Me.recentchanges = getSingleXMLValue("recentchanges").ToString
            Me.downloadlink = getSingleXMLValue("downloadlink").ToString

            Me.releaseDate = getSingleXMLValue("releasedate")

            retvalue = True

        Catch ex As Exception
            ReportError(ex, "", DLLogger.LogSeverity_Enum.LogSeverity_Error, False, Nothing)
            retvalue = False
        End Try


        Return retvalue

    End Function

    Public Function IsUpdateRequired() As Boolean

        Dim retvalue As Boolean

        Try
            If Me.latestversion = 0.0 Then
                LoadUpgradeXML()

            End If

            WriteDebug("IsUpdateRequired results: Latest=" & Me.latestversion & ", Current = " & currentProductVersion, "", DLLogger.LogSeverity_Enum.LogSeverity_Verbose)

            If Me.latestversion > currentProductVersion Then
                retvalue = True
            Else

                retvalue = False
            End If
        Catch ex As Exception
            ReportError(ex, "", DLLogger.LogSeverity_Enum.LogSeverity_Error, False, Nothing)
            retvalue = False
        End Try

        Return retvalue

    End Function

    Public Event DownloadProgress(ByVal prDone As Integer)
    Public Event DownloadStarting(ByVal downloadUrl As String)
    Public Event DownloadCompleted(ByVal isSuccess As Boolean)

    Public Function downloadNewVersion() As Boolean

        LocalFile = System.IO.Path.GetTempPath

        Dim oindex As Integer
        oindex = InStrRev(downloadlink, "/")
        ' A backslash also parts folders on Windows, so the file name starts after the last of either
        ' and the file stays in the temp folder.
        If InStrRev(downloadlink, "\") > oindex Then
            oindex = InStrRev(downloadlink, "\")
        End If

        LocalFile &= Right(downloadlink, Len(downloadlink) - oindex)

        RaiseEvent DownloadStarting(downloadlink)

        Try

            DownLoadFileInBackground(Me.downloadlink, Me.LocalFile)

            Return True

        Catch ex As Exception
            RaiseEvent DownloadCompleted(False)

            Return False
        End Try

    End Function

    Private Sub DownLoadFileInBackground(ByVal address As String, ByVal localFile As String)
        Dim client As New System.Net.WebClient


        AddHandler client.DownloadFileCompleted, AddressOf DownloadCompletedCallback
        AddHandler client.DownloadProgressChanged, AddressOf DownloadProgressCallback


        Dim uri As New System.Uri(address)
        client.DownloadFileAsync(uri, localFile)

    End Sub
    Private Sub DownloadCompletedCallback(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
        CType(sender, System.Net.WebClient).Dispose()
        RaiseEvent DownloadCompleted(e.Error Is Nothing AndAlso Not e.Cancelled)

    End Sub

    Private Sub DownloadProgressCallback(ByVal sender As System.Object, ByVal e As System.Net.DownloadProgressChangedEventArgs)
        RaiseEvent DownloadProgress(e.ProgressPercentage)
    End Sub

    Public Sub New(ByVal productVersion As String)
        currentProductVersionString = productVersion
    End Sub
End Class
End Namespace
