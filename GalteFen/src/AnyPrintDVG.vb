#Region " Imports "

Imports System.Math
Imports System.Drawing
Imports System.Drawing.Font
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports System.Windows.Forms.HorizontalAlignment

#End Region

#Region " AnyPrintDVG "

''' <summary>
''' Prints a DataGridView as a PrintDocument. The layout is computed once on the first PrintPage of
''' each run, and later pages reuse it.
''' </summary>
Public Class AnyPrintDVG : Inherits PrintDocument

#Region     " Private Class Variables "
    'Change the Visibility of the variables below to Public or Private depending on
    'the complexity of your application. Public variables can make debugging easier
    'but they can also leave your application open to accidental or malicious abuse.
    '   * = these variables might not be necessary if you 
    '       don't allow the user to set these interactively

    'flow control variables
    Private _pageCount As Integer = 0 'current page count
    Private _pagesHigh As Short=1       'number of pages down
    Private _pagesWide As Short=1       'number of pages across
    Private _rowHeight As Double=0      'track current row height
    ''' <summary>
    ''' Indexed by page number across, from 1. Column 0 is the first column and column 1 the last
    ''' column on that page.
    ''' </summary>
    Private _columnRange(,) As Short=Nothing 'two dimensional array, column 0= first column on a page
        'column 1=last column on a page. Each row in the array shows for each page the first and last
        'column to print
    Private _rowsFirstPage As Integer=0 'rows that fit on the first page
    Private _rowsPerPage As Integer=0   'number of rows that print on each page
    Private _columnFrom As Short=0      'first column by page
    Private _columnTo As Short=0        'last column by page
    Private _rowFrom As Short=0         'first row for a given page
    Private _rowTo As Short=0           'last row for a given page
    Private _nextRowFrom As Integer = 0 'first row of the next band of pages

    'user-defined variables
    Private _dataGridView As DataGridView=Nothing   'the DataGridView object that represents the
        'data to print
    Private _delimPipe As String="|"    'used to delimit footer items
    Private _printGridLines As Boolean = True   'Draw a border around cells
    Private _reportTitle As String = ""
    Private _gridFont As New Font("Arial", 9, FontStyle.Regular)
    Private _titleFont As Object = New System.Drawing.Font( _
            "Arial", 12, System.Drawing.FontStyle.Bold)
    Private _repeatColumnHeadings As Boolean = True    'Repeat column headings across pages
    Private _repeatTitle As Boolean = False  'Print title text on each page
    Private _compressToPage As Boolean = False  'Fit all data across page
    Private _useGridFormatting As Boolean = False 'Use the attributes from grid view
    Private _footerText As String="" 'Footer message; delimit by pipe
    Private _footerAry()As String=Nothing 'Footer message
    
    'client-dependent variables
    Private _xScale As Double = 0      'Use to scale in the horizontal direction
    Private _yScale As Double = 0      'Use to scale in the vertical direction
    Private _colCount As Integer = 0      'Number of columns to print
    Private _colHeadings() As String = Nothing 'Column names for printing
    Private _colWidths() As Integer = Nothing  'Column widths for printing
    Private _rowHeights() As Integer = Nothing 'Row heights for printing
    Private _titleHeight As Double = 0 'Height of report title
    Private _footerHeight As Double = 0 'Height of footer message
    Private _horizAlign() As HorizontalAlignment = Nothing 'Alignment for each column
    Private _saveGridFont As Font
    Private _pageWidth As Double=0
    Private _pageHeight As Double=0
#End Region

