Imports System.IO
Imports System.Threading
Imports ClipTable.GalteZa.Common
Imports ClipTable.GalteZa.DLCoreEngineCs.Common
Imports Xunit

''' <summary>
''' Every Fact builds its own parser with NewCF and then changes single options, so each assertion
''' depends on the defaults set there. Results are flattened by Cells and Names so that a whole
''' table fits in one Assert.Equal.
''' </summary>
Public Class DLCommonFunctionsTests

    ''' <summary>A parser set up as frmMainScreen._Import sets it with the form's default options.</summary>
    Private Shared Function NewCF() As DLCommonFunctions
        ' fixedColNumberValue 5 matters only once FixedColNumberEnabled is on and
        ' FixedColNumberAutoCalculate is off. The 1024 KB limit is far above every input here
        ' except where SizeLimit lowers it.
        Return New DLCommonFunctions With {.LimitInputSizeKb = 1024, .treatEmptyStringAsNull = True, .headersIncluded = True, .treatNullStringAsNull = True,
            .TextQualifier = """", .AutomaticallyDetectXMLString = True, .AutomaticallyDetectJsonString = True, .FixedColNumberAutoCalculate = True,
            .fixedColNumberValue = 5, .OptimizeColumnDataTypes = True}
    End Function

    Private Shared Function Parse(cf As DLCommonFunctions, text As String) As DataTable
        ' The four arguments after the text are the same in every test, so only the option
        ' properties vary between cases. The result is Nothing when the import fails, as the
        ' broken XML case asserts.
        Return cf.stringToDataTable(text, True, True, False, Nothing)
    End Function

    ''' <summary>Rows joined by "/", values by "|", DBNull as "~".</summary>
    Private Shared Function Cells(dt As DataTable) As String
        Dim rows As New List(Of String)
        For Each r As DataRow In dt.Rows
            Dim values As New List(Of String)
            For Each v In r.ItemArray
                ' DBNull is written as "~" so that a null cell can be told apart from an empty
                ' string. Values_NullRules relies on this: "~|~|..." holds nulls, while
                ' "|null|..." starts with an empty value.
                If IsDBNull(v) Then
                    values.Add("~")
                Else
                    values.Add(v.ToString)
                End If
            Next
            rows.Add(String.Join("|", values))
        Next
        Return String.Join("/", rows)
    End Function

    Private Shared Function Names(dt As DataTable) As String
        Dim columnNames As New List(Of String)
        For Each c As DataColumn In dt.Columns
            columnNames.Add(c.ColumnName)
        Next
        Return String.Join("|", columnNames)
    End Function

    '#### the parser as the program's import, re-analyze and script commands call it

    <Fact> Public Sub Clipboard_TabTextIsTypedAndEmptyClipboardFails()
        InSta(AddressOf ClipboardTabTextAndEmptyClipboard)
    End Sub

    ''' <summary>The clipboard needs an STA thread.</summary>
    Private Sub ClipboardTabTextAndEmptyClipboard()
        Dim cf = NewCF()
        ' The Qty column holds "3" and an empty string. With treatEmptyStringAsNull the empty
        ' string becomes DBNull, and the column can still be typed as Integer.
        Clipboard.SetText("Name" & vbTab & "Qty" & vbCrLf & "Apple" & vbTab & "3" & vbCrLf & "Pear" & vbTab & "" & vbCrLf)
        Dim dt = cf.ClipboardToDataTable()
        Assert.Equal("Name|Qty", Names(dt))
        Assert.Equal("Apple|3/Pear|~", Cells(dt))
        Assert.Equal(GetType(Integer), dt.Columns("Qty").DataType)
        Assert.Equal(DLCommonFunctions.LastImportRunStatusEnum.ImportSucceeded, cf.LastImportRunStatus)
        ' With no text on the clipboard, ClipboardToDataTable is expected to return Nothing and
        ' set ImportFailed, not to return an empty table.
        Clipboard.Clear()
        Assert.Null(cf.ClipboardToDataTable())
        Assert.Equal(DLCommonFunctions.LastImportRunStatusEnum.ImportFailed, cf.LastImportRunStatus)
    End Sub

    <Fact> Public Sub ReAnalyze_GridTableGetsTypedColumns()
        Dim cf = NewCF()
        ' Types stay String on the first parse, so it is OptimizeDatatableDataTypes that turns n
        ' into Integer and d into DateTime.
        cf.OptimizeColumnDataTypes = False
        Dim dt = Parse(cf, "n,d" & vbCrLf & "5,2024-01-05" & vbCrLf)
        Assert.Equal(GetType(String), dt.Columns(0).DataType)
        Dim typed = cf.OptimizeDatatableDataTypes(dt)
        Assert.Equal(GetType(Integer), typed.Columns("n").DataType)
        Assert.Equal(New DateTime(2024, 1, 5), typed.Rows(0)("d"))
    End Sub

    <Fact> Public Sub Scripts_DelimitersAsEscapeSequences()
        Dim cf = NewCF()
        ' The parse records the detected delimiters in CurrentDelimiters, here tab and CRLF.
        ' ConvertStringToValidEscapeSequences renders them as the two-character escapes "\t" and
        ' "\r\n".
        Parse(cf, "a" & vbTab & "b" & vbCrLf & "1" & vbTab & "2")
        Assert.Equal("\t", cf.ConvertStringToValidEscapeSequences(cf.CurrentDelimiters.Field))
        Assert.Equal("\r\n", cf.ConvertStringToValidEscapeSequences(cf.CurrentDelimiters.Row))
        ' A backslash already in the input is doubled and a null char becomes "\0", while the pipe
        ' is kept, so "\|" plus vbNullChar gives "\\|\0".
        Assert.Equal("\\|\0", cf.ConvertStringToValidEscapeSequences("\|" & vbNullChar))
    End Sub

    '#### option rules

    <Fact> Public Sub Switches_CommandLineWinsOverConfigFileAndNamesIgnoreCase()
        Dim cf = NewCF()
        Dim f = Path.GetTempFileName()
        ' The second argument in the file has no leading "/", and the lookups below still find it
        ' under /OutputTableName.
        File.WriteAllText(f, "<arguments><argument>/importfromfile:C:\data\a.csv</argument><argument>OutputTableName:FromFile</argument></arguments>")
        Dim args = {"ClipTable.exe", "/ConfigFile:" & f, "/outputtablename:FromCmd", "/importclipboard", "/EliminateQuotedIdentifiers"}
        ' ":" joins a switch to its value and "/" starts a switch. GetXmlConfigFileFromArgs is
        ' expected to return the path after /ConfigFile:.
        Dim h As New DLArgumentHandler(args) With {.ArgumentEq = ":", .ArgumentSwitch = "/"}
        Assert.Equal(f, h.GetXmlConfigFileFromArgs)
        ' AddArgsFromXmlFile must run before the file is deleted. Afterwards h.Args answers for
        ' both the command-line and the file arguments.
        h.AddArgsFromXmlFile(h.GetXmlConfigFileFromArgs)
        File.Delete(f)
        ' /ImportFromFile matches /importfromfile from the file, so switch names compare without
        ' regard to case.
        Assert.Equal("C:\data\a.csv", cf.ParseCommandLineValues(h.Args, "/ImportFromFile", ":", False))
        Assert.Equal("FromCmd", cf.ParseCommandLineValues(h.Args, "/OutputTableName", ":", False))
        ' With True as the fourth argument the file's value FromFile is returned; with False the
        ' command-line value FromCmd wins.
        Assert.Equal("FromFile", cf.ParseCommandLineValues(h.Args, "/OutputTableName", ":", True))
        ' A whole-name match returns the argument as written, in lower case. "/import" is only a
        ' prefix of other switches and gives Nothing.
        Assert.Equal("/importclipboard", cf.ParseCommandLineArgs(h.Args, "/ImportClipboard"))
        Assert.Null(cf.ParseCommandLineArgs(h.Args, "/import"))
        ' A switch given without ":" and a value yields Nothing from ParseCommandLineValues.
        Assert.Null(cf.ParseCommandLineValues(h.Args, "/EliminateQuotedIdentifiers", ":", False))
        ' With True, IsGuid accepts the bare hyphenated form and rejects the same GUID wrapped in
        ' braces.
        Assert.True(cf.IsGuid("b4c5b3e8-8b9b-4a77-9d3c-6f0e5e6d7c11", True))
        Assert.False(cf.IsGuid("{b4c5b3e8-8b9b-4a77-9d3c-6f0e5e6d7c11}", True))
    End Sub

    <Fact> Public Sub Delimiters_DetectionOverridesAndSerialRuns()
        Dim cf = NewCF()
        cf.OptimizeColumnDataTypes = False
        ' With ";" between fields and a lone CR between rows, ";" is picked over ",", so "2,5"
        ' stays one value.
        Assert.Equal("1|2,5", Cells(Parse(cf, "a;b" & vbCr & "1;2,5")))
        Assert.Equal(vbCr, cf.CurrentDelimiters.Row)
        ' A second parse on the same object detects afresh: "|" for fields and LF for rows.
        Assert.Equal("x|y", Cells(Parse(cf, "a|b" & vbLf & "x|y")))
        cf.OverrideColumnDelimiter = True
        cf.OverrideColumnDelimiterString = "#"
        cf.OverrideRowDelimiter = True
        cf.OverrideRowDelimiterString = "~~"
        ' With both overrides, "#" splits fields and "~~" splits rows, and commas are plain text.
        ' The trailing "#" leaves an empty second field, which becomes null.
        Assert.Equal("1,2|3/4|~", Cells(Parse(cf, "a#b~~1,2#3~~4#")))
        cf.OverrideColumnDelimiterString = " "
        ' The two spaces between 1 and 2 count as two delimiters, so the middle field is null and
        ' 2 lands in the third column.
        Assert.Equal("1|~|2", Cells(Parse(cf, "a b c~~1  2")))
        cf.IgnoreSerialDelimiterAppearance = True
        ' IgnoreSerialDelimiterAppearance treats a run of delimiters as one, so 2 moves to the
        ' second column and the third column is null.
        Assert.Equal("1|2|~", Cells(Parse(cf, "a b c~~1  2")))
    End Sub

    <Fact> Public Sub FieldNames_HeadersUniqueSpecialCharsQuoted()
        Dim cf = NewCF()
        ' Duplicate names compare without case, so the second "id" becomes ID_2 with its own
        ' casing kept. The empty third header becomes Column3.
        Assert.Equal("id|ID_2|Column3", Names(Parse(cf, "id,ID," & vbCrLf & "1,2,3")))
        cf.removeSpecialCharsFromFieldName = True
        cf.EliminateQuotedIdentifiers = True
        ' EliminateQuotedIdentifiers strips the quotes from the header and from "x".
        ' removeSpecialCharsFromFieldName turns "Unit Price ($)" into Unit_Price_.
        Dim dt = Parse(cf, """Unit Price ($)"",""b""" & vbCrLf & "5,""x""")
        Assert.Equal("Unit_Price_|b", Names(dt))
        Assert.Equal("5|x", Cells(dt))
        cf.headersIncluded = False
        ' Without headers every line is data, and the columns are named Column plus their 1-based
        ' position.
        Assert.Equal("Column1|Column2", Names(Parse(cf, "1,2")))
    End Sub

    <Fact> Public Sub Values_NullRulesAndThousandSeparators()
        Dim cf = NewCF()
        cf.OptimizeColumnDataTypes = False
        ' The three cells are an empty string, the word null and a number with thousand
        ' separators. Tabs separate them so that the commas are not taken as field delimiters.
        Dim text = "a" & vbTab & "b" & vbTab & "c" & vbCrLf & "" & vbTab & "null" & vbTab & "1,234,567.5"
        Assert.Equal("~|~|1,234,567.5", Cells(Parse(cf, text)))
        cf.treatEmptyStringAsNull = False
        cf.treatNullStringAsNull = False
        cf.EliminateCommaSeparatorInNumbers = True
        ' With both null rules off, the empty cell stays "" and null stays text.
        ' EliminateCommaSeparatorInNumbers strips the commas, giving 1234567.5.
        Assert.Equal("|null|1234567.5", Cells(Parse(cf, text)))
    End Sub

    <Fact> Public Sub TextQualifier_HoldsDelimitersLineBreaksAndDoubledQualifiers()
        Dim cf = NewCF()
        ' The record for id 1 runs over an LF inside quotes and contains doubled quotes around hi.
        Dim text = "id,name" & vbLf & "1,""Smith, John" & vbLf & "said """"hi"""""""
        ' UseTextQualifier is off by default even though TextQualifier is set, so the quoted LF
        ' splits the record into two data rows.
        Assert.Equal(2, Parse(cf, text).Rows.Count)
        cf.UseTextQualifier = True
        ' Once qualifiers are used, the field keeps its comma and LF, and each doubled quote
        ' becomes one quote, giving a single row.
        Assert.Equal("1|Smith, John" & vbLf & "said ""hi""", Cells(Parse(cf, text)))
    End Sub

    <Fact> Public Sub FixedColumnNumber_AutoAndGivenValue()
        Dim cf = NewCF()
        cf.FixedColNumberEnabled = True
        Dim text = "t,level,msg" & vbLf & "1,E,disk full, retry" & vbLf & "2,W,ok" & vbLf & "3,I"
        ' With the column count fixed and auto-calculated (three here), "disk full, retry" joins
        ' the last column together with its comma, and the short last line gets null.
        Assert.Equal("1|E|disk full, retry/2|W|ok/3|I|~", Cells(Parse(cf, text)))
        cf.FixedColNumberAutoCalculate = False
        cf.fixedColNumberValue = 2
        ' With a given count of 2, everything after the first comma joins the second column.
        Assert.Equal("1|E,disk full, retry", Cells(Parse(cf, text)).Split("/"c)(0))
    End Sub

    <Fact> Public Sub SizeLimit_TruncatesWithAndWithoutPartialLine()
        Dim cf = NewCF()
        cf.LimitInputSizeKb = 1
        ' Traced at 1024 characters: the header and CRLF take 3, and each row takes 6 (four digits
        ' plus CRLF). So 170 whole rows (1000 to 1169) end at character 1023, and character 1024
        ' is the "1" of 1170, which becomes row 171.
        Dim text = "n" & vbCrLf & String.Join(vbCrLf, Enumerable.Range(1000, 400))
        Dim dt = Parse(cf, text)
        ' Truncation is flagged by IsDataTruncated but still counts as a successful import.
        Assert.True(cf.IsDataTruncated)
        Assert.Equal(DLCommonFunctions.LastImportRunStatusEnum.ImportSucceeded, cf.LastImportRunStatus)
        Assert.Equal(171, dt.Rows.Count)
        Assert.Equal(1, dt.Rows(170)(0))
        ' RemovePartialLine drops that one-character fragment, leaving 170 rows that end at 1169.
        cf.RemovePartialLine = True
        dt = Parse(cf, text)
        Assert.Equal(170, dt.Rows.Count)
        Assert.Equal(1169, dt.Rows(169)(0))
        ' A limit of 0 lets all 400 rows through and clears the truncation flag left by the run
        ' before.
        cf.LimitInputSizeKb = 0
        Assert.Equal(400, Parse(cf, text).Rows.Count)
        Assert.False(cf.IsDataTruncated)
    End Sub

    <Fact> Public Sub XmlAndJson_DetectedOrForced()
        Dim cf = NewCF()
        Dim xml = "<r><row id=""1""><v>a</v></row><row id=""2""><v>b</v></row></r>"
        ' Each row element becomes a record. Its child v and its attribute id both become columns,
        ' with the element value first.
        Assert.Equal("a|1/b|2", Cells(Parse(cf, xml)))
        Dim json = "[{""a"":1,""d"":""2024-01-05""},{""a"":2,""b"":null,""n"":{""k"":[1]}}]"
        Dim dt = Parse(cf, json)
        ' Columns are the union of keys in order of first appearance: a and d from the first
        ' object, then b and n from the second.
        Assert.Equal("a|d|b|n", Names(dt))
        Assert.Equal(New DateTime(2024, 1, 5), dt.Rows(0)("d"))
        ' The missing d and the JSON null b both become DBNull, a is typed Integer, and the nested
        ' object under n is kept as raw JSON text.
        Assert.Equal({2, DBNull.Value, DBNull.Value, "{""k"":[1]}"}, dt.Rows(1).ItemArray)
        ' With an object at the root, its array of objects (people) becomes the rows; the string
        ' array tags does not.
        Dim people = Parse(cf, "{""tags"":[""x""],""people"":[{""n"":""A""},{""n"":""B""}]}")
        Assert.Equal("n", Names(people))
        Assert.Equal("A/B", Cells(people))
        cf.AutomaticallyDetectXMLString = False
        cf.AutomaticallyDetectJsonString = False
        ' With detection off, JSON is read as delimited text, so the first header starts with
        ' "[{".
        Assert.StartsWith("[{", Names(Parse(cf, json)))
        ' IsXMLString forces XML reading even with detection off. Malformed XML then makes the
        ' parse return Nothing and set ImportFailed.
        cf.IsXMLString = True
        Assert.Equal(2, Parse(cf, xml).Rows.Count)
        Assert.Null(Parse(cf, "<broken"))
        Assert.Equal(DLCommonFunctions.LastImportRunStatusEnum.ImportFailed, cf.LastImportRunStatus)
    End Sub

    <Fact> Public Sub OptimizeTypes_NarrowestTypeOrStringWithMaxLength()
        Dim cf = NewCF()
        ' Each column's two values decide its type. 5000000000 exceeds Integer, so Long; 1.5 gives
        ' Decimal; both date forms parse; true and False give Boolean. The leading zeros in 007
        ' and 010 keep zip a String, and e holds only NULL and empty.
        Dim dt = Parse(cf, "i,l,m,d,b,zip,s,e" & vbCrLf & "1,5000000000,1.5,2024-02-03 10:00,true,007,abc,NULL" & vbCrLf & "-2,1,2,3/4/2024,False,010,x,")
        Dim types As New List(Of Type)
        For Each c As DataColumn In dt.Columns
            types.Add(c.DataType)
        Next
        Assert.Equal({GetType(Integer), GetType(Long), GetType(Decimal), GetType(DateTime), GetType(Boolean), GetType(String), GetType(String), GetType(String)}, types)
        ' String columns get their longest value as MaxLength: zip 3, s 3 from "abc", and e 1 even
        ' though both of its cells are null.
        Assert.Equal({3, 3, 1}, {dt.Columns("zip").MaxLength, dt.Columns("s").MaxLength, dt.Columns("e").MaxLength})
    End Sub

    ''' <summary>
    ''' These are fields because the ProgressChanged handler has no parser argument; Progress
    ''' collects every reported percentage.
    ''' </summary>
    Private CancelledCF As DLCommonFunctions
    Private Progress As New List(Of Integer)

    ''' <summary>Records each progress step and cancels the parse from 10 % on, as the cancel button does.</summary>
    Private Sub CancelFromTenPercent(ByVal progText As String, ByVal prComplete As Integer)
        Progress.Add(prComplete)
        ' Cancellation is requested from inside the progress event, while the parse is running;
        ' every later report at 10 or more asks again.
        If prComplete >= 10 Then
            CancelledCF.stringToDataTableCancel()
        End If
    End Sub

    <Fact> Public Sub Cancel_StopsParseWithPartialResult()
        CancelledCF = NewCF()
        AddHandler CancelledCF.ProgressChanged, AddressOf CancelFromTenPercent
        ' 1000 rows give enough progress steps for the cancel to land partway through.
        Dim dt = Parse(CancelledCF, "n" & vbCrLf & String.Join(vbCrLf, Enumerable.Range(1, 1000)))
        ' A cancelled parse returns the rows read so far with ImportPartial, and its last progress
        ' report is still 100.
        Assert.Equal(DLCommonFunctions.LastImportRunStatusEnum.ImportPartial, CancelledCF.LastImportRunStatus)
        Assert.InRange(dt.Rows.Count, 1, 200)
        Assert.Equal(100, Progress(Progress.Count - 1))
    End Sub

    <Fact> Public Sub Hex_RoundTripAndValidity()
        Dim cf = NewCF()
        ' StringToHex writes two upper-case digits per character with no prefix.
        Assert.Equal("0D0A", cf.StringToHex(vbCrLf))
        ' HexToString accepts a "0x" prefix, and the round trip of "é" shows that a non-ASCII
        ' character survives.
        Assert.Equal(";", cf.HexToString("0x3B"))
        Assert.Equal("é", cf.HexToString(cf.StringToHex("é")))
        ' An odd digit count and non-hex digits are both rejected.
        Assert.False(cf.isValidHexString("3"))
        Assert.False(cf.isValidHexString("ZZ"))
        ' inArray compares without case.
        Assert.True(cf.inArray({"Srv1", "srv2"}, "SRV2"))
    End Sub

End Class
