' Converts a DataTable to a pair of XML strings, one for the schema and one for the data, converts
' such a pair back, and stores the pair in a gzip-compressed file. Saving runs dataTableToXMLText
' and then SaveXMLDataToDataTableFile, which writes the schema, a "<!data!>" marker line and then
' the data. Loading reads the whole file, splits it at the first marker and passes both parts to
' XMLTextToDataTable. The conversion and save methods report errors through ReportError and return
' a default result, while the file-reading method lets exceptions reach the caller.
Imports System.IO
Imports System.Xml
Imports ClipTable.GalteZa.Common

Namespace GalteZa.Common
Public Class DLDataTablesHandler
    Public Structure structXmlSchemaData
        Public xmlSchema As String
        Public xmlData As String
    End Structure

    ''' <summary>
    ''' For a Nothing table or a failed conversion, the result stays the default structure with both
    ''' strings Nothing.
    ''' </summary>
    Public Function dataTableToXMLText(dt As DataTable) As structXmlSchemaData
        Dim xml As String = ""
        Dim xmlData As String = ""
        dataTableToXMLText = Nothing
        Try
            If dt IsNot Nothing Then
                Dim ms As MemoryStream = New MemoryStream()
                Dim ms2 As MemoryStream = New MemoryStream()
                dt.WriteXmlSchema(ms)
                dt.WriteXml(ms2)
                ' Writing leaves each stream positioned at its end, so without rewinding ReadToEnd
                ' would return empty strings.
                ms.Position = 0
                ms2.Position = 0
                Dim sr As StreamReader = New StreamReader(ms)
                xml = sr.ReadToEnd
                sr = Nothing
                sr = New StreamReader(ms2)
                xmlData = sr.ReadToEnd
                dataTableToXMLText = Nothing
                dataTableToXMLText.xmlSchema = xml
                dataTableToXMLText.xmlData = xmlData
            End If
        Catch ex As Exception
            ReportError(ex, "", DLLogger.LogSeverity_Enum.LogSeverity_Error, False, Nothing)
        End Try


    End Function

    Public Function XMLTextToDataTable(xmlText As structXmlSchemaData) As DataTable
        Dim dt As DataTable = New DataTable

        Try

            ' A Nothing field makes GetBytes throw, which is caught here, and a new empty table is
            ' returned.
            Dim mS As MemoryStream = New MemoryStream(System.Text.Encoding.UTF8.GetBytes(xmlText.xmlSchema))
            Dim mS2 As MemoryStream = New MemoryStream(System.Text.Encoding.UTF8.GetBytes(xmlText.xmlData))

            Dim sR As StreamReader = New StreamReader(mS)
            ' The schema is read before the data so that ReadXml fills the columns the schema
            ' defines. DTDs are prohibited and no resolver is set, so external references in the
            ' text are not fetched.
            dt.ReadXmlSchema(New XmlTextReader(sR) With {.DtdProcessing = DtdProcessing.Prohibit, .XmlResolver = Nothing, .WhitespaceHandling = WhitespaceHandling.Significant})
            sR = Nothing
            sR = New StreamReader(mS2)
            dt.ReadXml(New XmlTextReader(sR) With {.DtdProcessing = DtdProcessing.Prohibit, .XmlResolver = Nothing, .WhitespaceHandling = WhitespaceHandling.Significant})


        Catch ex As Exception
            ' If the data fails after the schema has loaded, the partly filled table is still
            ' returned.
            ReportError(ex, "", DLLogger.LogSeverity_Enum.LogSeverity_Error, False, Nothing)
        End Try

        Return dt

    End Function


    Public Function SaveXMLDataToDataTableFile(xmlText As structXmlSchemaData, filename As String) As Boolean
        SaveXMLDataToDataTableFile = False


        Try
            Dim writer As StreamWriter
            Dim gZipStream As System.IO.Compression.GZipStream
            ' FileMode.Create overwrites an existing file. Using releases the file after a write
            ' error too.
            Using fStream As New FileStream(filename, FileMode.Create)
                gZipStream = New System.IO.Compression.GZipStream(fStream, System.IO.Compression.CompressionMode.Compress)

                writer = New StreamWriter(gZipStream)

                writer.WriteLine(xmlText.xmlSchema)
                ' The loader splits the file text at the first occurrence of this marker.
                writer.WriteLine("<!data!>")

                writer.WriteLine(xmlText.xmlData)

                ' Closing the writer also closes the gzip stream, which flushes the remaining text
                ' and the gzip footer before the file is closed.
                writer.Close()
            End Using
            SaveXMLDataToDataTableFile = True
        Catch ex As Exception
            ReportError(ex, "", DLLogger.LogSeverity_Enum.LogSeverity_Error, False, Nothing)
            SaveXMLDataToDataTableFile = False
        End Try

    End Function

    Public Function SaveDataTableToDataTableFile(dt As DataTable, filename As String) As Boolean
        SaveDataTableToDataTableFile = False

        ' The Boolean reflects only the file write. A failed conversion still produces a file with
        ' empty parts and returns True.
        SaveDataTableToDataTableFile = SaveXMLDataToDataTableFile(dataTableToXMLText(dt), filename)

    End Function

    Public Function LoadXmlDataFromDataTableFile(filename As String) As structXmlSchemaData
        Dim reader As System.IO.StreamReader
        Dim gZipStream As System.IO.Compression.GZipStream
        Dim fileText As String = ""

        LoadXmlDataFromDataTableFile = Nothing

        ' This method has no Catch, so file and decompression errors reach the caller; the file
        ' is closed either way.
        Using fStream As New FileStream(filename, FileMode.Open)
            gZipStream = New System.IO.Compression.GZipStream(fStream, System.IO.Compression.CompressionMode.Decompress)

            reader = New StreamReader(gZipStream)
            fileText = reader.ReadToEnd
            Dim dataPos As Long
            dataPos = fileText.IndexOf("<!data!>")
            ' Example: file text "AB\n<!data!>\nCD\n" has length 15 and the marker at index 3. The
            ' schema is Left 3 = "AB\n", and the data is Right(15 - 11) = "\nCD\n", where 8 is the
            ' marker length. Text without the marker gives -1, and Left throws.
            LoadXmlDataFromDataTableFile.xmlSchema = Left(fileText, CInt(dataPos))
            LoadXmlDataFromDataTableFile.xmlData = Right(fileText, CInt(Len(fileText) - (dataPos + 8)))
        End Using
    End Function

    Public Function LoadDataTableFromDataTableFile(filename As String) As DataTable
        Dim xmlText As structXmlSchemaData

        xmlText = LoadXmlDataFromDataTableFile(filename)
        ' File errors propagate from here, but parse errors are reported inside XMLTextToDataTable
        ' and give an empty or partial table.
        Return XMLTextToDataTable(xmlText)

    End Function


End Class
End Namespace