#Region     " Public Properties "
    '      * = these properties could be passed without any user ability to set them
    'Exposed class variables (properties)
    Public Property DataGridView() As DataGridView
        Get
            DataGridView = _dataGridView
        End Get
        Set (value as DataGridView)
            _dataGridView = value
        End Set
    End Property
    Public Property RepeatTitle() As Boolean
        Get
            RepeatTitle = _repeatTitle
        End Get
        Set (value as Boolean)
            _repeatTitle = value
        End Set
    End Property
    Public Property CompressToPage() As Boolean
        Get
            CompressToPage = _compressToPage
        End Get
        Set (value as Boolean)
            _compressToPage=Value
        End Set
    End Property
    Public Property RepeatColumnHeadings() As Boolean
        Get
            RepeatColumnHeadings = _repeatColumnHeadings
        End Get
        Set (value as Boolean)
            _repeatColumnHeadings = value
        End Set
    End Property
    Public Property UseGridFormatting() As Boolean
        Get
            UseGridFormatting = _useGridFormatting
        End Get
        Set (value as Boolean)
            _useGridFormatting = value
        End Set
    End Property
    Public Property PrintGridLines() As Boolean
        Get
            PrintGridLines = _printGridLines
        End Get
        Set (value as Boolean)
            _printGridLines = value
        End Set
    End Property
    Public Property ReportTitle() As String
        Get
            ReportTitle = _reportTitle
        End Get
        Set (value as String)
            ' Underscores show as spaces in the title.
            _reportTitle = value.Replace("_", " ")
        End Set
    End Property
    Public Property FooterText() As String
        Get
            FooterText = _footerText
        End Get
        Set (value as String)
            _footerText = value
            ' A value made only of pipes and spaces counts as no footer. _footerAry then holds one
            ' empty item and _footerText is cleared, which switches the footer off.
            Dim temp as String = _footerText.Replace(_delimPipe, "")
            temp = temp.Trim
            If temp.Length > 0 Then
                _footerAry = _footerText.Split(_delimPipe)
            Else
                ReDim _footerAry(0)
                _footerAry(0) = ""
                _footerText = ""
            End If
        End Set
    End Property
    Public Property GridFont() As Font
        Get
            GridFont = _gridFont
        End Get
        Set (value as Font)
            _gridFont = value
        End Set
    End Property
    Public Property TitleFont() As Font
        Get
            TitleFont = _titleFont
        End Get
        Set (value as Font)
            _titleFont = value
        End Set
    End Property
#End Region

#Region     " Events "
    Public Sub New(DataGridViewToPrint as DataGridView)
        _dataGridView = DataGridViewToPrint
    End Sub
    Public Sub PrintPreview()
        Dim oPreview As New PrintPreviewDialog()
        With oPreview
            .Document = Me
            .WindowState = FormWindowState.Maximized
            .FormBorderStyle = FormBorderStyle.Fixed3D
            .ShowDialog()
            ' The dialog is disposed only after the modal preview closes.
            .Dispose()
        End With
    End Sub
#End Region
    
