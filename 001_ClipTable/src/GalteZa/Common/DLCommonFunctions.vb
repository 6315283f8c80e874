Imports System.Globalization
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Namespace GalteZa.Common
''' <summary>
''' Turns clipboard, file and dropped text (delimited, XML or JSON) into a DataTable, following the
''' import options set on the properties before the call, plus small helpers for hex and escape
''' sequences, command-line switches, files and the CPU.
''' </summary>
Public Class DLCommonFunctions

    Public Event ProgressChanged(ByVal progText As String, ByVal prComplete As Integer)

    Public Enum LastImportRunStatusEnum
        ImportSucceeded = 1
        ImportFailed = 2
        ImportPartial = 3
    End Enum

    ''' <summary>
    ''' The column (Field) and row (Row) delimiters of the last delimited text parse, as used by the
    ''' BULK INSERT and bcp scripts.
    ''' </summary>
    Public Structure DelimitersStruct
        Public Field As String
        Public Row As String
    End Structure

    Private MyLogger As DLLogger = Nothing
    Private CancelRequested As Boolean = False
    Private CpuCounter As PerformanceCounter = Nothing

    Public Property LoggerObject() As DLLogger
        Get
            Return MyLogger
        End Get
        Set(ByVal Value As DLLogger)
            MyLogger = Value
        End Set
    End Property

    Public Property CurrentDelimiters As DelimitersStruct = New DelimitersStruct With {.Field = vbTab, .Row = vbCrLf}
    Public Property LastImportRunStatus As LastImportRunStatusEnum = LastImportRunStatusEnum.ImportFailed
    Public Property IsDataTruncated As Boolean = False

    '#Import options: set before calling one of the import functions
    Public Property headersIncluded As Boolean = True
    Public Property removeSpecialCharsFromFieldName As Boolean = False
    Public Property treatEmptyStringAsNull As Boolean = False
    Public Property treatNullStringAsNull As Boolean = False
    Public Property EliminateQuotedIdentifiers As Boolean = False
    Public Property UseTextQualifier As Boolean = False
    Public Property TextQualifier As String = """"
    Public Property EliminateCommaSeparatorInNumbers As Boolean = False
    Public Property OverrideColumnDelimiter As Boolean = False
    Public Property OverrideColumnDelimiterString As String = ","
    Public Property OverrideRowDelimiter As Boolean = False
    Public Property OverrideRowDelimiterString As String = vbCrLf
    Public Property IgnoreSerialDelimiterAppearance As Boolean = False
    Public Property FixedColNumberEnabled As Boolean = False
    Public Property FixedColNumberAutoCalculate As Boolean = True
    Public Property fixedColNumberValue As Integer = 0
    ''' <summary>0 means no limit. Otherwise the text is cut to this many KB (1024 characters each).</summary>
    Public Property LimitInputSizeKb As Long = 0
    Public Property RemovePartialLine As Boolean = False
    Public Property IsXMLString As Boolean = False
    Public Property AutomaticallyDetectXMLString As Boolean = False
    Public Property AutomaticallyDetectJsonString As Boolean = False
    Public Property OptimizeColumnDataTypes As Boolean = False

    ' Column delimiters tried by detection; on a tie the earlier one wins.
    Private ReadOnly DelimiterCandidates As String() = {vbTab, ",", ";", "|"}

    Private Sub Log(ByVal text As String, ByVal severity As DLLogger.LogSeverity_Enum)
        If MyLogger IsNot Nothing Then
            MyLogger.WriteToLog(text, severity, "DLCommonFunctions")
        End If
    End Sub

