''' <summary>
''' Shared entry points for printing. Each call builds a printer object, configures it, prints or
''' previews, then disposes it.
''' </summary>
Public NotInheritable Class AnyPrint

    Private Shared _delimPipe As String = "|"

    ''' <summary>
    ''' Each call overwrites the matching field, and the field still references the object after it
    ''' is disposed.
    ''' </summary>
    Friend Shared WithEvents dbViewPrt As AnyPrintDVG
    Friend Shared WithEvents dbLblsPrt As AnyPrintLabels
    Friend Shared WithEvents txtPrt As AnyPrintTxt
 
    Public Shared Function ShowPrintDialog() As Boolean

        Dim rtnVal As Boolean = True

        Try

        Catch ex As Exception

            BrameVia.Any.ShowErrorMessage(ex.Message)
            rtnVal = False

        End Try

        Return rtnVal

    End Function

    ''' <summary>
    ''' Returns currentSettings when the user cancels. On OK it returns the dialog's
    ''' PrinterSettings, which started from currentSettings.
    ''' </summary>
    Public Shared Function ShowPrintSetupDialog(currentSettings As System.Drawing.Printing.PrinterSettings) As System.Drawing.Printing.PrinterSettings

        Dim rtnVal As System.Drawing.Printing.PrinterSettings = currentSettings
        Dim printerSetupDlg As System.Windows.Forms.PrintDialog

        printerSetupDlg = New System.Windows.Forms.PrintDialog()

        With printerSetupDlg
            .PrinterSettings = currentSettings

            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                rtnVal = printerSetupDlg.PrinterSettings
            End If
            .Dispose()

        End With


        Return rtnVal

    End Function

    ''' <summary>
    ''' Null fonts keep the printer object's own defaults. The settings are read before the optional
    ''' setup dialog, so a cancel leaves them unchanged.
    ''' </summary>
    Public Shared Sub PrintDataGridView(ByRef dgView As Windows.Forms.DataGridView, ByVal reportTitle As String, ByVal showPrintPreview As Boolean, Optional ByVal titleFont As Font = Nothing, Optional ByVal gridFont As Font = Nothing, Optional ByVal repeatTitle As Boolean = False, Optional ByVal compressToPage As Boolean = False, Optional ByVal repeatColumnHeadings As Boolean = True, Optional ByVal printGridlines As Boolean = True, Optional ByVal showPrintSetup As Boolean = False, Optional footerText As String = "")

        dbViewPrt = New GalteFen.AnyPrintDVG(dgView)
        Dim currentPrtSettings As System.Drawing.Printing.PrinterSettings = dbViewPrt.PrinterSettings

        If showPrintSetup Then
            currentPrtSettings = ShowPrintSetupDialog(currentPrtSettings)
        End If


        With dbViewPrt

            .FooterText = footerText

            .ReportTitle = reportTitle
            If titleFont IsNot Nothing Then
                .TitleFont = titleFont
            End If

            If gridFont IsNot Nothing Then
                .GridFont = gridFont
            End If

            .RepeatTitle = repeatTitle
            .CompressToPage = compressToPage

            .RepeatColumnHeadings = repeatColumnHeadings

            .PrintGridLines = printGridlines

            ' Assigned after the dialog so the chosen printer applies to this print.
            .PrinterSettings = currentPrtSettings

            If showPrintPreview = True Then
                .PrintPreview()
            Else
                .Print()
            End If

            ' Disposed once Print or PrintPreview returns.
            .Dispose()

        End With

    End Sub

    ''' <summary>
    ''' fieldNames and fieldValues are pipe-delimited and paired by position. fieldValues needs at
    ''' least as many items as fieldNames, or the index error is caught and shown. documentFormat 0
    ''' puts a label column beside a value column; any other value stacks name, value and a blank
    ''' row.
    ''' </summary>
    Public Shared Sub PrintDocument(fieldNames As String, fieldValues As String, reportTitle As String, showPrintPreview As Boolean, documentFormat As Integer, Optional documentFont As Font = Nothing, Optional titleFont As Font = Nothing, Optional showPrintSetup As Boolean = False, Optional footerText As String = "")

        Dim dgView As New Windows.Forms.DataGridView()
        dbViewPrt = New GalteFen.AnyPrintDVG(dgView)


        Dim ary As String()
        Dim dataAry As String()
        Dim j As Integer

        Dim currentPrtSettings As System.Drawing.Printing.PrinterSettings = dbViewPrt.PrinterSettings

        ' e.g. "Order_No|Status" with "1042|Open" gives "Order No:" beside "1042" and "Status:"
        ' beside "Open" in format 0.
        ary = fieldNames.Split(_delimPipe)
        dataAry = fieldValues.Split(_delimPipe)

        Dim rowCnt As Integer = 0
        j = 0

        If showPrintSetup Then
            currentPrtSettings = ShowPrintSetupDialog(currentPrtSettings)
        End If

        Try

            With dbViewPrt

                .FooterText = footerText

                .ReportTitle = reportTitle
                If titleFont IsNot Nothing Then
                    .TitleFont = titleFont
                End If

                'Don't change fonts if formatting in grid #######################
                If documentFont IsNot Nothing Then
                    .GridFont = documentFont
                Else
                    ' Without a passed font the printer's grid font is used, so documentFont is
                    ' never Nothing below.
                    documentFont = .GridFont
                End If

                ' Field names print in a bold copy of the document font, values in the regular
                ' font.
                Dim dataFont As Font = New Font(documentFont.FontFamily.Name, documentFont.Size, System.Drawing.FontStyle.Bold)

                .RepeatTitle = False
                .CompressToPage = False
                .RepeatColumnHeadings = False
                .PrintGridLines = False
                .PrinterSettings = currentPrtSettings

                'Don't change fonts if formatting in grid  #######################
                .UseGridFormatting = True

                'Set everything to nothing so that nothing prints in the grid ##############
                With dgView
                    .RowCount = 1
                    .Name = "DataGridView1"
                    .Font = documentFont
                    .ColumnHeadersVisible = False
                    .CellBorderStyle = DataGridViewCellBorderStyle.None
                    .RowHeadersVisible = False
                    .DefaultCellStyle.WrapMode = DataGridViewTriState.[True]
                    'create grid with one or two columns
                    If documentFormat = 0 Then 'One column
                        .ColumnCount = 2
                        .Rows.Add((ary.GetUpperBound(0) + 1))
                        ' Starts at -1 so the first increment writes field 0 to row 0.
                        rowCnt = -1
                        'Add data to each row', ################################################
                        .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft
                        .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft

                        Dim dgvRow As Windows.Forms.DataGridViewRow = Nothing
                        For j = 0 To ary.GetUpperBound(0)
                            rowCnt = rowCnt + 1
                            dgvRow = .Rows(rowCnt)
                            dgvRow.Cells(0).Value = ary(j).Replace("_", " ") & ":"
                            'Formatting
                            dgvRow.Cells(0).Style.Font = dataFont
                            dgvRow.Cells(1).Value = dataAry(j)
                            dgvRow.Cells(1).Style.Font = documentFont
                        Next
                        .AutoResizeColumn(0)
                        ' The value column takes the rest of the paper width within the margins, in
                        ' hundredths of an inch taken as 96 DPI screen pixels, e.g. (850 - 100 - 100)
                        ' * 0.96 - 150 label column - 5 = 469. (PrintableArea is empty under Mono.)
                        .Columns(1).Width = (CInt((currentPrtSettings.DefaultPageSettings.PaperSize.Width - currentPrtSettings.DefaultPageSettings.Margins.Left - currentPrtSettings.DefaultPageSettings.Margins.Right) * 0.96) - .Columns(0).Width) - 5
                        ' Rows are resized after the widths are set so wrapped values get their
                        ' full height.
                        .AutoResizeRows()
                    Else
                        'Two columns
                        .ColumnCount = 1

                        rowCnt = -1
                        ' Three rows per field: name, value and a blank spacer, e.g. 4 fields add
                        ' 12 rows.
                        .Rows.Add((ary.GetUpperBound(0) + 1) * 3)
                        'Add data to each row', ################################################
                        .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft
                        .Columns(0).Width = CInt((currentPrtSettings.DefaultPageSettings.PaperSize.Width - currentPrtSettings.DefaultPageSettings.Margins.Left - currentPrtSettings.DefaultPageSettings.Margins.Right) * 0.96) - 5

                        Dim dgvRow As Windows.Forms.DataGridViewRow = Nothing
                        For j = 0 To ary.GetUpperBound(0)
                            rowCnt = rowCnt + 1
                            dgvRow = .Rows(rowCnt)
                            dgvRow.Cells(0).Value = ary(j).Replace("_", " ")
                            'Formatting
                            dgvRow.Cells(0).Style.Font = dataFont
                            rowCnt = rowCnt + 1
                            dgvRow = .Rows(rowCnt)
                            dgvRow.Cells(0).Value = dataAry(j)
                            'Formatting
                            dgvRow.Cells(0).Style.Font = documentFont
                            rowCnt = rowCnt + 1
                            dgvRow = .Rows(rowCnt)
                            dgvRow.Cells(0).Value = ""
                        Next

                        .Columns(0).Width = CInt((currentPrtSettings.DefaultPageSettings.PaperSize.Width - currentPrtSettings.DefaultPageSettings.Margins.Left - currentPrtSettings.DefaultPageSettings.Margins.Right) * 0.96) - 5
                        .AutoResizeRows()

                    End If

                End With
                If showPrintPreview = True Then
                    .PrintPreview()
                Else
                    .Print()
                End If

                .Dispose()
                dataFont.Dispose()

            End With

        Catch ex As Exception

            BrameVia.Any.ShowErrorMessage(ex.Message & vbCrLf & ex.ToString)

        Finally

            ary = Nothing
            dataAry = Nothing
            ' The temporary grid is disposed here even when printing fails.
            dgView.Dispose()

        End Try

    End Sub

    ''' <summary>
    ''' dataAry holds one string per label. firstLabelIndex is the 1-based position on the first
    ''' page to start at, counted down each column before moving right, so used labels on a partly
    ''' used sheet can be skipped.
    ''' </summary>
    Public Shared Sub PrintLabels(ByRef dataAry As String(), labelFont As Font, fontColor As String, showPrintPreview As Boolean, Optional firstLabelIndex As Integer = 0, Optional labelWidthInches As Double = 2.5, Optional labelHeightInches As Double = 1.0, Optional rowsPerPage As Integer = 10, Optional colsPerPage As Integer = 3, Optional marginTopInches As Double = 0.5, Optional marginBtmInches As Double = 0.5, Optional marginLeftInches As Double = 0.5, Optional marginRightInches As Double = 0.5)

        'Iterate through the data & load labels into a dataGrid for printing
        Dim dgView As New Windows.Forms.DataGridView()
        ' FillDataGrid returns False after showing its own error, and nothing is printed then.
        If Not FillDataGrid(dgView, dataAry, firstLabelIndex, colsPerPage, rowsPerPage) Then
            dgView.Dispose()
            Exit Sub
        End If

        dbLblsPrt = New GalteFen.AnyPrintLabels(dgView)

        With dbLblsPrt

            .FontColor = fontColor

            .GridFont = labelFont


            .LabelWidth = labelWidthInches
            .LabelHeight = labelHeightInches

            .LabelRows = rowsPerPage
            .LabelColumns = colsPerPage

            .MarginTopInches = marginTopInches
            .MarginBtmInches = marginBtmInches
            .MarginLeftInches = marginLeftInches
            .MarginRightInches = marginRightInches

            If showPrintPreview = True Then
                .PrintPreview()
            Else
                .Print()
            End If

            .Dispose()

        End With

        dgView.Dispose()

    End Sub

    ''' <summary>
    ''' Lays the labels into a grid of pages * rowsPerPage rows and colsPerPage columns. Page p
    ''' occupies rows p * rowsPerPage to (p + 1) * rowsPerPage - 1. Unused positions hold empty
    ''' strings.
    ''' </summary>
    Private Shared Function FillDataGrid(ByRef dgView As Windows.Forms.DataGridView, ByRef dataAry As String(), firstLabelIndex As Integer, colsPerPage As Integer, rowsPerPage As Integer) As Boolean
        Dim rtnVal As Boolean = True

        Dim maxLabels As Integer = dataAry.GetUpperBound(0) + 1
        Dim maxColumns As Integer = colsPerPage - 1

        Dim rowCounterA, colCounterA, pageCounter, adjFirstLabel, firstLabelCol, firstLabelRow, labelCounter, aryCounter, x, dataCounter As Integer
        Dim labelsAry(,) As Object = Nothing
        rowCounterA = -1 'index (not physical) row counter
        pageCounter = 0
        firstLabelCol = 0
        firstLabelRow = 0
        aryCounter = 0
        dataCounter = 0

        ' Labels per page. The page count loop below relies on this being positive.
        adjFirstLabel = rowsPerPage * colsPerPage

        Try
            'See if first label index is invalid.  If so make it 1
            If firstLabelIndex < 1 Or firstLabelIndex > adjFirstLabel Then
                ' Zero (the default), negatives and positions past one page all start at the first
                ' position.
                firstLabelIndex = 1
            End If

            'adjust firstLabelIndex to be zero based
            firstLabelIndex = firstLabelIndex - 1
            'account for non-data elements
            maxLabels = maxLabels + firstLabelIndex


            'See how many pages are required
            labelCounter = maxLabels 'we have a max of colsPerPage * rowsPerPage labels per page
            ' Skipped positions count as labels, e.g. 10 rows x 3 columns = 30 per page, so 45
            ' items starting at position 5 give 49 positions and 2 pages. At least one page is
            ' always made.
            If labelCounter < adjFirstLabel Then
                labelCounter = adjFirstLabel
            End If
            Do While labelCounter > 0
                labelCounter = labelCounter - adjFirstLabel
                pageCounter = pageCounter + 1
            Loop

            'create an array of empty strings for each label position
            rowCounterA = (pageCounter * rowsPerPage) - 1
            ' Every position starts as "" so skipped and unfilled labels print blank.
            labelsAry = New Object(rowCounterA, maxColumns) {}
            For x = 0 To labelsAry.GetUpperBound(1) 'There should be this many columns
                For rowCounterA = 0 To labelsAry.GetUpperBound(0) 'There should be this many rows
                    labelsAry(rowCounterA, x) = ""
                Next
            Next

            'adjust first label value
            Dim doneFindingFirstLabelPos As Boolean = False
            ' Positions are counted down each column first. With 10 rows, zero-based index 12 is
            ' row 2 of column 1.
            aryCounter = 0
            firstLabelRow = 0
            firstLabelCol = 0

            'find starting row and col that defines the location of the first label
            For x = 0 To maxColumns 'We have a physical max of this many columns
                For rowCounterA = 0 To rowsPerPage - 1 'We have a physical max of this many rows per page
                    If aryCounter = firstLabelIndex Then
                        firstLabelRow = rowCounterA  'We found the physical row & col to start putting data into
                        firstLabelCol = x
                        doneFindingFirstLabelPos = True
                        Exit For
                    End If
                    aryCounter = aryCounter + 1
                Next rowCounterA
                If doneFindingFirstLabelPos = True Then
                    Exit For
                End If
            Next x

            Dim ranOutOfData As Boolean = False

            'now put data in the array (labelsAry)
            For pageCounter = 0 To pageCounter - 1

                ranOutOfData = False

                ' Fills down each column, then the next column, then the next page. Only the first
                ' page starts at firstLabelRow and firstLabelCol.
                For colCounterA = firstLabelCol To maxColumns 'There should be this many columns

                    rowCounterA = (((pageCounter + 1) * rowsPerPage) - 1)
                    For x = firstLabelRow To rowCounterA

                        ' An empty dataAry fails on this first read, and the error is shown and
                        ' False returned.
                        labelsAry(x, colCounterA) = dataAry(dataCounter)

                        dataCounter = dataCounter + 1

                        ' Stops as soon as the last item is placed, leaving the remaining
                        ' positions blank.
                        If dataCounter > dataAry.GetUpperBound(0) Then
                            ranOutOfData = True
                            Exit For
                        End If

                    Next

                    If ranOutOfData = True Then
                        Exit For
                    End If
                    ' Later columns of this page start at its top row.
                    firstLabelRow = (pageCounter * rowsPerPage) 'start each page at the top, you wouldn't want to look at it "upside down".
                Next
                If ranOutOfData = True Then
                    Exit For
                End If
                ' The next page starts at its own top row and first column.
                firstLabelRow = (pageCounter + 1) * rowsPerPage 'start each page at the top, you wouldn't want to look at it "upside down".
                firstLabelCol = 0
            Next pageCounter

            'Fill DataGrid
            With dgView
                .Rows.Clear()
                .Columns.Clear()
                .RowHeadersVisible = False
                .ColumnHeadersVisible = False
                ' No new-row placeholder: its cells stay Nothing under Mono and cannot be printed.
                .AllowUserToAddRows = False
                .RowCount = labelsAry.GetUpperBound(0) + 1
                .ColumnCount = labelsAry.GetUpperBound(1) + 1

                ' colCounterA is the row index here.
                For colCounterA = 0 To .Rows.Count - 1 'Each row of labels
                    For x = 0 To .Columns.Count - 1 'Each label in the row
                        .Rows(colCounterA).Cells(x).Value = labelsAry(colCounterA, x)
                    Next
                Next

            End With

        Catch ex As Exception
            BrameVia.Any.ShowErrorMessage(ex.Message & vbCrLf & ex.ToString)
            rtnVal = False
        Finally
            labelsAry = Nothing
        End Try

        Return rtnVal

    End Function

    ''' <summary>
    ''' A null font keeps the text printer's default. The settings are assigned back only when the
    ''' setup dialog is shown.
    ''' </summary>
    Public Shared Sub PrintText(textData As String, showPrintPreview As Boolean, Optional textFont As Font = Nothing, Optional showPrintSetup As Boolean = False)

        txtPrt = New GalteFen.AnyPrintTxt(textData)

        Dim currentPrtSettings As System.Drawing.Printing.PrinterSettings = txtPrt.PrinterSettings

        With txtPrt

            If showPrintSetup Then
                currentPrtSettings = ShowPrintSetupDialog(currentPrtSettings)
                .PrinterSettings = currentPrtSettings
            End If


            If textFont IsNot Nothing Then
                .DocumentFont = textFont
            End If

            If showPrintPreview = True Then
                .PrintPreview()
            Else
                .Print()
            End If

            .Dispose()

        End With

    End Sub

    ''' <summary>
    ''' dataAry is indexed (row, column). Nothing prints when the arranged text is empty, which is
    ''' also the result after an arrangement error.
    ''' </summary>
    Public Shared Sub PrintArray(ByRef dataAry(,) As Object, fieldNames As String, fieldTypes As String, reportTitle As String, underlineHeadings As Boolean, summaryType As String, showPrintPreview As Boolean, Optional showPrintSetup As Boolean = False, Optional documentFont As Font = Nothing)

        Dim textData As String = ""

        Try

            textData = ArrangeArrayIntoColumns(dataAry, fieldNames, fieldTypes, underlineHeadings, summaryType)

            If textData.Length > 0 Then

                If reportTitle.Length > 0 Then
                    ' The title is followed by one blank line.
                    textData = reportTitle & vbCrLf & vbCrLf & textData
                End If

                PrintText(textData, showPrintPreview, documentFont, showPrintSetup)

            End If

        Catch ex As Exception
            BrameVia.Any.ShowErrorMessage("Unable to print data; " & vbCrLf & ex.Message & vbCrLf & ex.ToString)
        End Try


    End Sub

    ''' <summary>
    ''' fieldNames and fieldTypes are pipe-delimited, one item per column of dataAry. Fewer items,
    ''' or a null cell, raise an error that is shown, and "" is returned. summaryType is matched
    ''' case-insensitively (sum, average/avg, count, max/maximum, min/minimum); anything else adds
    ''' no summary.
    ''' </summary>
    Private Shared Function ArrangeArrayIntoColumns(ByRef dataAry(,) As Object, fieldNames As String, fieldTypes As String, underlineHeadings As Boolean, summaryType As String) As String

        Dim ary As String()
        Dim aryTypes As String()
        Dim isNumericField As Boolean()

        ary = fieldNames.Split(_delimPipe)
        aryTypes = fieldTypes.Split(_delimPipe)
        isNumericField = Nothing

        Dim widthAry As Integer()
        Dim fieldLngth As Integer = 0
        Dim widthTot As Integer = 0

        Dim textLine As String = ""
        Dim colData As String = ""
        Dim strLine As String = ""
        Dim header As String = ""
        Dim data As String = ""
        Dim summData As String = ""

        Dim summDataCnt() As Integer = Nothing
        Dim summDataTot() As Double = Nothing
        Dim summDataMax() As Double = Nothing
        Dim summDataMin() As Double = Nothing
        Dim avgVal As Double = 0

        Dim i As Integer
        Dim x As Integer

        '###
        ReDim summDataCnt(ary.GetUpperBound(0))
        ' The summary arrays have one slot per field name, indexed like the columns.
        ReDim summDataTot(ary.GetUpperBound(0))
        ReDim summDataMin(ary.GetUpperBound(0))
        ReDim summDataMax(ary.GetUpperBound(0))

        Try

            'First - Get lngth of longest data value in each column and put in and array
            ReDim widthAry(ary.GetUpperBound(0))
            For i = 0 To ary.GetUpperBound(0)
                'Get length of longest column Field Name 
                widthAry(i) = ary(i).Length
            Next

            'Loop through column dta and see if any values are longer than field name
            For x = 0 To dataAry.GetUpperBound(1)
                For i = 0 To dataAry.GetUpperBound(0)
                    fieldLngth = dataAry(i, x).ToString.Length 'Turn length into an integer
                    If fieldLngth > widthAry(x) Then
                        widthAry(x) = fieldLngth
                    End If
                Next
                ' Width is the longer of the name and the longest value, plus 2, e.g. "Qty" with
                ' values "5" and "120" gives 3 + 2 = 5.
                widthAry(x) = widthAry(x) + 2 '(Add 2 for right side margin)
                widthTot = widthTot + widthAry(x)
            Next

            'Second - Build underline for column headings
            For i = 0 To widthAry.GetUpperBound(0)
                colData = ""
                ' Spaces of the column width turned into dashes. The joined line spans the full
                ' report width.
                colData = colData.PadLeft(widthAry(i)) 'Pad col with spaces
                colData = colData.Replace(" ", "-")
                strLine = strLine & colData
            Next i
            ' With underlineHeadings the dash line goes above and below the headings. The summary
            ' uses it regardless.
            If underlineHeadings Then
                header = strLine & vbCrLf
            End If

            'Third - Build column headings 
            'Create array For integer values
            ReDim isNumericField(aryTypes.GetUpperBound(0))
            For x = 0 To aryTypes.GetUpperBound(0) 'x is the index for field data
                ' Numeric columns are right-aligned and others left-aligned, in headings, rows and
                ' summary.
                isNumericField(x) = BrameVia.AnyValidate.IsFieldTypeNumeric(aryTypes(x))
            Next

            For i = 0 To ary.GetUpperBound(0)
                fieldLngth = widthAry(i) - ary(i).Length 'Some fields are shorter than others
                colData = ""
                colData = colData.PadLeft(fieldLngth) 'Pad column dra with spaces
                If isNumericField(i) Then 'Add spaces to left Of value If it's numeric
                    ary(i) = colData & ary(i)
                Else  'Add spaces to right Of value If it's NOT numeric
                    ary(i) = ary(i) & colData
                End If
                header = header & ary(i)
            Next i
            header = header & vbCrLf 'Move to next line
            If underlineHeadings Then
                header = header & strLine & vbCrLf
            End If

            'Fourth - Build number columns for array values
            For x = 0 To dataAry.GetUpperBound(0)
                textLine = ""
                For i = 0 To dataAry.GetUpperBound(1)
                    summData = dataAry(x, i).ToString 'Get column data
                    fieldLngth = summData.Length
                    fieldLngth = widthAry(i) - fieldLngth 'Is field shorter than field name?
                    colData = ""
                    colData = colData.PadLeft(fieldLngth) 'Pad column dra with spaces

                    If isNumericField(i) Then 'Add spaces to left of value if it's numeric
                        summData = colData & summData

                        ' The padded text is never empty, so every cell of a numeric column is
                        ' counted, numeric or not. The average divides by this count.
                        If summData.Length > 0 Then
                            summDataCnt(i) = summDataCnt(i) + 1

                            ' IsNumeric and Double.Parse accept the leading padding spaces.
                            ' Non-numeric cells add nothing to the totals.
                            If IsNumeric(summData) Then 'Convert strings so that we can add numerical columns
                                summDataTot(i) = summDataTot(i) + Double.Parse(summData) 'Get running totals in case user wants Sum/Avg

                                ' The first cell counted sets both, so a 0 is a value like any other.
                                If Double.Parse(summData) > summDataMax(i) Or summDataCnt(i) = 1 Then
                                    summDataMax(i) = Double.Parse(summData)
                                End If
                                If Double.Parse(summData) < summDataMin(i) Or summDataCnt(i) = 1 Then
                                    summDataMin(i) = Double.Parse(summData)
                                End If

                            End If

                        End If

                    Else  'Add spaces to right of value if it's NOT numeric
                        summData = summData & colData

                    End If
                    textLine = textLine & summData 'Otherwise put the string in the line
                Next i

                'Next - Add completed line (array row) to textLine data variable 
                data = data & textLine & vbCrLf

            Next x

            'Last - Create custom summary report
            summaryType = summaryType.ToLower
            ' The label goes in the first column, and the longer labels are shortened when wider than
            ' it, e.g. width 5 turns "AVERAGE" into "AVG". It prints only if the first column is not
            ' numeric.
            Select Case summaryType
                Case "sum"
                    summData = "TOTAL"
                Case "average", "avg"
                    summData = "AVERAGE"
                    If summData.Length > widthAry(0) Then
                        summData = "AVG"
                    End If
                Case "count"
                    summData = "COUNT"
                Case "max", "maximum"
                    summData = "MAXIMUM"
                    If summData.Length > widthAry(0) Then
                        summData = "MAX"
                    End If
                    ' Normalised so the second Select matches one name per case.
                    summaryType = "max"
                Case "min", "minimum"
                    summData = "MINIMUM"
                    If summData.Length > widthAry(0) Then
                        summData = "MIN"
                    End If
                    summaryType = "min"
                Case Else
                    summaryType = ""
            End Select

            If summaryType.Length > 0 Then
                data = data & strLine & vbCrLf
                textLine = ""

                For x = 0 To summDataTot.GetUpperBound(0)

                    If isNumericField(x) Then
                        Select Case summaryType
                            Case "sum"
                                ' Sums, averages, maxima and minima show two decimals, counts
                                ' none.
                                summData = FormatNumber(summDataTot(x), 2).ToString
                            Case "average", "avg"
                                ' With no counted cells the average shows 0.00 instead of NaN.
                                If summDataCnt(x) = 0 Then
                                    summDataCnt(x) = 1
                                End If
                                avgVal = summDataTot(x) / summDataCnt(x)
                                summData = FormatNumber(avgVal, 2).ToString
                            Case "count"
                                summData = FormatNumber(summDataCnt(x), 0).ToString
                            Case "max"
                                summData = FormatNumber(summDataMax(x), 2).ToString
                            Case "min"
                                summData = FormatNumber(summDataMin(x), 2).ToString
                        End Select
                        fieldLngth = summData.Length
                        ' A figure as wide as its column or wider keeps one space before it and
                        ' takes the room it needs.
                        fieldLngth = Math.Max(widthAry(x) - fieldLngth, 1)
                        colData = ""
                        colData = colData.PadLeft(fieldLngth) 'Pad column dra with spaces
                        'Add spaces to left of value if it's numeric
                        summData = colData & summData
                        textLine = textLine & summData
                    Else
                        colData = ""
                        If x = 0 Then
                            ' A label wider than its column takes the room it needs.
                            fieldLngth = Math.Max(widthAry(x) - summData.Length, 0)
                            colData = colData.PadLeft(fieldLngth)
                            summData = summData & colData
                        Else
                            ' Other non-numeric columns are blank in the summary row.
                            summData = colData.PadLeft(widthAry(x))
                        End If
                        textLine = textLine & summData
                    End If

                Next

                data = data & textLine & vbCrLf 'Move to next line
                ' The summary row is closed with a line of "=" of the same width.
                data = data & strLine.Replace("-", "=") & vbCrLf
            End If

            Return header & data 'Add column headings to data

        Catch ex As Exception
            BrameVia.Any.ShowErrorMessage("Unable to put data into columns; " & vbCrLf & ex.Message & vbCrLf & ex.ToString)
            data = ""
            Return data
        Finally
            ' Runs after either Return as well.
            ary = Nothing
            aryTypes = Nothing
            isNumericField = Nothing
            summDataTot = Nothing
            summDataCnt = Nothing
            summDataMin = Nothing
            summDataMax = Nothing

        End Try

    End Function

    ''' <summary>
    ''' Sets a page up to be drawn in printer pixels and returns the pixels to the inch. Mono's
    ''' printed page draws in points whatever the page unit, and clips in the page unit, while it
    ''' sizes text in 96 DPI pixels, so a printed page is set in points and drawn in 96 DPI pixels
    ''' scaled to points (72 / 96), a scale set anew on each page, as Mono's printed pages share
    ''' one Graphics whose transform carries over; the preview keeps the printer's pixels.
    ''' </summary>
    Friend Shared Function SetUpPrintedPage(e As Printing.PrintPageEventArgs, isPreview As Boolean) As SizeF
        e.Graphics.PageUnit = If(isPreview, GraphicsUnit.Pixel, GraphicsUnit.Point)
        If isPreview Then Return New SizeF(e.Graphics.DpiX, e.Graphics.DpiY)
        e.Graphics.Transform = New Drawing2D.Matrix(0.75F, 0, 0, 0.75F, 0, 0)
        Return New SizeF(96.0F, 96.0F)
    End Function

    ''' <summary>
    ''' True when any printer is installed, whether or not one is the default.
    ''' </summary>
    Public Shared Function PrinterExists() As Boolean

        Dim printerCounter As Integer
        Dim rtnVal As Boolean = False

        printerCounter = 0

        Try
            printerCounter = System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count
            If printerCounter > 0 Then rtnVal = True
        Catch ex As Exception
            BrameVia.Any.ShowErrorMessage("There is no default printer defined on this system; " & vbCrLf & ex.Message & vbCrLf & ex.ToString)
            rtnVal = False
        End Try

        Return rtnVal

    End Function

    Public Shared Function ReadInstalledPrintersList() As String

        Dim fPrinters As String = ""
        Dim nPrinters As String = ""
        Dim printerCounter As Integer

        printerCounter = 0

        Try
            ' Names are joined with pipes and the trailing pipe is trimmed. No printers give "".
            For printerCounter = 0 To System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count - 1
                nPrinters = System.Drawing.Printing.PrinterSettings.InstalledPrinters.Item(printerCounter)
                fPrinters = fPrinters & nPrinters & _delimPipe
            Next
            fPrinters = fPrinters.TrimEnd(_delimPipe)
        Catch ex As Exception
            BrameVia.Any.ShowErrorMessage("There are no installed printers on this system; " & vbCrLf & ex.Message & vbCrLf & ex.ToString)
            fPrinters = ""
        End Try

        Return fPrinters

    End Function


End Class
