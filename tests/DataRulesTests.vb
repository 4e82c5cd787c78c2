Imports BrameVia

''' <summary>
''' The data rules on input made here: AnyFormat, AnyFormulas, AnyValidate, and BizDsn on a design
''' file that the tests write.
''' </summary>
Public Class DataRulesTests
    Implements IDisposable

    ''' <summary>
    ''' A [[NAME]] line opens each section, and its key=value lines hold pipe-separated lists with
    ''' one entry per field; the line starting with an apostrophe is a comment. ORDERS has five
    ''' fields: Qty is required, ID has a GUID formula and Total is twice Qty. The trailing empty
    ''' item ends the text with a line break.
    ''' </summary>
    Private Shared ReadOnly Design As String = String.Join(vbCrLf, {
        "[[SYSTEM_GLOBAL]]", "sysAppName=Orders App", "sysAppVersion=2.1", "' a comment line",
        "[[SYSTEM_LICENSE]]", "licenseAppName=Orders", "licenseDays=30",
        "[[ORDERS]]", "fldnames=ID|Qty|Total|Status|Due", "fldtypes=VARCHAR|INT|MONEY|VARCHAR|DATETIME",
        "fldheights=1|1|0|1|1", "fldformulas=@GUID||@Number([Qty] * 2)||", "flddefaults=||||",
        "fldranges=||||", "fldreqs=0|1|0|0|0", "fldlinks=||||", "viewbyopts=0|1|0|1|1",
        "[[CUSTOMERS]]", "fldnames=Name|Phone|Notes", "fldheights=1|0|2", ""})
    ''' <summary>
    ''' xUnit builds a new class instance for every test, so each test gets its own file name. The
    ''' constructor writes a fresh copy of Design, and Dispose deletes it, even after tests that
    ''' overwrite it.
    ''' </summary>
    Private ReadOnly _file As String = IO.Path.Combine(IO.Path.GetTempPath(), "datarules-" & Guid.NewGuid.ToString("N") & ".txt")

    Public Sub New()
        IO.File.WriteAllText(_file, Design)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        IO.File.Delete(_file)
    End Sub

    ''' <summary>
    ''' "UPPER" and "lower" both match their tags, and "number2t" puts a negative in parentheses. A
    ''' value that does not parse for a numeric or date tag comes back unchanged.
    ''' </summary>
    <Theory>
    <InlineData("Hello World", "lower", "hello world")>
    <InlineData("Hello World", "UPPER", "HELLO WORLD")>
    <InlineData("hello world", "proper", "Hello World")>
    <InlineData("1234.5", "number2", "1,234.50")>
    <InlineData("-5", "number2t", "(5.00)")>
    <InlineData("0.256", "percent1", "25.6%")>
    <InlineData("abc", "number2", "abc")>
    <InlineData("not a date", "shortdate", "not a date")>
    Public Sub FormatValueAppliesItsTag(value As String, tag As String, expected As String)
        Assert.Equal(expected, AnyFormat.FormatValue(value, tag))
    End Sub

    <Fact>
    Public Sub FormatValueFormatsDatesAndCurrency()
        Dim d = New Date(2024, 3, 5, 14, 7, 0)
        ' The tag may also be written with a space, as "short date".
        Assert.Equal(d.ToShortDateString, AnyFormat.FormatValue(d.ToString, "short date"))
        ' The expected text comes from VB's FormatCurrency with two decimals and parentheses for
        ' negatives, so it follows the current culture.
        Assert.Equal(FormatCurrency(-12.5, 2, TriState.UseDefault, TriState.True), AnyFormat.FormatValue("-12.5", "currency2t"))
    End Sub

    <Fact>
    Public Sub UpdateFormulasFillsEachFormulaFamily()
        ' Each name lines up with the formula at the same index. [Qty] in a formula reads column 1
        ' of the record, which holds 3.
        Dim names = {"ID", "Qty", "Total", "Who", "Note", "Big", "Year", "Next", "Flag", "Abs", "Neg", "Lacks", "Due"}
        Dim formulas = {"@GUID", "", "@Number([Qty] * 2; + 1)", "@Creator", "@Text(Hi@CR@there)", "@IF([Qty] > 5 ! @Text(big) ! @Text(small))",
                        "@Year(2024-03-15)", "@AddMonth(2024-01-31, 1)", "@IF([Qty] = 3 ! @Text(yes) ! @Text(no))", "@Positive(@Number([Qty] - 10))", "@Negative([Qty])",
                        "@IF([Qty] does not contain 9 ! @Text(lacks) ! @Text(has))", "@Anniversary(" & Date.Today.AddDays(1).AddYears(-3).ToShortDateString & ")"}
        ' One record row of thirteen fields, all empty except Qty.
        Dim record(0, names.Length - 1) As Object
        For i = 0 To names.Length - 1 : record(0, i) = "" : Next
        record(0, 1) = "3"
        AnyFormulas.CurrentUserID = "alice"
        Assert.True(AnyFormulas.UpdateFormulas(record, formulas, names, ""))
        Assert.Matches("^[0-9A-F]{32}$", CStr(record(0, 0)))
        ' With Qty 3, "@Number([Qty] * 2; + 1)" gives 3 × 2 = 6, then + 1 = 7. @CR becomes a line
        ' break, and since 3 is not over 5 the IF takes "small".
        Assert.Equal({"3", "7", "alice", "Hi" & vbCrLf & "there", "small", "2024"}, Enumerable.Range(1, 6).Select(Function(i) CStr(record(0, i))))
        ' Adding one month to 31 January lands on 29 February 2024, the last day of the shorter
        ' month.
        Assert.Equal(New Date(2024, 2, 29), CDate(record(0, 7)).Date)
        ' "@Positive(@Number([Qty] - 10))" turns -7 into 7, and "@Negative([Qty])" gives -3. Qty 3
        ' does not contain 9, so the last IF gives "lacks".
        Assert.Equal({"yes", "7", "-3", "lacks"}, Enumerable.Range(8, 4).Select(Function(i) CStr(record(0, i))))
        ' An anniversary still ahead this year moves to this year's date.
        Assert.Equal(Date.Today.AddDays(1), CDate(record(0, 12)).Date)

        ' A second run keeps the GUID and the creator.
        Dim id = record(0, 0)
        ' The user changes between runs, so a creator field that still reads alice shows its first
        ' value was not overwritten.
        AnyFormulas.CurrentUserID = "bob"
        AnyFormulas.UpdateFormulas(record, formulas, names, "")
        Assert.Equal(id, record(0, 0))
        Assert.Equal("alice", record(0, 3))
    End Sub

    <Fact>
    Public Sub UpdateFormulasRunsOverGridRows()
        ' Every record row, the first one too; the new-row line stays out.
        Using grid As New DataGridView With {.ColumnCount = 2}
            ' A new DataGridView allows adding rows, so after three adds it holds four; the last
            ' is the empty new-row line.
            For Each qty In {"1", "2", "5"}
                grid.Rows.Add(qty, "")
            Next
            ' The empty first formula leaves column 0 alone, and Triple is Qty × 3, giving 3, 6
            ' and 15.
            Assert.True(AnyFormulas.UpdateFormulas(grid, {"", "@Number([Qty] * 3)"}, {"Qty", "Triple"}, ""))
            ' Convert here is System.Convert; its ToString turns the new row's untouched Nothing
            ' into an empty string.
            Assert.Equal({"3", "6", "15", ""}, grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) Convert.ToString(r.Cells(1).Value)))
        End Using
    End Sub

    <Fact>
    Public Sub ValidateRulesOnArrays()
        ' In one record row, the VARCHAR and INT fields are empty, MONEY holds "x" and DATETIME
        ' holds an impossible date.
        Dim record(,) As Object = {{"", "", "x", "2024-13-45", "15"}}
        Dim types = {"VARCHAR", "INT", "MONEY", "DATETIME", "INT"}
        Dim none = {"", "", "", "", ""}
        ' Type names match without regard to case.
        Assert.True(AnyValidate.IsFieldTypeNumeric("money") AndAlso AnyValidate.IsFieldTypeDate("DateTime") AndAlso Not AnyValidate.IsFieldTypeNumeric("VARCHAR"))
        ' Only empty fields take their default, and an empty default string leaves its field as it
        ' was.
        Assert.True(AnyValidate.ValidateDefaultValues(record, {"N/A", "7", "", "", ""}, types))
        Assert.Equal({"N/A", "7"}, {CStr(record(0, 0)), CStr(record(0, 1))})

        ' Three OK handlers, one for each check below, since each is expected to raise exactly one
        ' message.
        Using d As New Dialogs(Dialogs.Click("OK"), Dialogs.Click("OK"), Dialogs.Click("OK"))
            Dim required(,) As Object = {{"", "1"}}
            Assert.False(AnyValidate.ValidateRequiredFields(required, {"1", "0"}, {"Code", "Qty"}))
            ' Only the first bad value, x, is reported; the unreadable date after it draws no
            ' second message.
            Assert.False(AnyValidate.ValidateDataTypes(record, types, none))
            ' A range is written "minimum|maximum", and 15 is over the maximum 10.
            Assert.False(AnyValidate.ValidateRangeValues(record, {"", "", "", "", "1|10"}, types, none))
            Assert.Equal({"The field, 'Code, is a required field; please enter a value.", "x is not a number.",
                          "The value, '15 must be a number equal to or greater than 1 and equal to or less than 10."}, d.Messages)
        End Using

        ' Silent runs correct the values instead of reporting.
        Dim silent(,) As Object = {{"", "x", "today?", "-3"}}
        Dim silentTypes = {"VARCHAR", "INT", "DATETIME", "INT"}
        ' A silent run fills an empty required field with its name, a # and its 1-based position,
        ' so Code at index 0 becomes "Code#1".
        Assert.True(AnyValidate.ValidateRequiredFields(silent, {"1", "0", "0", "0"}, {"Code", "Qty", "Due", "Count"}, True))
        ' When silent, an unreadable INT becomes 0 and an unreadable date becomes today's date.
        Assert.True(AnyValidate.ValidateDataTypes(silent, silentTypes, {"", "", "", ""}, True))
        ' -3 is below the minimum 1 and is raised to it.
        Assert.True(AnyValidate.ValidateRangeValues(silent, {"", "", "", "1|10"}, silentTypes, {"", "", "", ""}, True))
        Assert.Equal({"Code#1", "0", Date.Today.ToString, "1"}, Enumerable.Range(0, 4).Select(Function(i) silent(0, i).ToString))
    End Sub

    <Fact>
    Public Sub ValidateRulesOnTextAndGrids()
        Dim text = "|5|"
        ' The text form is one pipe-separated record passed ByRef and rewritten; only the empty
        ' first and third fields take their defaults.
        Assert.True(AnyValidate.ValidateDefaultValues(text, {"none", "", "0"}))
        Assert.Equal("none|5|0", text)
        text = "a||c"
        ' B is the second field, so it becomes "B#2".
        Assert.True(AnyValidate.ValidateRequiredFields(text, {"0", "1", "0"}, {"A", "B", "C"}, True))
        Assert.Equal("a|B#2|c", text)
        text = "a|b|c"
        Using d As New Dialogs(Dialogs.Click("OK"), Dialogs.Click("OK"))
            Assert.False(AnyValidate.ValidateDataTypes(text, {"VARCHAR", "INT", "VARCHAR"}, {"", "", ""}))
            ' A literal can be passed where nothing needs writing back; 20 is over 10.
            Assert.False(AnyValidate.ValidateRangeValues("x|20|y", {"", "1|10", ""}, {"VARCHAR", "INT", "VARCHAR"}, {"", "", ""}))
            Assert.Equal("b is not a number.", d.Messages(0))
            Assert.StartsWith("The value, '20 must be a number", d.Messages(1))
        End Using

        ' A grid with its new-row line: the first record row is checked like the others.
        Using grid As New DataGridView With {.ColumnCount = 2}
            ' Rows 0 and 1 are records, and the new-row line after them is not checked.
            grid.Rows.Add("", "15")
            grid.Rows.Add("b", "x")
            Using d As New Dialogs(Dialogs.Click("OK"), Dialogs.Click("OK"))
                Assert.False(AnyValidate.ValidateRequiredFields(grid, {"1", "0"}, {"Code", "Qty"}))
                ' Only 15 breaks the range here; the unreadable x on the second row draws no range
                ' message.
                Assert.False(AnyValidate.ValidateRangeValues(grid, {"", "1|10"}, {"VARCHAR", "INT"}, {"", ""}))
                Assert.Equal({"The field, 'Code, is a required field; please enter a value.",
                              "The value, '15 must be a number equal to or greater than 1 and equal to or less than 10."}, d.Messages)
            End Using
            Assert.True(AnyValidate.ValidateDefaultValues(grid, {"dflt", ""}, {"VARCHAR", "INT"}))
            Assert.Equal("dflt", grid.Rows(0).Cells(0).Value)
            ' The x becomes the Integer 0, which is what the comparison with 0 needs.
            Assert.True(AnyValidate.ValidateDataTypes(grid, {"VARCHAR", "INT"}, {"", ""}, True))
            Assert.Equal(0, grid.Rows(1).Cells(1).Value)
            ' 15 is lowered to the maximum 10, and the 0 is raised to the minimum 1.
            Assert.True(AnyValidate.ValidateRangeValues(grid, {"", "1|10"}, {"VARCHAR", "INT"}, {"", ""}, True))
            Assert.Equal({10.0, 1.0}, {CDbl(grid.Rows(0).Cells(1).Value), CDbl(grid.Rows(1).Cells(1).Value)})
            grid.Rows(0).Cells(0).Value = ""
            Assert.True(AnyValidate.ValidateRequiredFields(grid, {"1", "0"}, {"Code", "Qty"}, True))
            Assert.Equal("Code#1", grid.Rows(0).Cells(0).Value)
        End Using

        ' A row never filled in: its cells' Values are Nothing, and the rules treat them as empty.
        Using grid As New DataGridView With {.ColumnCount = 3}
            ' Rows.Add with no values gives a record row whose cells are all empty.
            grid.Rows.Add()
            Dim types = {"VARCHAR", "INT", "DATETIME"}
            Using d As New Dialogs(Dialogs.Click("OK"))
                Assert.False(AnyValidate.ValidateRequiredFields(grid, {"1", "0", "0"}, {"Code", "Qty", "Due"}))
                Assert.Equal({"The field, 'Code, is a required field; please enter a value."}, d.Messages)
            End Using
            ' Empty values pass the type check without raising a message, and no handler is set up
            ' for one.
            Assert.True(AnyValidate.ValidateDataTypes(grid, types, {"", "", ""}))
            ' The default for Due is stored as a Date, as the final comparison shows.
            Assert.True(AnyValidate.ValidateDefaultValues(grid, {"", "", "2024-06-01"}, types))
            Assert.True(AnyValidate.ValidateRequiredFields(grid, {"1", "0", "0"}, {"Code", "Qty", "Due"}, True))
            ' The empty Qty is set to the minimum 1.
            Assert.True(AnyValidate.ValidateRangeValues(grid, {"", "1|10", ""}, types, {"", "", ""}, True))
            Assert.Equal({"Code#1", 1.0, New Date(2024, 6, 1)}, Enumerable.Range(0, 3).Select(Function(i) grid.Rows(0).Cells(i).Value))
        End Using

        ' Silent range checks put an empty or unreadable number or date at its minimum.
        Dim range = {"1|10", "2024-01-01|2024-12-31"}
        Dim record(,) As Object = {{"", "soon"}}
        ' The empty INT becomes 1 and "soon" becomes 1 January 2024, both stored as values in the
        ' array.
        Assert.True(AnyValidate.ValidateRangeValues(record, range, {"INT", "DATETIME"}, {"", ""}, True))
        Assert.Equal({1.0, CDbl(New Date(2024, 1, 1).ToOADate)}, {CDbl(record(0, 0)), CDate(record(0, 1)).ToOADate})
        text = "|"
        Assert.True(AnyValidate.ValidateRangeValues(text, range, {"INT", "DATETIME"}, {"", ""}, True))
        ' In text, each minimum is written back as it appears in the range string.
        Assert.Equal("1|2024-01-01", text)
    End Sub

    <Fact>
    Public Sub BizDsnLoadsATableAndValidatesARecord()
        Dim dsn As New BizDsn
        ' The arguments are the section name, the design file, the user and an empty string.
        Assert.True(dsn.InitializeDesignObject("ORDERS", _file, "alice", ""))
        Assert.Equal("ID|Qty|Total|Status|Due", dsn.FieldNames)
        Assert.Equal("@GUID||@Number([Qty] * 2)||", dsn.FieldFormulas)
        Assert.Equal("0|1|0|0|0", dsn.FieldReqs)
        Assert.Equal("Total", dsn.GetFieldNameByIndex(2))
        ' An index past the last field gives an empty name, not an error.
        Assert.Equal("", dsn.GetFieldNameByIndex(9))

        Dim record(,) As Object = {{"", "4", "", "new", ""}}
        ' Validating for "add" also runs the formulas: ID gets a 32-digit hex GUID, and Total
        ' becomes 4 × 2 = 8, stored as a string.
        Assert.True(dsn.ValidateData(record, "add"))
        Assert.Matches("^[0-9A-F]{32}$", CStr(record(0, 0)))
        Assert.Equal("8", record(0, 2))

        Dim missing(,) As Object = {{"", "", "", "", ""}}
        Using d As New Dialogs(Dialogs.Click("OK"))
            ' Qty, the only required field, is empty, so one message names it.
            Assert.False(dsn.ValidateData(missing, "add"))
            Assert.Equal({"The field, 'Qty, is a required field; please enter a value."}, d.Messages)
        End Using
        Dim text = "|abc|||"
        Using d As New Dialogs(Dialogs.Click("OK"))
            ' Here the text form is checked, and "abc" in the INT field Qty is reported.
            Assert.False(dsn.ValidateData(text, True))
            Assert.Equal({"abc is not a number."}, d.Messages)
        End Using
        dsn.CloseDesignConnection()
    End Sub

    <Fact>
    Public Sub BizDsnReadsSystemLicenseMailMergeAndViewBy()
        Dim dsn As New BizDsn
        dsn.InitializeDesignObject("ORDERS", _file, "alice", "")
        Assert.True(dsn.ReadSystemInfo())
        Assert.Equal("Orders App", dsn.SysAppName)
        Assert.Equal("2.1", dsn.SysAppVersion)
        Assert.True(dsn.ReadLicenseInfo())
        Assert.Equal("Orders", dsn.LicenseAppName)
        ' The table name matches without regard to case.
        Assert.Equal("ID|Qty|Total|Status|Due", dsn.ReadMailMergeFields("orders"))
        Assert.Equal("Name|Notes", dsn.ReadMailMergeFields("CUSTOMERS"))
        ' Fields with a 1 in viewbyopts follow "Show All". Qty, an INT, adds "= 0", "< 0" and ">
        ' 0" views; Status appears alone; Due, a DATETIME, adds views by month, quarter and year.
        Assert.Equal("Show All|Qty|Qty = 0|Qty < 0|Qty > 0|Status|Due|Due By Month|Due By Quarter|Due By Year", dsn.ViewByOptions)
    End Sub

    <Fact>
    Public Sub BizDsnReadsTheNamedSectionWhole()
        ' The file is replaced with a smaller design. Reading fldreqs, the key after the formulas
        ' line, shows the section is read to its end.
        IO.File.WriteAllText(_file, "[[ITEMS]]" & vbCrLf & "fldnames=A|B" & vbCrLf & "fldformulas=|@Number([A] * 2)" & vbCrLf & "fldreqs=1|0" & vbCrLf)
        Dim dsn As New BizDsn
        Assert.True(dsn.InitializeDesignObject("ITEMS", _file, "", ""))
        Assert.Equal("1|0", dsn.FieldReqs)

        ' A section whose name begins another's, in a file whose lines end in LF alone.
        IO.File.WriteAllText(_file, String.Join(vbLf, {"[[INVOICE_LINES]]", "fldnames=LineNo|Item", "fldsorts=LineNo|0",
                                                       "[[INVOICE]]", "fldnames=InvNo|Customer", "fldsorts=InvNo|0", "dupcheck=InvNo", ""}))
        ' INVOICE_LINES comes first and its name begins with INVOICE, so matching only the start
        ' of the name would read the wrong section; the lines also end in LF alone.
        dsn = New BizDsn
        Assert.True(dsn.InitializeDesignObject("INVOICE", _file, "", ""))
        Assert.Equal({"InvNo|Customer", "InvNo|0", "InvNo"}, {dsn.FieldNames, dsn.FieldSorts, dsn.DuplicateCheck})
    End Sub

    <Fact>
    Public Sub BizDsnReportsAMissingSectionOrFile()
        Using d As New Dialogs(Dialogs.Click("OK"))
            ' INVOICES is not a section in the design file; only ORDERS and CUSTOMERS are.
            Assert.False(New BizDsn().InitializeDesignObject("INVOICES", _file, "", ""))
            Assert.Equal({"There is no table called INVOICES in the config file."}, d.Messages)
        End Using
        ' With True as the fifth argument the missing table still gives False, here with no
        ' handler set up for a message.
        Assert.False(New BizDsn().InitializeDesignObject("INVOICES", _file, "", "", True))
        Using d As New Dialogs(Dialogs.Click("OK"), Dialogs.Click("OK"))
            ' The design file path here does not exist.
            Assert.False(New BizDsn().InitializeDesignObject("ORDERS", _file & ".missing", "", "", True))
        End Using
    End Sub

End Class
