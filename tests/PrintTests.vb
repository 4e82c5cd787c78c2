Imports GalteFen

''' <summary>
''' Each AnyPrint job shown to the stand-in PDF printer and read back, or answered in its
''' preview, then the layout rules beneath.
''' </summary>
Public Class PrintTests

    ''' <summary>The shown lines, spaces folded, so columns can be compared as words.</summary>
    Private Shared Function Lines(pages As String()) As String()
        ' Pages are joined and split into lines, runs of spaces fold to one, and blank lines are
        ' dropped, so "Apples    10   1" becomes "Apples 10 1".
        Return String.Join(vbLf, pages).Split(ChrW(10)).Select(Function(l) String.Join(" ", l.Split({" "c}, StringSplitOptions.RemoveEmptyEntries))).Where(Function(l) l.Length > 0).ToArray()
    End Function

    <Fact>
    Public Sub PrintTextPrintsEveryLineOverPagesWithinTheMargins()
        ' 150 short lines plus one line of 40 words, which is too wide for a single printed line.
        Dim text = Enumerable.Range(1, 150).Select(Function(i) "Line number " & i).ToList()
        text.Add(String.Join(" ", Enumerable.Repeat("wrapped", 40)))
        Dim pages = Printed.Pages(Sub() AnyPrint.PrintText(String.Join(vbCrLf, text), False))
        Dim shown = Lines(pages)
        Assert.True(pages.Length >= 3, "pages: " & pages.Length)
        ' The first 150 shown lines must equal the input exactly, so nothing may print before or
        ' between them.
        Assert.Equal(text.Take(150), shown.Take(150))
        ' The remaining lines must hold exactly 40 words, so wrapping neither loses nor repeats a
        ' word.
        Assert.Equal(40, shown.Skip(150).Sum(Function(l) l.Split(" "c).Length))
        Assert.True(shown.Length > 151, "the long line is wrapped")
    End Sub

    <Fact>
    Public Sub PrintTextPreviewShowsTheDocumentInItsFont()
        Dim document As AnyPrintTxt = Nothing
        ' The answer keeps the preview's document and closes the dialog, so PrintText returns.
        Using New Dialogs(Sub(f)
                              document = CType(CType(f, PrintPreviewDialog).Document, AnyPrintTxt)
                              f.Close()
                          End Sub)
            AnyPrint.PrintText("preview", True, New Font("Courier New", 12))
        End Using
        Assert.Equal(12, document.DocumentFont.Size)
    End Sub

    <Theory>
    <InlineData("sum", "TOTAL 60.00 3.50")>
    <InlineData("Average", "AVERAGE 20.00 1.17")>
    <InlineData("avg", "AVERAGE 20.00 1.17")>
    <InlineData("count", "COUNT 3 3")>
    <InlineData("MAX", "MAXIMUM 30.00 2.00")>
    <InlineData("minimum", "MINIMUM 10.00 0.50")>
    Public Sub PrintArrayPrintsColumnsAndEachSummary(summary As String, expected As String)
        ' Sum: 10+20+30 = 60 and 1+0.5+2 = 3.50. Average: 20 and 3.5/3 ≈ 1.17. Count: 3 and 3.
        ' Maximum: 30 and 2. Minimum: 10 and 0.50. Summary names match regardless of case, and
        ' "avg" is accepted too.
        Dim data(,) As Object = {{"Apples", 10, 1.0}, {"Pears", 20, 0.5}, {"Plums", 30, 2.0}}
        Dim pages = Printed.Pages(Sub() AnyPrint.PrintArray(data, "Fruit|Count|Price", "VARCHAR|INT|MONEY", "Fruit Report", True, summary, False))
        Dim shown = Lines(pages)
        Assert.Equal("Fruit Report", shown(0))
        Assert.Equal("Fruit Count Price", shown(2))
        ' Rows print values as given, while the summary line formats them with two decimals.
        Assert.Equal({"Apples 10 1", "Pears 20 0.5", "Plums 30 2"}, shown.Skip(4).Take(3))
        Assert.Equal(expected, shown(8))
    End Sub

    <Theory>
    <InlineData("5|120|80|100|40", "sum", "TOTAL 345.00")>
    <InlineData("5|120|80|100|40", "max", "MAXIMUM 120.00")>
    <InlineData("5|0|3", "min", "MINIMUM 0.00")>
    <InlineData("-5|0|-3", "max", "MAXIMUM 0.00")>
    <InlineData("5|0|3", "sum", "TOTAL 8.00", "N")>
    Public Sub PrintArraySummaryTakesWideFiguresAndZeros(quantities As String, summary As String, expected As String, Optional item As String = "Item")
        ' Quantities stay strings in an INT column. For example, 5+120+80+100+40 = 345, and the
        ' maximum is 120.
        Dim qty = quantities.Split("|"c)
        Dim data(qty.Length - 1, 1) As Object
        For i = 0 To qty.Length - 1
            data(i, 0) = item & i
            data(i, 1) = qty(i)
        Next
        Using answers As New Dialogs()
            Dim shown = Lines(Printed.Pages(Sub() AnyPrint.PrintArray(data, item & "|Qty", "VARCHAR|INT", "Stock", True, summary, False)))
            ' No message box may open during the job, even for zero or negative figures.
            Assert.Empty(answers.Messages)
            ' The summary is the line before the last.
            Assert.Equal(expected, shown(shown.Length - 2))
        End Using
    End Sub

    <Fact>
    Public Sub PrintDocumentPutsNamesBesideOrAboveValues()
        ' Layout 0 puts each name beside its value, layout 1 puts it above. An underscore in a
        ' name prints as a space.
        Dim beside = Lines(Printed.Pages(Sub() AnyPrint.PrintDocument("Order_No|Customer|Status", "1042|Ada Lovelace|Open", "Order", False, 0)))
        Assert.Contains("Order", beside)
        ' Printed at the fonts' own size, each name stands apart from its value.
        Assert.Equal({"Order No: 1042", "Customer: Ada Lovelace", "Status: Open"}, beside.Skip(1).Take(3))
        Dim above = Lines(Printed.Pages(Sub() AnyPrint.PrintDocument("Order_No|Status", "1042|Open", "Order", False, 1)))
        Assert.Equal({"Order No", "1042", "Status", "Open"}, above.SkipWhile(Function(l) l <> "Order No").Take(4))
    End Sub

    <Fact>
    Public Sub PrintDataGridViewPrintsTitleHeadingsCellsAndFooterOverPages()
        Using grid As New DataGridView With {.ColumnCount = 2, .AllowUserToAddRows = False}
            grid.Columns(0).Name = "Name"
            grid.Columns(1).Name = "Amount"
            For i = 1 To 120
                grid.Rows.Add("Person " & i, (i * 10).ToString)
            Next
            ' 120 rows should fill at least two non-blank pages, with the title first and the
            ' footer somewhere.
            Dim pages = Printed.Pages(Sub() AnyPrint.PrintDataGridView(grid, "People", False, footerText:="Page Footer"))
            Dim shown = Lines(pages)
            Assert.True(pages.Count(Function(p) p.Trim.Length > 0) >= 2, "pages: " & pages.Length)
            Assert.Equal("People", shown(0))
            Assert.Contains("Name Amount", shown)
            Assert.Contains("Person 1 10", shown)
            Assert.Contains("Person 120 1200", shown)
            Assert.Contains(shown, Function(l) l.Contains("Page Footer"))
        End Using
    End Sub

    <Fact>
    Public Sub PrintDataGridViewPrintsTallRowsAndEmptyCellsOnce()
        Using grid As New DataGridView With {.ColumnCount = 2}
            grid.Columns(0).Name = "Name"
            grid.Columns(1).Name = "Notes"
            grid.Columns(1).Width = 200
            For i = 1 To 150
                grid.Rows.Add("Person " & i, If(i Mod 10 = 0, String.Join(" ", Enumerable.Repeat("a note that wraps", 10)), "note " & i))
            Next
            ' AllowUserToAddRows stays on in this grid, and row 7 has no note; the list below
            ' still expects each person exactly once.
            grid.Rows(6).Cells(1).Value = Nothing
            Dim shown As String()
            Using answers As New Dialogs(), document As New AnyPrintDVG(grid) With {.ReportTitle = "People"}
                ' A job that never ends is stopped after half a minute, and fails below.
                Dim deadline = Date.Now.AddSeconds(30)
                ' Once the deadline passes, this handler clears HasMorePages to end the job. A
                ' cut-off job then lacks later persons and fails the comparison.
                AddHandler document.PrintPage, Sub(sender, e) e.HasMorePages = e.HasMorePages AndAlso Date.Now < deadline
                shown = Lines(Printed.Pages(AddressOf document.Print))
                Assert.Empty(answers.Messages)
            End Using
            ' Taking "Person N" from each line start checks that rows, including the wrapped
            ' every-tenth notes, appear once each and in order.
            Dim people = shown.Select(Function(l) Text.RegularExpressions.Regex.Match(l, "^Person \d+").Value).Where(Function(p) p.Length > 0)
            Assert.Equal(Enumerable.Range(1, 150).Select(Function(i) "Person " & i), people)
            Assert.Contains("Person 7", shown)
        End Using
    End Sub

    <Fact>
    Public Sub PrintDataGridViewPreviewMakesTheSamePages()
        Using grid As New DataGridView With {.ColumnCount = 2, .AllowUserToAddRows = False}
            For i = 1 To 120
                grid.Rows.Add("Person " & i, i.ToString)
            Next
            ' The grid's own formatting, where no cell has a font of its own.
            Using answers As New Dialogs(), document As New AnyPrintDVG(grid) With {.ReportTitle = "People", .FooterText = "Footer", .UseGridFormatting = True}
                ' PreviewPrintController keeps the pages in memory, so the page count can be read
                ' after Print; 120 rows make 3 pages.
                Dim preview As New Drawing.Printing.PreviewPrintController
                document.PrintController = preview
                document.Print()
                Assert.Equal(3, preview.GetPreviewPageInfo().Length)
                Assert.Empty(answers.Messages)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub PrintDataGridViewCompressedToPageKeepsRowsApart()
        Using grid As New DataGridView With {.ColumnCount = 12, .AllowUserToAddRows = False}
            For Each column As DataGridViewColumn In grid.Columns
                column.Width = 150
            Next
            For i = 1 To 5
                grid.Rows.Add(Enumerable.Range(0, 12).Select(Function(c) "Row" & i & "Col" & c).ToArray())
            Next
            ' Twelve 150-pixel columns are squeezed onto one page, and boxes:=True returns word
            ' boxes with coordinates.
            Dim page = Printed.Pages(Sub() AnyPrint.PrintDataGridView(grid, "Wide", False, compressToPage:=True), boxes:=True)(0)
            ' Each match captures one first-column word's yMin, its yMax and its row digit.
            Dim words = Text.RegularExpressions.Regex.Matches(page, "yMin=""([\d.]+)"" xMax=""[\d.]+"" yMax=""([\d.]+)"">Row(\d)Col0<").Cast(Of Text.RegularExpressions.Match)().ToList()
            Assert.Equal(5, words.Count)
            ' Each row's text ends above the next row's top.
            For i = 1 To 4
                ' Row i−1's bottom must not pass below row i's top.
                Assert.True(CDbl(words(i - 1).Groups(2).Value) <= CDbl(words(i).Groups(1).Value), "row " & i & ": " & words(i - 1).Value & " / " & words(i).Value)
            Next
            ' The last row's last cell shows that all twelve columns fit.
            Assert.Contains(">Row5Col11<", page)
        End Using
    End Sub

    <Fact>
    Public Sub PrintLabelsFillsColumnsDownThenAcrossFromTheFirstPosition()
        Dim items = Enumerable.Range(1, 35).Select(Function(i) "Label " & i).ToArray()
        ' Starting at position 5 on a 10 × 3 page, the first page holds positions 5 to 30, that is
        ' labels 1 to 26, and labels 27 to 35 go on the second page.
        Dim pages = Printed.Pages(Sub() AnyPrint.PrintLabels(items, New Font("Arial", 10), "Black", False, 5, rowsPerPage:=10, colsPerPage:=3))
        Assert.Equal(2, pages.Count(Function(p) p.Trim.Length > 0))
        Dim first = Lines({pages(0)})
        ' Positions 1 to 4 stay empty, so the first column holds labels 1 to 6 in rows 5 to 10.
        Assert.Equal("Label 7 Label 17", first(0))
        Assert.Equal("Label 1 Label 11 Label 21", first(4))
        Assert.Equal("Label 6 Label 16 Label 26", first(9))
        Assert.Contains("Label 27", pages(1))
        Assert.Contains("Label 35", pages(1))
    End Sub

    ''' <summary>A page's words' left edge and tallest height, in points.</summary>
    Private Shared Function LeftAndHeight(page As String) As Double()
        ' Each word box gives xMin, yMin and yMax; the smallest xMin is the left edge and the
        ' largest yMax − yMin is the tallest word.
        Dim words = Text.RegularExpressions.Regex.Matches(page, "xMin=""([\d.]+)"" yMin=""([\d.]+)"" xMax=""[\d.]+"" yMax=""([\d.]+)""").Cast(Of Text.RegularExpressions.Match)()
        Return {words.Min(Function(w) CDbl(w.Groups(1).Value)), words.Max(Function(w) CDbl(w.Groups(3).Value) - CDbl(w.Groups(2).Value))}
    End Function

    <Fact>
    Public Sub PrintedPagesAfterTheFirstAreLaidOutAsTheFirst()
        Dim text = String.Join(vbCrLf, Enumerable.Range(1, 120).Select(Function(i) "Line " & i))
        Dim labels = Enumerable.Range(1, 35).Select(Function(i) "Label " & i).ToArray()
        For Each job As Action In {Sub() AnyPrint.PrintText(text, False), Sub() AnyPrint.PrintLabels(labels, New Font("Arial", 10), "Black", False, 5, rowsPerPage:=10, colsPerPage:=3)}
            Dim pages = Printed.Pages(job, boxes:=True)
            Dim first = LeftAndHeight(pages(0))
            ' Pages without word boxes are skipped, since they have no edge or height to compare.
            For Each page In pages.Skip(1).Where(Function(p) p.Contains("<word"))
                Dim later = LeftAndHeight(page)
                ' Each later page must match the first page's left edge and tallest height to
                ' within one decimal place.
                Assert.Equal(first(0), later(0), 1)
                Assert.Equal(first(1), later(1), 1)
            Next
        Next
    End Sub

    <Fact>
    Public Sub PrintersAreListedAndSetupReturnsItsSettings()
        Assert.True(AnyPrint.PrinterExists())
        ' The printer list is a single string with '|' between names.
        Assert.Contains("PDF", AnyPrint.ReadInstalledPrintersList().Split("|"c))
        Dim current As New Drawing.Printing.PrinterSettings With {.Copies = 2}
        Using New Dialogs(Dialogs.Click("Cancel"))
            ' Cancelling setup gives back the very settings object passed in. OK returns settings
            ' that name the PDF printer.
            Assert.Same(current, AnyPrint.ShowPrintSetupDialog(current))
        End Using
        Using New Dialogs(Dialogs.Click("OK"))
            Assert.Equal("PDF", AnyPrint.ShowPrintSetupDialog(current).PrinterName)
        End Using
    End Sub

End Class