#Region     " Private Methods "

    'Each page is printed by this event handler
    Private Sub PrintDocPage(ByVal Sender As Object, ByVal e As PrintPageEventArgs) _
      Handles MyBase.PrintPage

        'sequential values used to draw table outline
        Dim xStart As Double = 0
        Dim yStart As Double = 0
        'fixed value left margin
        Dim leftPageMargin As Double=0
        Dim topPageMargin As Double = 0
        Dim retValue As Double = 0
        Dim currentCol As String=""
        'loop control variables
        Dim row As Integer = 0
        Dim col As Integer = 0
        Dim cellStrings() As String=Nothing 'Holds the text of each cell in a row
        Dim footerString As String=""
        Dim printString As String = ""
        Dim cellHeight As Double = 0
        Dim saveRowHeight As Double=0
        Dim myFont As Font=_gridFont
        Dim i As Integer=0
        Dim myRow As DataGridViewRow
        Dim r As Rectangle
        Dim colMax As Integer
        Dim Footer As String
        Dim horizAlign As HorizontalAlignment
        Dim pageLength As Double
        Dim bottomMargin As Double
        Dim StringWidth As Double
        Dim fractionBestFit As Single
        
        Try
            ' All drawing coordinates below are in printer pixels, hence the DPI conversions.
            Dim dpi As SizeF = AnyPrint.SetUpPrintedPage(e, PrintController.IsPreview)
            Dim dpiX As Single = dpi.Width
            Dim dpiY As Single = dpi.Height
            'print once to get counts
            If _pageCount = 0 Then
                _colCount = GetColCount()
                ' A temporary form supplies screen DPI, the unit the grid widths are measured in.
                Dim xControl As New Form
                Dim xGraphics As Graphics = xControl.CreateGraphics()
                ' Grid widths are in screen pixels and PageUnit is set to printer pixels, so both
                ' scales are printer DPI over screen DPI. At 600 and 96 DPI, a 100 px column
                ' prints 625 px wide.
                If dpiX <> xGraphics.DpiX Or dpiY <> xGraphics.DpiY _
                Then
                    ' In landscape the printer's X and Y resolutions are paired with the other
                    ' screen axis.
                    If DefaultPageSettings.Landscape Then
                        _xScale = (dpiY / xGraphics.DpiX)
                        _yScale = (dpiX / xGraphics.DpiY)
                    Else
                        _xScale = (dpiX / xGraphics.DpiX)
                        _yScale = (dpiY / xGraphics.DpiY)
                    End If
                Else
                    _xScale = 1
                    _yScale = 1
                End If
                
                'Print table to determine page count and cols per page
                ' initial value for pages wide is one
                Dim swapValue As Double
                Dim copyColStart(1) As Short
                Dim copyColEnd(1) As Short
                Dim pageCols As Double
                Dim colWidth As Double
                Dim tempColRange(,) As Short
                
                _pagesWide = 1
                _pagesHigh = 1
                with DefaultPageSettings
                    _pageHeight = .PaperSize.Height - _
                        ( _
                        .Margins.Top + _
                        .Margins.Bottom _
                        )
                    _pageWidth = .PaperSize.Width - _
                        ( _
                        .Margins.Left + _
                        .Margins.Right _
                        ) 
                    ' PaperSize and Margins are in hundredths of an inch. A width of 850 with 100
                    ' on each side gives 650/100*600 = 3900 px at 600 DPI.
                    _pageHeight = (_pageHeight/100) * dpiY
                    _pageWidth = (_pageWidth/100) * dpiX
                end with
                ' In landscape the printable width and height are exchanged.
                If DefaultPageSettings.Landscape Then
                    swapValue = _pageHeight
                    _pageHeight = _pageWidth
                    _pageWidth = swapValue
                End If
                xGraphics.Dispose
                xControl.Dispose()
                
                ' Shrinks the font and both scales by page width over total column width, so every
                ' column fits one page across. With a 9 pt font, 6000 px of columns and a 3900 px
                ' page: 9*0.65 = 5.85, truncated to 5 pt. Below 1 pt nothing is changed, and the
                ' columns then split across pages as usual.
                If _compressToPage Then
                    pageCols=0
                    For col=0 to _colCount
                        pageCols += _colWidths(col) * _xScale
                    Next
                    ' A 5 px allowance on the total width.
                    pageCols += 5
                
                    _saveGridFont = _gridFont
                    fractionBestFit = _saveGridFont.Size
                    fractionBestFit = fractionBestFit*(_pageWidth/ _
                        pageCols)
                    fractionBestFit = Int(fractionBestFit)
                    If fractionBestFit >= 1 Then
                        _gridFont = New Font(_saveGridFont.FontFamily,fractionBestFit, _
                            _saveGridFont.Style)
                        ' Only the widths scale: the row heights follow the smaller font.
                        _xScale = _xScale * (_pageWidth/ _
                            pageCols)
                    End If
                    pageCols=0
                End If
                
                ' Page ranges are indexed from 1, and index 0 of these arrays is never read.
                ' Zero-width columns fall inside a range but are skipped when printing.
                copyColStart(1) = 0
                For col = 0 to _colCount
                    If _colWidths(col) > 0 Then
                        colWidth = _colWidths(col) * _xScale
                        'Does this col fit on a page
                        if pageCols + colWidth < _pageWidth _
                        Then
                            'col fits; fits in same page
                            'Determine running width of columns
                            pageCols += colWidth

                            'Column still fits on the page
                            ' we are still computing columns for this page
                            ' update the page variables
                            copyColEnd(_pagesWide) = col   'set last column to the counter
                        Else
                            'Column doesn't fit on page
                            ' so we add a page and reset the page variables
                            _pagesWide = _pagesWide + 1
                            pageCols = colWidth

                            'increment two-dimensional array
                            ' of column page ranges
                            ReDim Preserve copyColStart(_pagesWide)
                            ReDim Preserve copyColEnd(_pagesWide)

                            'add a new element to the page
                            ' offset variables
                            copyColStart(_pagesWide) = col
                            copyColEnd(_pagesWide) = col
                        End If
                    End If
                Next

                'setup the 2 dimensional pageColumns array
                ' first, prepare the redimensional storage area
                ReDim tempColRange(_pagesWide,1)

                'setup the columns array
                'first page always start at 0
                For col = 1 to _pagesWide
                    tempColRange(col,0) = copyColStart(col)   'starting column for this page
                    tempColRange(col,1) = copyColEnd(col)   'ending column for this page
                Next

                'store the temp copy to the class level variable
                _columnRange = tempColRange

                ' Base row height is 1.2 times the scaled font height.
                _rowHeight = (_gridFont.Height * _yScale) * 1.2 

                If _reportTitle.Length > 0 Then
                    ' Title space is 1.5 title lines plus one row gap.
                    _titleHeight = (_titleFont.height * _yScale * 1.5) + _rowHeight
                Else
                    _titleHeight = 0
                End If
                If _footerText.Length > 0 Then
                    _footerHeight = ((_gridFont.Height -1) * _yScale) * 1.5
                Else
                    _footerHeight = 0
                End If

                'The rows that fit on first page
                _rowsFirstPage = (_pageHeight - (_titleHeight + _rowHeight + _footerHeight)) _
                \ _rowHeight
                'Rows that print on subsequent pages
                ' Height available on a page divided by row height
                ' where required components have been "prededucted"
                'Height of page = ** not written on other pages if "not repeat column
                ' headings" or "repeat title" is false
                '   - Height of title + Height of heading + Height buffer
                Dim pageHt As Double = _pageHeight
                'Adjust page height 
                ' The title's space is kept on every page of the first column group, which is
                ' every page of a grid one page wide, so it is always taken off here.
                pageHt = pageHt - _titleHeight
                If _repeatColumnHeadings = True Then pageHt = pageHt - _rowHeight
                _rowsPerPage = pageHt \ _rowHeight

                ' Counts every grid row, hidden or the new-row placeholder included. An empty grid
                ' still yields one page band.
                Dim dgvRowRemain As Integer = _dataGridView.Rows.Count
                _pagesHigh = 1
                While dgvRowRemain > 0
                    If _pagesHigh = 1 Then
                        dgvRowRemain = dgvRowRemain - _rowsFirstPage
                    Else
                        dgvRowRemain = dgvRowRemain - _rowsPerPage
                    End If
                    If dgvRowRemain > 0 Then
                        _pagesHigh = _pagesHigh + 1
                    End If
                End While

            End If 'pagecount = 0

            ' _rowHeight grows for wrapped rows. It is restored before each row and at the end of
            ' the page.
            saveRowHeight = _rowHeight

            _pageCount += 1
            CalcPageCols  'set the _columnFrom, _columnTo, _rowFrom and _rowTo vars
            'determine starting vertical values
            If DefaultPageSettings.Landscape Then
                yStart = DefaultPageSettings.Margins.Left _
                    / 100 * dpiX
            Else
                yStart = DefaultPageSettings.Margins.Top _
                    / 100 * dpiY
            End If
            If DefaultPageSettings.Landscape Then
                xStart = DefaultPageSettings.Margins.Bottom _
                    / 100 * dpiY
            Else
                xStart = DefaultPageSettings.Margins.Left _
                    / 100 * dpiX
            End If
            leftPageMargin = xStart
            topPageMargin = yStart

            'Center title on page
            If _reportTitle.Length > 0 Then
                ' check for page eligibility of title
                If _pageCount = 1 Or _repeatTitle = True And _columnFrom = 0 Then
                    Dim t As Integer = e.Graphics.MeasureString( _
                        _reportTitle, _titleFont).Width
                    ' Centers the title. A 3900 px width and a 1500 px title give an offset of
                    ' 1200.
                    retValue = (_pageWidth - t) \ 2
                    If retValue < 0 Then retValue = 0
                    'include dpi scale factor here
                    e.Graphics.DrawString(_reportTitle, _titleFont, _
                        Brushes.Black, CSng(xStart + retValue), _
                        CSng(yStart))  'yStart=top margin
                End If
                ' The title's space is reserved on any first-column-group page and on all pages
                ' when repeating, even where the title is not drawn. It equals the height used in
                ' _titleHeight.
                If _repeatTitle = True Or _columnFrom = 0 Then
                    yStart += _titleFont.height * _yScale * 1.5
                    yStart += _rowHeight
                End If
            End If

            'Column Headings, only has a row and column heading
            'only print headings on first page or if repeatHeadings
            ' and only print column headings if this is the first
            ' vertical page
            If (_rowFrom = 0 Or _repeatColumnHeadings = True) And _dataGridView.ColumnHeadersVisible Then

                xStart = leftPageMargin 'set
                For col = _columnFrom To _columnTo
                    If _colWidths(col) > 0 Then
                        'if last column then don't draw black line
                        'draws the background color of the grid's column headings
                        r = New Rectangle(xStart, _
                            yStart, _
                            _colWidths(col) * _xScale, _
                            _rowHeight)
                        Dim myRegion As New Region(r)
                        ' Clipping to the cell stops text longer than the cell at its edge. The
                        ' clip stays set for later drawing until replaced, and holds its own copy
                        ' of the region.
                        e.Graphics.Clip = myRegion
                        myRegion.Dispose()
                        ' The last column's rectangle is narrowed by 1 px so its right border
                        ' falls inside the clip region and is drawn.
                        If col = _columnTo Then
                            r.Width -= 1
                        End If
                        e.Graphics.FillRectangle(Brushes.LightGray, r)
                        If _printGridLines Then
                            e.Graphics.DrawRectangle(Pens.DarkGray, r)
                        End If
                    End If

                    retValue = _              'x position of value
                        AdjustAlignment(_colHeadings(col), _
                        r.Width, e.Graphics, _horizAlign(col), _gridFont)
                    e.Graphics.DrawString( _
                        _colHeadings(col), _
                        _gridFont, _
                        Brushes.Black, _
                        CSng(xStart + retValue) , _
                        CSng(yStart))

                    'Adjust for next column's starting position
                    xStart += _colWidths(col) * _xScale
                Next

                'add to yStart for next column's top
                yStart += _rowHeight
            End If

            'print rows and columns on this page
            For row = _rowFrom To _rowTo
                'first reset to left margin
                xStart = leftPageMargin
                myRow = _dataGridView.Rows(row)
                _rowHeight = saveRowHeight

                ' Hidden rows and the new-row placeholder are skipped without moving yStart, so
                ' they take no space.
                If myRow.Visible And myRow.IsNewRow = False Then
                    'This is where the printString variables can be used to split one cell
                    ' into multiple lines, as displayed in the cell by the widget
                    'array variable contains all values for a DataGridView row
                    ReDim cellStrings(_columnTo - _columnFrom)
                    'first loop, adjust the height for multi-line printing
                    i = 0
                    For col = _columnFrom To _columnTo
                        If _colWidths(col) > 0 And myRow.Cells.Count > col Then
                            ' An empty cell's Value is Nothing and prints blank.
                            printString = Convert.ToString(myRow.Cells(col).Value)
                            myFont = _gridFont 'reassign each cell
                            ' The grid's formatting: the cell's font, else the one it inherits.
                            If _useGridFormatting Then myFont = _
                                    myRow.Cells(col).InheritedStyle.Font
                            ' printString is passed ByRef and comes back with line breaks when it
                            ' wraps. The return is 0 when the text fits, so the base row height is
                            ' kept.
                            cellHeight = AdjustRowHeight(printString, _
                                _colWidths(col) * _xScale, e.Graphics, _
                                myFont, saveRowHeight)

                            cellStrings(i) = printString
                            i += 1
                            If cellHeight > _rowHeight Then _rowHeight = cellHeight
                        End If
                    Next col
                    'cancel for loop if actual row height goes out of bounds
                    ' yStart counts from the page's edge, _pageHeight from the top margin. This row
                    ' and the rest of the band move on to the next band of pages; a row taller than
                    ' a whole page is printed where it starts.
                    If _rowHeight + yStart > _pageHeight + topPageMargin And row > _rowFrom Then
                        _nextRowFrom = Math.Min(_nextRowFrom, row)
                        Exit For
                    End If

                    'Second loop for col, this applies to the grid surface
                    i = 0
                    For col = _columnFrom To _columnTo
                        If _colWidths(col) > 0 And myRow.Cells.Count > col Then
                            printString = cellStrings(i)
                            myFont = _gridFont
                            If _useGridFormatting Then myFont = myRow.Cells(col).InheritedStyle.Font
                            i += 1

                            'declare a rectangle
                            r = New Rectangle( _
                                xStart, _
                                 yStart, _
                                _colWidths(col) * _xScale, _
                                _rowHeight)
                            Dim myRegion As New Region(r)
                            e.Graphics.Clip = myRegion
                            myRegion.Dispose()
                            'Because the last column has no border here
                            ' we adjust for it
                            If col = _columnTo Or col = _dataGridView.Columns.Count - 1 Then
                                r.Width -= 1
                            End If
                            If row = _rowTo Or myRow.Index = _dataGridView.Rows.Count - 1 _
                            Then
                                r.Height -= 1
                            End If
                            If _printGridLines Then
                                e.Graphics.DrawRectangle(Pens.LightGray, r)
                            End If
                            'Because the last column and row have no border here
                            ' we adjust for it
                            If col = _columnTo Or row = _rowTo Then
                                r.height -= 0
                            End If
                            retValue = _              'x position of value
                                AdjustAlignment(printString, r.Width, _
                                    e.Graphics, _horizAlign(col), _
                                    myFont)
                            e.Graphics.DrawString(printString, myFont, _
                                Brushes.Black, CSng(xStart + retValue), _
                                CSng(yStart))
                            'Adjust for next column's starting position
                            xStart += _colWidths(col) * _xScale
                        End If
                    Next col
                    'add yStart for next row's top
                    yStart += _rowHeight
                End If  'make sure not hidden

            Next row  'end for row

            'if at end then don't use loop logic
            ' Rows moved on by taller rows can need one more band of pages.
            If _pageCount >= _pagesHigh * _pagesWide And _nextRowFrom < _dataGridView.Rows.Count Then _pagesHigh += 1
            If _pageCount >= _pagesHigh * _pagesWide Then
                e.HasMorePages = False
            Else
                e.HasMorePages = True
            End If
            'Print Footer
            If _footerText.Length > 0 Then
                With DefaultPageSettings
                    pageLength = .PaperSize.Height
                    bottomMargin = .Margins.Bottom
                    If .Landscape Then
                        pageLength = .PaperSize.Width
                        bottomMargin = .Margins.Left
                    End If
                End With
                yStart = pageLength - _
                  bottomMargin
                yStart = yStart / 100 * dpiY
                yStart = yStart + (_rowHeight * 2)

                colMax = 0
                Footer = ""
                ' Three equal slots less 2 px each: item 0 is left, item 1 is centered, and any
                ' later item lands in the right slot.
                StringWidth = ((_pageWidth) / 3) - 2
                horizAlign = Left
                ' The footer uses the grid font one point smaller.
                myFont = New Font( _
                            _gridFont.FontFamily.Name, _
                            _gridFont.Size - 1, _
                            FontStyle.Regular)

                
                For colMax = 0 to _footerAry.GetUpperBound(0)
                    ' Empty items, as from "a||b", leave their slot blank.
                    If _footerAry(colMax).Length > 0 Then
                        Footer = GetFooterValue(_footerAry(colMax), _pageCount)
                        Select Case colMax
                            Case 0
                                xStart = leftPageMargin
                                r = New Rectangle(xStart, _
                                    yStart, StringWidth, _footerHeight)
                                horizAlign = Left
                            Case 1
                                xStart = leftPageMargin + StringWidth
                                r = New Rectangle(xStart, _
                                yStart, StringWidth, _footerHeight)
                                horizAlign = Center
                            Case Else
                                xStart = leftPageMargin + (StringWidth*2)
                                r = New Rectangle(xStart, _
                                yStart, StringWidth, _footerHeight)
                                horizAlign = Right
                        End Select

                        Dim myRegion As New Region(r)
                        e.Graphics.Clip = myRegion
                        myRegion.Dispose()
                        retValue = AdjustAlignment(Footer, r.Width, _
                            e.Graphics, horizAlign, myFont)
                        e.Graphics.DrawString(Footer, myFont, _
                            Brushes.Black, CSng(xStart + retValue), _
                            CSng(yStart))
                    End If
                next
                myFont.Dispose()
            End If 'Footer
            ' The last page's footer, too, is drawn in the compressed font before it is restored.
            If _compressToPage And Not e.HasMorePages Then _gridFont = _saveGridFont
            _rowHeight = saveRowHeight  
            Exit Sub

        Catch e1 as Exception
            MessageBox.Show(e1.message & ControlChars.CrLf & e1.tostring)
        Finally
            cellStrings = Nothing
        End Try
    End Sub

    Private Function GetFooterValue (footerParam as String, pageCount as Integer) As String
        Dim RetValue As String = footerParam
        RetValue = RetValue.Replace("page#", "Page " & pageCount.ToString)
        ' Longdatetime is replaced before longdate, and shortdatetime before shortdate, because
        ' the shorter token is a prefix of the longer one. In the other order the short token
        ' would match first and leave a stray "time" behind. Replace is case sensitive, so only
        ' the lowercase tokens are expanded.
        RetValue = RetValue.Replace( _
                    "longdatetime", _
                    System.DateTime.Today.ToLongDateString & " " & _
                    System.DateTime.Now.ToLongTimeString)
        RetValue = RetValue.Replace( _
                    "longdate", _
                    System.DateTime.Today.ToLongDateString)
        RetValue = RetValue.Replace( _
                    "shortdatetime", _
                    System.DateTime.Today.ToShortDateString & " " & _
                    System.DateTime.Now.ToShortTimeString)
        RetValue = RetValue.Replace( _
                    "shortdate", _
                    System.DateTime.Today.ToShortDateString)
        Return RetValue
    End Function

    'Customize the row height if text wraps in cell
    Private Function AdjustRowHeight (ByRef PrintString As String, _
        ByRef PrintWidth As Integer, ByVal GraphicObject As Graphics, _
        ByVal PrintFont As Font, _
        ByVal singleRowHeight As Double) As Double
        
        Dim StringWidth As Double=0
        Dim retValue As Double = 0
        Dim numLines As Integer = 1
        Dim totalLen As Integer = 0
        Dim linesLen As Integer = 0
        Dim s1 As String=""
        Dim tmpString As String=""
        Dim numLines2 As Integer = 1
        Dim totalHeight As Double = singleRowHeight
        Dim lineWidth As Double = 0
        Dim loopCntr as Integer

        Try
            StringWidth = GraphicObject.MeasureString(PrintString, PrintFont).Width


            ' Text is wrapped only when it is over 4 px wider than the cell. Otherwise 0 is
            ' returned and the text is left as it is.
            If StringWidth > (PrintWidth + 4) Then
                'Break this up
                numLines = CInt(StringWidth / PrintWidth + 1)

                totalLen = PrintString.Length
                linesLen = totalLen / numLines

                Dim stringAry() As String = PrintString.Split(" ")
                Dim i2 As Integer = 0
                Dim j2 as integer = 0 
                totalLen = PrintString.Length
                While totalLen > 0
                    tmpString = ""
                    For loopCntr = j2 To stringAry.GetUpperBound(0)
                        tmpString = tmpString & " " & stringAry(loopCntr)
                        tmpString = tmpString.Trim
                        ' Words are added until the line passes the target length, so a line can
                        ' run one word over. Line lengths are counted without the joining spaces.
                        If tmpString.Length > linesLen Or loopCntr = stringAry.GetUpperBound(0) _
                            Then

                            totalLen -= (tmpString.Length)
                            lineWidth = GraphicObject.MeasureString(tmpString, PrintFont).Width
                            ' PrintWidth is ByRef and widened to the widest line, so a single long
                            ' word is not cut.
                            If lineWidth > PrintWidth Then PrintWidth = lineWidth
                            If s1.Length > 0 Then
                                s1 = s1 & vbCrLf & tmpString
                                ' Each extra line adds one base row height.
                                totalHeight += singleRowHeight
                            Else
                                s1 = tmpString
                            End If
                            tmpString = ""
                            j2 = loopCntr + 1  'next word
                            If loopCntr = stringAry.GetUpperBound(0) Then totalLen = 0
                        End If
                    Next
                End While

                PrintString = s1
                retValue = totalHeight
            End If
        Catch e1 as Exception
            ' On any error the row keeps one base height.
            retValue = singleRowHeight
        End Try
        Return retValue

    End Function

    'Align the text
    Private Function AdjustAlignment (ByVal PrintString As String, ByVal PrintWidth As Integer, _
        ByVal GraphicObject As Graphics, _
        ByVal HorizAlignment As HorizontalAlignment, _
        ByVal PrintFont As Font) As Double

        Dim RetValue As Double=0

        ' Returns the x offset of the text inside the cell, clamped at 0. With a 200 px cell and
        ' 80 px of text, right gives 120 and center gives 60.
        Select Case HorizAlignment
            Case Left
            Case Else 'right or center
                RetValue = GraphicObject.MeasureString(PrintString, PrintFont).Width
                RetValue = PrintWidth - retvalue
                If retvalue < 0 Then retvalue = 0
                If HorizAlignment = Center Then retvalue = retvalue \ 2
        End Select
        Return RetValue
    End Function

    ' this function is for when there are multiple pages 
    ' accross each with a subset of the columns
    Private Sub CalcPageCols()
        'determine which pages set of columns is required

        Dim RowToUse as Short= _pageCount Mod _pagesWide
        Dim pageToUse as Short = Int(_pageCount / _pagesWide)

        If RowToUse = 0 Then
            RowToUse = _pagesWide
        Else
            pageToUse += 1
        End If

        _columnFrom = _columnRange(RowToUse,0)   'set the starting column
        _columnTo = _columnRange(RowToUse,1)   'set the ending column

        'determine starting and ending rows (relative)
        ' Each band of rows is set on its first column page, and its other column pages print the
        ' same rows.
        If pageToUse = 1 Then
            'Page 1
            _rowFrom = 0
            _rowTo = _rowsFirstPage - 1
        ElseIf RowToUse = 1 Then
            'Pages 2 - to end, from the first row the band before did not print
            _rowFrom = _nextRowFrom
            _rowTo = _rowFrom + _rowsPerPage - 1
        End If

        'adjust for end of page setting
        If _rowTo > _dataGridView.Rows.Count - 1 Then _rowTo = _dataGridView.Rows.count - 1
        If RowToUse = 1 Then _nextRowFrom = _rowTo + 1
    End Sub

    ''' <summary>
    ''' Returns the last column index, not the count, so callers loop up to it inclusively. Hidden
    ''' columns get width 0, and zero-width columns are skipped in layout and printing.
    ''' </summary>
    Private Function GetColCount() As Integer
        Dim i As Integer
        Dim colMax As Integer = _dataGridView.Columns.count - 1
        ReDim _colHeadings(colMax)
        ReDim _colWidths(colMax)
        ReDim _horizAlign(colMax)
        Try
            For i = 0 To colMax
                If _dataGridView.Columns(i).Visible = True Then
                    _colWidths(i) = _dataGridView.Columns(i).Width
                    If _colWidths(i) > 0 Then
                        _horizAlign(i) = _dataGridView.Columns(i).DefaultCellStyle.Alignment
                        ' Folds DataGridViewContentAlignment into three alignments. 16 and 256 are
                        ' MiddleLeft and BottomLeft. Right is 1, the same value as TopLeft. 1024,
                        ' 64 and 4 are the right-hand values. NotSet and all center values become
                        ' Center.
                        Select Case _horizAlign(i)
                            Case 256, 16, Right  'variations of left aligned
                                _horizAlign(i) = Left
                            Case 1024, 64, 4  'variations of right aligned
                                _horizAlign(i) = Right
                            Case Else
                                _horizAlign(i) = Center
                        End Select

                        ' Headings come from the column Name, not its header text, with
                        ' underscores shown as spaces.
                        _colHeadings(i) = _dataGridView.Columns(i).Name.Replace("_", " ")
                    End If
                Else
                    _colWidths(i) = 0
                    _horizAlign(i) = _dataGridView.Columns(i).DefaultCellStyle.Alignment

                End If
            Next
        Catch e1 as Exception
        End Try
        Return colMax
    End Function

    Private Function GetRowCount() As Integer
        Dim y As Integer = _dataGridView.Rows.count - 1
        ReDim _rowHeights(y)
        Try
            For i as Integer = 0 to y -1
                If _dataGridView.Rows(i).Visible = true Then
                    _rowHeights(i) = _dataGridView.Rows(i).Height + 2  'add for buffer
                Else
                    _rowHeights(i) = 0
                End If
            Next
        Catch e1 as Exception
        End Try
        Return y

    End Function

    Private Sub BeginDocPrint(ByVal Sender As Object, ByVal e As PrintEventArgs) _
      Handles MyBase.BeginPrint
        ' Resetting the counter makes each print or preview run redo the layout on its first page.
        _pageCount = 0
    End Sub
        
#End Region

End Class

#End Region