#Region "Import"

    ''' <summary>Returns Nothing (ImportFailed) when the clipboard holds no text.</summary>
    Public Function ClipboardToDataTable() As DataTable
        Dim text As String = Nothing
        If Clipboard.ContainsText() Then
            text = Clipboard.GetText()
        End If
        Return stringToDataTable(text, True, True, False, "clipboard")
    End Function

    Public Function FileToDataTable(ByVal fileName As String) As DataTable
        Return stringToDataTable(FileToString(fileName), True, True, False, fileName)
    End Function

    ''' <summary>
    ''' Stops a running stringToDataTable at its next character; the rows finished so far are
    ''' returned and LastImportRunStatus is ImportPartial.
    ''' </summary>
    Public Sub stringToDataTableCancel()
        CancelRequested = True
        Log("Import cancel requested", DLLogger.LogSeverity_Enum.LogSeverity_Warning)
    End Sub

    ''' <summary>
    ''' The one parser behind every import. applySizeLimit: LimitInputSizeKb cuts the text;
    ''' reportProgress: ProgressChanged is raised; forceXml: the text is read as XML whatever
    ''' IsXMLString says; sourceName: where the text came from, for the log.
    ''' Returns Nothing when nothing could be read (LastImportRunStatus ImportFailed).
    ''' </summary>
    Public Function stringToDataTable(ByVal inputString As String, Optional ByVal applySizeLimit As Boolean = True, Optional ByVal reportProgress As Boolean = True,
                                      Optional ByVal forceXml As Boolean = False, Optional ByVal sourceName As String = Nothing) As DataTable
        CancelRequested = False
        IsDataTruncated = False
        LastImportRunStatus = LastImportRunStatusEnum.ImportFailed
        If sourceName Is Nothing Then
            sourceName = "text"
        End If
        Dim dt As DataTable = Nothing
        Try
            If String.IsNullOrEmpty(inputString) Then
                Log("Nothing to import from " & sourceName, DLLogger.LogSeverity_Enum.LogSeverity_Warning)
                Return Nothing
            End If
            Log("Importing " & inputString.Length & " characters from " & sourceName, DLLogger.LogSeverity_Enum.LogSeverity_Verbose)

            If applySizeLimit AndAlso LimitInputSizeKb > 0 AndAlso inputString.Length > LimitInputSizeKb * 1024 Then
                inputString = inputString.Substring(0, CInt(LimitInputSizeKb * 1024))
                IsDataTruncated = True
                Log("Input truncated to " & LimitInputSizeKb & " KB", DLLogger.LogSeverity_Enum.LogSeverity_Warning)
            End If

            Dim trimmed As String = inputString.TrimStart()
            If IsXMLString OrElse forceXml Then
                dt = XmlToDataTable(inputString)
            Else
                If AutomaticallyDetectXMLString AndAlso trimmed.StartsWith("<") Then
                    dt = TryParse(AddressOf XmlToDataTable, inputString, "XML")
                End If
                If dt Is Nothing AndAlso AutomaticallyDetectJsonString AndAlso (trimmed.StartsWith("[") OrElse trimmed.StartsWith("{")) Then
                    dt = TryParse(AddressOf JsonToDataTable, inputString, "JSON")
                End If
                If dt Is Nothing Then
                    dt = DelimitedToDataTable(inputString, reportProgress)
                End If
            End If

            If dt IsNot Nothing AndAlso OptimizeColumnDataTypes Then
                dt = OptimizeDatatableDataTypes(dt)
            End If
            If dt IsNot Nothing Then
                If CancelRequested Then
                    LastImportRunStatus = LastImportRunStatusEnum.ImportPartial
                Else
                    LastImportRunStatus = LastImportRunStatusEnum.ImportSucceeded
                End If
                Log("Imported " & dt.Rows.Count & " rows, " & dt.Columns.Count & " columns", DLLogger.LogSeverity_Enum.LogSeverity_Verbose)
            End If
        Catch ex As Exception
            Log("Import failed: " & ex.Message, DLLogger.LogSeverity_Enum.LogSeverity_Error)
            LastImportRunStatus = LastImportRunStatusEnum.ImportFailed
            dt = Nothing
        Finally
            ' 100 ends the progress display, whatever the outcome.
            If reportProgress Then
                RaiseEvent ProgressChanged("Import done", 100)
            End If
        End Try
        Return dt
    End Function

    ''' <summary>An automatically detected format that fails to parse falls back to delimited text.</summary>
    Private Function TryParse(ByVal parser As Func(Of String, DataTable), ByVal text As String, ByVal formatName As String) As DataTable
        Try
            Return parser(text)
        Catch ex As Exception
            Log("Text looked like " & formatName & " but is not: " & ex.Message, DLLogger.LogSeverity_Enum.LogSeverity_Verbose)
            Return Nothing
        End Try
    End Function

    ''' <summary>XML rows become table rows: of the tables the XML holds, the one with the most rows is taken.</summary>
    Private Function XmlToDataTable(ByVal text As String) As DataTable
        Dim ds As New DataSet
        ds.ReadXml(New StringReader(text), XmlReadMode.InferSchema)
        Dim src As DataTable = Nothing
        For Each t As DataTable In ds.Tables
            If src Is Nothing OrElse t.Rows.Count > src.Rows.Count Then
                src = t
            End If
        Next
        If src Is Nothing Then
            Throw New InvalidDataException("The XML holds no rows")
        End If
        ' Hidden columns are the keys DataSet adds to link nested elements.
        Dim cols As New List(Of DataColumn)
        Dim names As New List(Of String)
        For Each c As DataColumn In src.Columns
            If c.ColumnMapping <> MappingType.Hidden Then
                cols.Add(c)
                names.Add(c.ColumnName)
            End If
        Next
        Dim records As New List(Of List(Of String))
        For Each r As DataRow In src.Rows
            Dim rec As New List(Of String)
            For Each c In cols
                If r.IsNull(c) Then
                    rec.Add(Nothing)
                Else
                    rec.Add(r(c).ToString)
                End If
            Next
            records.Add(rec)
        Next
        Return BuildTable(names, records, ",")
    End Function

    ''' <summary>
    ''' A JSON array becomes rows, one column per property name of its objects. When the root is an
    ''' object, its property holding the array with the most items is that table; an object holding
    ''' no array becomes one row.
    ''' </summary>
    Private Function JsonToDataTable(ByVal text As String) As DataTable
        Dim reader As New JsonTextReader(New StringReader(text)) With {.DateParseHandling = DateParseHandling.None, .FloatParseHandling = FloatParseHandling.Decimal}
        Dim root As JToken = JToken.ReadFrom(reader)
        Dim table As JToken = root
        If root.Type = JTokenType.Object Then
            Dim largest As Integer = 0
            For Each p As JProperty In CType(root, JObject).Properties
                If p.Value.Type = JTokenType.Array AndAlso CType(p.Value, JArray).Count > largest Then
                    table = p.Value
                    largest = CType(p.Value, JArray).Count
                End If
            Next
        End If
        Dim items As New List(Of JToken)
        If table.Type = JTokenType.Array Then
            For Each item As JToken In table.Children
                items.Add(item)
            Next
        Else
            items.Add(table)
        End If
        Dim names As New List(Of String)
        Dim objects As New List(Of Dictionary(Of String, JToken))
        For Each item In items
            Dim values As New Dictionary(Of String, JToken)(StringComparer.OrdinalIgnoreCase)
            If item.Type = JTokenType.Object Then
                For Each p As JProperty In CType(item, JObject).Properties
                    values(p.Name) = p.Value
                Next
            Else
                values("Value") = item
            End If
            For Each k In values.Keys
                If Not names.Contains(k, StringComparer.OrdinalIgnoreCase) Then
                    names.Add(k)
                End If
            Next
            objects.Add(values)
        Next
        Dim records As New List(Of List(Of String))
        For Each o In objects
            Dim rec As New List(Of String)
            For Each n In names
                Dim v As JToken = Nothing
                If Not o.TryGetValue(n, v) OrElse v.Type = JTokenType.Null Then
                    rec.Add(Nothing)
                ElseIf TypeOf v Is JValue Then
                    rec.Add(Convert.ToString(CType(v, JValue).Value, CultureInfo.InvariantCulture))
                Else
                    rec.Add(v.ToString(Formatting.None))
                End If
            Next
            records.Add(rec)
        Next
        Return BuildTable(names, records, ",")
    End Function

    Private Shared Function TextAt(ByVal text As String, ByVal pos As Integer, ByVal s As String) As Boolean
        Return s.Length > 0 AndAlso pos + s.Length <= text.Length AndAlso String.CompareOrdinal(text, pos, s, 0, s.Length) = 0
    End Function

    Private Function DetectRowDelimiter(ByVal text As String) As String
        If OverrideRowDelimiter AndAlso Not String.IsNullOrEmpty(OverrideRowDelimiterString) Then
            Return OverrideRowDelimiterString
        ElseIf text.Contains(vbCrLf) Then
            Return vbCrLf
        ElseIf text.Contains(vbLf) Then
            Return vbLf
        ElseIf text.Contains(vbCr) Then
            Return vbCr
        End If
        Return vbCrLf
    End Function

    ''' <summary>
    ''' Looks at the first 50 lines with qualified parts removed. A delimiter found the same number of
    ''' times on every line wins (the most per line first); otherwise the one found most often.
    ''' </summary>
    Private Function DetectColumnDelimiter(ByVal text As String, ByVal rowDelimiter As String) As String
        If OverrideColumnDelimiter AndAlso Not String.IsNullOrEmpty(OverrideColumnDelimiterString) Then
            Return OverrideColumnDelimiterString
        End If
        Dim q As String = """"
        If UseTextQualifier AndAlso TextQualifier <> "" Then
            q = TextQualifier
        End If
        Dim quotedPart As New Regex(Regex.Escape(q) & ".*?" & Regex.Escape(q), RegexOptions.Singleline)
        Dim lines As String() = quotedPart.Replace(text.Substring(0, Math.Min(text.Length, 65536)), "").Split({rowDelimiter}, StringSplitOptions.RemoveEmptyEntries)
        Dim lineCount As Integer = Math.Min(lines.Length, 50)
        Dim best As String = vbTab
        Dim bestConsistent As Boolean = False
        Dim bestScore As Integer = 0
        For Each c In DelimiterCandidates
            Dim first As Integer = 0
            Dim fewest As Integer = Integer.MaxValue
            Dim most As Integer = 0
            Dim total As Integer = 0
            For i = 0 To lineCount - 1
                Dim count As Integer = (lines(i).Length - lines(i).Replace(c, "").Length) \ c.Length
                If i = 0 Then
                    first = count
                End If
                fewest = Math.Min(fewest, count)
                most = Math.Max(most, count)
                total = total + count
            Next
            If total > 0 Then
                Dim consistent As Boolean = fewest > 0 AndAlso fewest = most
                Dim score As Integer = total
                If consistent Then
                    score = first
                End If
                If (consistent AndAlso Not bestConsistent) OrElse (consistent = bestConsistent AndAlso score > bestScore) Then
                    best = c
                    bestConsistent = consistent
                    bestScore = score
                End If
            End If
        Next
        Return best
    End Function

    Private Function DelimitedToDataTable(ByVal text As String, ByVal reportProgress As Boolean) As DataTable
        Dim rowDelim As String = DetectRowDelimiter(text)
        If IsDataTruncated AndAlso RemovePartialLine Then
            ' The cut most likely ended inside a line: everything after the last row delimiter goes.
            Dim lastRow As Integer = text.LastIndexOf(rowDelim, StringComparison.Ordinal)
            If lastRow >= 0 Then
                text = text.Substring(0, lastRow)
            Else
                text = ""
            End If
        End If
        Dim colDelim As String = DetectColumnDelimiter(text, rowDelim)
        CurrentDelimiters = New DelimitersStruct With {.Field = colDelim, .Row = rowDelim}

        Dim q As String = ""
        If UseTextQualifier Then
            q = TextQualifier
        End If
        Dim records As New List(Of List(Of String))
        Dim fields As New List(Of String)
        Dim sb As New StringBuilder
        Dim inQualifier As Boolean = False
        Dim fieldStart As Boolean = True
        Dim pos As Integer = 0
        Dim n As Integer = text.Length
        Dim lastPercent As Integer = 0
        While pos < n
            If CancelRequested Then
                fields.Clear()
                sb.Clear()
                Exit While
            End If
            If inQualifier Then
                ' Inside a qualified field delimiters and line breaks are data; a doubled qualifier is one literal.
                If TextAt(text, pos, q) Then
                    If TextAt(text, pos + q.Length, q) Then
                        sb.Append(q)
                        pos += 2 * q.Length
                    Else
                        inQualifier = False
                        pos += q.Length
                    End If
                Else
                    sb.Append(text(pos))
                    pos += 1
                End If
            ElseIf fieldStart AndAlso TextAt(text, pos, q) Then
                inQualifier = True
                fieldStart = False
                pos += q.Length
            ElseIf TextAt(text, pos, colDelim) Then
                fields.Add(sb.ToString)
                sb.Clear()
                pos += colDelim.Length
                fieldStart = True
                If IgnoreSerialDelimiterAppearance Then
                    While TextAt(text, pos, colDelim)
                        pos += colDelim.Length
                    End While
                End If
            ElseIf TextAt(text, pos, rowDelim) Then
                fields.Add(sb.ToString)
                sb.Clear()
                If fields.Count > 1 OrElse fields(0) <> "" Then
                    records.Add(fields)
                End If
                fields = New List(Of String)
                pos += rowDelim.Length
                fieldStart = True
                If reportProgress AndAlso CInt(CLng(pos) * 100 \ n) > lastPercent Then
                    lastPercent = CInt(CLng(pos) * 100 \ n)
                    RaiseEvent ProgressChanged("Parsing row " & records.Count, Math.Min(lastPercent, 99))
                End If
            Else
                sb.Append(text(pos))
                pos += 1
                fieldStart = False
            End If
        End While
        If sb.Length > 0 OrElse fields.Count > 0 Then
            fields.Add(sb.ToString)
            records.Add(fields)
        End If
        If records.Count = 0 Then
            Return Nothing
        End If

        Dim header As List(Of String) = Nothing
        If headersIncluded Then
            header = records(0)
            records.RemoveAt(0)
        End If
        Return BuildTable(header, records, colDelim)
    End Function

    Private Function CleanValue(ByVal s As String) As String
        If s Is Nothing Then
            Return Nothing
        End If
        If EliminateQuotedIdentifiers AndAlso s.Length >= 2 AndAlso s.StartsWith("""") AndAlso s.EndsWith("""") Then
            s = s.Substring(1, s.Length - 2)
        End If
        If EliminateCommaSeparatorInNumbers AndAlso Regex.IsMatch(s, "^\s*[-+]?\d{1,3}(,\d{3})+(\.\d+)?\s*$") Then
            s = s.Replace(",", "")
        End If
        If treatNullStringAsNull AndAlso s.Trim.Equals("NULL", StringComparison.OrdinalIgnoreCase) Then
            Return Nothing
        End If
        If treatEmptyStringAsNull AndAlso s = "" Then
            Return Nothing
        End If
        Return s
    End Function

    ''' <summary>
    ''' Makes String columns (MaxLength the longest value, at least 1) from the header names and
    ''' records. The column count is the widest record, or with FixedColNumberEnabled the given
    ''' value or (auto) the most common record width; surplus fields join the last column.
    ''' </summary>
    Private Function BuildTable(ByVal header As List(Of String), ByVal records As List(Of List(Of String)), ByVal colDelim As String) As DataTable
        Dim colCount As Integer = 0
        If FixedColNumberEnabled Then
            If FixedColNumberAutoCalculate Then
                ' The most common width of the records and the header; on a tie the smaller one.
                Dim widthCounts As New Dictionary(Of Integer, Integer)
                Dim widths As New List(Of Integer)
                For Each rec In records
                    widths.Add(rec.Count)
                Next
                If header IsNot Nothing Then
                    widths.Add(header.Count)
                End If
                For Each w In widths
                    If widthCounts.ContainsKey(w) Then
                        widthCounts(w) += 1
                    Else
                        widthCounts(w) = 1
                    End If
                Next
                Dim bestCount As Integer = 0
                For Each w In widthCounts.Keys
                    If widthCounts(w) > bestCount OrElse (widthCounts(w) = bestCount AndAlso w < colCount) Then
                        colCount = w
                        bestCount = widthCounts(w)
                    End If
                Next
            Else
                colCount = fixedColNumberValue
            End If
        End If
        If colCount < 1 Then
            colCount = 0
            If header IsNot Nothing Then
                colCount = header.Count
            End If
            For Each rec In records
                colCount = Math.Max(colCount, rec.Count)
            Next
        End If

        Dim dt As New DataTable("ImportedData")
        For i = 0 To colCount - 1
            Dim name As String = ""
            If header IsNot Nothing AndAlso i < header.Count Then
                name = header(i)
            End If
            If EliminateQuotedIdentifiers AndAlso name.Length >= 2 AndAlso name.StartsWith("""") AndAlso name.EndsWith("""") Then
                name = name.Substring(1, name.Length - 2)
            End If
            If removeSpecialCharsFromFieldName Then
                name = Regex.Replace(Regex.Replace(name.Trim, "\s+", "_"), "[^\w]", "")
            End If
            name = name.Trim
            If name = "" Then
                name = "Column" & (i + 1)
            End If
            Dim unique As String = name
            Dim k As Integer = 2
            While dt.Columns.Contains(unique)
                unique = name & "_" & k
                k += 1
            End While
            dt.Columns.Add(unique, GetType(String))
        Next

        Dim rows As New List(Of Object())
        Dim maxLen(colCount - 1) As Integer
        For Each rec In records
            If rec.Count > colCount Then
                Dim rest As String = String.Join(colDelim, rec.GetRange(colCount - 1, rec.Count - colCount + 1))
                rec = rec.GetRange(0, colCount - 1)
                rec.Add(rest)
            End If
            Dim values(colCount - 1) As Object
            For i = 0 To colCount - 1
                Dim v As String = ""
                If i < rec.Count Then
                    v = rec(i)
                End If
                v = CleanValue(v)
                If v Is Nothing Then
                    values(i) = DBNull.Value
                Else
                    values(i) = v
                    maxLen(i) = Math.Max(maxLen(i), v.Length)
                End If
            Next
            rows.Add(values)
        Next
        For i = 0 To colCount - 1
            dt.Columns(i).MaxLength = Math.Max(1, maxLen(i))
        Next
        dt.BeginLoadData()
        For Each values In rows
            dt.Rows.Add(values)
        Next
        dt.EndLoadData()
        Return dt
    End Function

#End Region

#Region "Data types"

    Private Const NumberStyle As NumberStyles = NumberStyles.AllowLeadingWhite Or NumberStyles.AllowTrailingWhite Or NumberStyles.AllowLeadingSign

    Private Shared Function AsDate(ByVal v As Object, ByRef d As DateTime) As Boolean
        If TypeOf v Is DateTime Then
            d = v
            Return True
        End If
        Dim s As String = v.ToString
        ' A date needs a separator or a month name, so plain numbers are never taken for dates.
        If Not Regex.IsMatch(s, "[-/:]|[A-Za-z]{3}") Then
            Return False
        End If
        Return DateTime.TryParse(s, CultureInfo.CurrentCulture, DateTimeStyles.None, d) OrElse DateTime.TryParse(s, CultureInfo.InvariantCulture, DateTimeStyles.None, d)
    End Function

    ''' <summary>
    ''' The narrowest type that holds every non-null value of the column: Int32, Int64, Decimal,
    ''' DateTime, Boolean, else String. Numbers with a leading zero (such as 007) stay text.
    ''' </summary>
    Private Function NarrowestType(ByVal dt As DataTable, ByVal col As DataColumn) As Type
        Dim fits As New List(Of Type) From {GetType(Int32), GetType(Int64), GetType(Decimal), GetType(DateTime), GetType(Boolean)}
        Dim anyValue As Boolean = False
        Dim i32 As Integer
        Dim i64 As Long
        Dim dec As Decimal
        Dim d As DateTime
        Dim b As Boolean
        For Each r As DataRow In dt.Rows
            If Not r.IsNull(col) Then
                anyValue = True
                Dim s As String = Convert.ToString(r(col), CultureInfo.InvariantCulture)
                If Regex.IsMatch(s, "^\s*[-+]?0\d") Then
                    fits.Remove(GetType(Int32))
                    fits.Remove(GetType(Int64))
                    fits.Remove(GetType(Decimal))
                End If
                If fits.Contains(GetType(Int32)) AndAlso Not Int32.TryParse(s, NumberStyle, CultureInfo.InvariantCulture, i32) Then
                    fits.Remove(GetType(Int32))
                End If
                If fits.Contains(GetType(Int64)) AndAlso Not Int64.TryParse(s, NumberStyle, CultureInfo.InvariantCulture, i64) Then
                    fits.Remove(GetType(Int64))
                End If
                If fits.Contains(GetType(Decimal)) AndAlso Not Decimal.TryParse(s, NumberStyle Or NumberStyles.AllowDecimalPoint, CultureInfo.InvariantCulture, dec) Then
                    fits.Remove(GetType(Decimal))
                End If
                If fits.Contains(GetType(DateTime)) AndAlso Not AsDate(r(col), d) Then
                    fits.Remove(GetType(DateTime))
                End If
                If fits.Contains(GetType(Boolean)) AndAlso Not Boolean.TryParse(s, b) Then
                    fits.Remove(GetType(Boolean))
                End If
                If fits.Count = 0 Then
                    Exit For
                End If
            End If
        Next
        If anyValue AndAlso fits.Count > 0 Then
            Return fits(0)
        End If
        Return GetType(String)
    End Function

    ''' <summary>
    ''' Returns a copy of dt whose columns have the narrowest type that holds all their values;
    ''' String columns get MaxLength the longest value (at least 1). Sets LastImportRunStatus to
    ''' ImportSucceeded, which re-analyzing the grid reports through.
    ''' </summary>
    Public Function OptimizeDatatableDataTypes(ByVal dt As DataTable) As DataTable
        If dt Is Nothing Then
            Return Nothing
        End If
        Dim result As DataTable = dt.Clone()
        For Each col As DataColumn In dt.Columns
            Dim target As DataColumn = result.Columns(col.Ordinal)
            target.MaxLength = -1
            target.DataType = NarrowestType(dt, col)
        Next
        Dim maxLen(dt.Columns.Count - 1) As Integer
        result.BeginLoadData()
        For Each r As DataRow In dt.Rows
            Dim values(dt.Columns.Count - 1) As Object
            For i = 0 To dt.Columns.Count - 1
                Dim v As Object = r(i)
                If Not IsDBNull(v) Then
                    Dim s As String = Convert.ToString(v, CultureInfo.InvariantCulture)
                    Dim d As DateTime
                    Select Case result.Columns(i).DataType
                        Case GetType(Int32)
                            v = Int32.Parse(s, NumberStyle, CultureInfo.InvariantCulture)
                        Case GetType(Int64)
                            v = Int64.Parse(s, NumberStyle, CultureInfo.InvariantCulture)
                        Case GetType(Decimal)
                            v = Decimal.Parse(s, NumberStyle Or NumberStyles.AllowDecimalPoint, CultureInfo.InvariantCulture)
                        Case GetType(DateTime)
                            AsDate(v, d)
                            v = d
                        Case GetType(Boolean)
                            v = Boolean.Parse(s.Trim)
                        Case Else
                            If Not TypeOf v Is String Then
                                v = Convert.ToString(v, CultureInfo.CurrentCulture)
                            End If
                            maxLen(i) = Math.Max(maxLen(i), CStr(v).Length)
                    End Select
                End If
                values(i) = v
            Next
            result.Rows.Add(values)
        Next
        result.EndLoadData()
        For i = 0 To result.Columns.Count - 1
            If result.Columns(i).DataType Is GetType(String) Then
                result.Columns(i).MaxLength = Math.Max(1, maxLen(i))
            End If
        Next
        LastImportRunStatus = LastImportRunStatusEnum.ImportSucceeded
        Return result
    End Function

#End Region

#Region "Helpers"

    ''' <summary>UTF-8 bytes of the text as hex digits, two per byte: "," gives "2C", CR LF gives "0D0A".</summary>
    Public Function StringToHex(ByVal text As String) As String
        If text Is Nothing Then
            Return ""
        End If
        Return BitConverter.ToString(Encoding.UTF8.GetBytes(text)).Replace("-", "")
    End Function

    ''' <summary>Valid hex: an even number of hex digits, at least two; spaces and a 0x prefix are allowed.</summary>
    Public Function isValidHexString(ByVal hex As String) As Boolean
        If hex Is Nothing Then
            Return False
        End If
        Return Regex.IsMatch(hex.Replace(" ", ""), "^(0x)?([0-9A-Fa-f]{2})+$")
    End Function

    Public Function HexToString(ByVal hex As String) As String
        If Not isValidHexString(hex) Then
            Return ""
        End If
        hex = Regex.Replace(hex.Replace(" ", ""), "^0x", "")
        Dim bytes(hex.Length \ 2 - 1) As Byte
        For i = 0 To bytes.Length - 1
            bytes(i) = Convert.ToByte(hex.Substring(i * 2, 2), 16)
        Next
        Return Encoding.UTF8.GetString(bytes)
    End Function

    ''' <summary>
    ''' Writes a delimiter the way BULK INSERT and bcp expect it: backslash as \\, tab as \t, CR as
    ''' \r, LF as \n, NUL as \0; other characters unchanged.
    ''' </summary>
    Public Function ConvertStringToValidEscapeSequences(ByVal text As String) As String
        If text Is Nothing Then
            Return ""
        End If
        Return text.Replace("\", "\\").Replace(vbTab, "\t").Replace(vbCr, "\r").Replace(vbLf, "\n").Replace(vbNullChar, "\0")
    End Function

    ''' <summary>
    ''' The first argument that is switchName, or switchName followed by ":" or "="; the match ignores
    ''' case. Nothing when absent.
    ''' </summary>
    Public Function ParseCommandLineArgs(ByVal args As IEnumerable(Of String), ByVal switchName As String) As String
        If args Is Nothing Then
            Return Nothing
        End If
        For Each a In args
            If a IsNot Nothing AndAlso a.StartsWith(switchName, StringComparison.OrdinalIgnoreCase) AndAlso (a.Length = switchName.Length OrElse ":=".Contains(a(switchName.Length))) Then
                Return a
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' The text after the first separator of the first argument named switchName, e.g. "C:\a.txt"
    ''' from "/importfromfile:C:\a.txt". Nothing when the switch is absent or has no value.
    ''' caseSensitive: the switch name must match in case too.
    ''' </summary>
    Public Function ParseCommandLineValues(ByVal args As IEnumerable(Of String), ByVal switchName As String, ByVal separator As String, Optional ByVal caseSensitive As Boolean = False) As String
        If args Is Nothing Then
            Return Nothing
        End If
        Dim cmp As StringComparison = StringComparison.OrdinalIgnoreCase
        If caseSensitive Then
            cmp = StringComparison.Ordinal
        End If
        For Each a In args
            If a IsNot Nothing AndAlso a.StartsWith(switchName & separator, cmp) Then
                Dim value As String = a.Substring(switchName.Length + separator.Length)
                If value = "" Then
                    Return Nothing
                End If
                Return value
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>strictFormat: only the 36-character form 8-4-4-4-12; otherwise any form Guid accepts.</summary>
    Public Function IsGuid(ByVal value As String, Optional ByVal strictFormat As Boolean = False) As Boolean
        Dim g As Guid
        If value Is Nothing Then
            Return False
        ElseIf strictFormat Then
            Return Guid.TryParseExact(value.Trim, "D", g)
        End If
        Return Guid.TryParse(value, g)
    End Function

    ''' <summary>True when the array holds the value, ignoring case.</summary>
    Public Function inArray(ByVal arr As String(), ByVal value As String) As Boolean
        If arr Is Nothing Then
            Return False
        End If
        Return arr.Contains(value, StringComparer.OrdinalIgnoreCase)
    End Function

    ''' <summary>The whole file as text; the encoding follows its byte order mark, else UTF-8.</summary>
    Public Function FileToString(ByVal fileName As String) As String
        Return File.ReadAllText(fileName)
    End Function

    ''' <summary>
    ''' Total processor use of the machine, 0 to 100, over the time since the previous call (the first
    ''' call measures a quarter second).
    ''' </summary>
    Public Function GetCPUUsagePercent() As Integer
        If CpuCounter Is Nothing Then
            CpuCounter = New PerformanceCounter("Processor", "% Processor Time", "_Total")
            CpuCounter.NextValue()
            Threading.Thread.Sleep(250)
        End If
        Return CInt(Math.Min(100, Math.Max(0, CpuCounter.NextValue())))
    End Function

#End Region

End Class
End Namespace
