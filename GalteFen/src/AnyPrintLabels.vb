Option Strict On
Option Explicit On 

Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms


''' <summary>
''' Prints one grid row per label row and the first LabelColumns cells of that row as its
''' labels. Each page takes the next LabelRows grid rows.
''' </summary>
Public Class AnyPrintLabels
    Inherits PrintDocument

    Private _pageCount As Integer = 0
    Private _pagesHigh As Short = 1
    Private _pagesWide As Short = 1
    Private _rowHeight As Double = 0.0
    Private _colWidth As Double = 0.0
    ''' <summary>
    ''' Inclusive grid row range for the current page. CalcPageCols starts each page after the
    ''' previous page's _rowTo, so pages must be produced in order.
    ''' </summary>
    Private _rowFrom As Short = 0
    Private _rowTo As Short = 0
    Private _dataGridView As DataGridView = Nothing
    Private _gridFont As New System.Drawing.Font("Microsoft Sans Serif", 10, FontStyle.Regular)
    Private _xScale As Double = 0.0
    Private _yScale As Double = 0.0
    Private _pageWidth As Double = 0.0
    Private _pageHeight As Double = 0.0
    Private _labelWidth As Double = 2.5 'inches
    Private _labelHeight As Double = 1.0 'inches
    Private _labelColumns As Integer = 3
    Private _labelRows As Integer = 10
    ''' <summary>
    ''' Margins are in inches and are converted to hundredths of an inch for PageSettings.
    ''' </summary>
    Private _marginTop As Double = 0.5
    Private _marginBtm As Double = 0.5
    Private _marginLeft As Double = 0.5
    Private _marginRight As Double = 0.5
    Private _fontColor As String = "Black"
    ''' <summary>
    ''' Drawing units to the inch for the page being printed.
    ''' </summary>
    Private _dpiX As Single = 0
    Private _dpiY As Single = 0

    Public Property DataGridView() As DataGridView
        Get
            Return _dataGridView
        End Get
        Set(ByVal value As DataGridView)
            _dataGridView = value
        End Set
    End Property

    Public Property GridFont() As System.Drawing.Font
        Get
            Return _gridFont
        End Get
        Set(ByVal value As System.Drawing.Font)
            _gridFont = value
        End Set
    End Property

    Public Property FontColor() As String
        Get
            Return _fontColor
        End Get
        Set(ByVal value As String)
            _fontColor = value
        End Set
    End Property

    Public Property LabelWidth() As Double
        Get
            Return _labelWidth
        End Get
        Set(ByVal value As Double)
            _labelWidth = value
        End Set
    End Property

    Public Property LabelHeight() As Double
        Get
            Return _labelHeight
        End Get
        Set(ByVal value As Double)
            _labelHeight = value
        End Set
    End Property

    Public Property LabelColumns() As Integer
        Get
            Return _labelColumns
        End Get
        Set(ByVal value As Integer)
            _labelColumns = value
        End Set
    End Property

    Public Property LabelRows() As Integer
        Get
            Return _labelRows
        End Get
        Set(ByVal value As Integer)
            _labelRows = value
        End Set
    End Property

    Public Property MarginTopInches() As Double
        Get
            Return _marginTop
        End Get
        Set(ByVal value As Double)
            _marginTop = value
        End Set
    End Property

    Public Property MarginBtmInches() As Double
        Get
            Return _marginBtm
        End Get
        Set(ByVal value As Double)
            _marginBtm = value
        End Set
    End Property

    Public Property MarginLeftInches() As Double
        Get
            Return _marginLeft
        End Get
        Set(ByVal value As Double)
            _marginLeft = value
        End Set
    End Property

    Public Property MarginRightInches() As Double
        Get
            Return _marginRight
        End Get
        Set(ByVal value As Double)
            _marginRight = value
        End Set
    End Property


    Sub New(ByVal DataGridViewToPrint As DataGridView)
        MyBase.New()
        _dataGridView = DataGridViewToPrint
    End Sub

    ''' <summary>
    ''' ShowDialog blocks until the preview closes, so the dialog can be disposed right after
    ''' it.
    ''' </summary>
    Sub PrintPreview()
        Dim dlg As New PrintPreviewDialog
        dlg.Document = Me
        dlg.WindowState = FormWindowState.Maximized
        dlg.FormBorderStyle = Windows.Forms.FormBorderStyle.Fixed3D
        dlg.ShowDialog()
        dlg.Dispose()
    End Sub

    Private Sub PrintDocPage(ByVal Sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles MyBase.PrintPage
        Dim Region As Region
        Dim colInt As Integer
        Dim dgvRow As DataGridViewRow
        Dim XHeaderOffset As Double = 0
        Dim YHeaderOffset As Double = 0
        Dim XOffset As Double = 0
        Dim XAdjust As Double = 0
        Dim rInt As Int32 = 0
        ' Color.FromName takes a known colour name. An unknown name gives a colour whose ARGB
        ' value is zero, so the text would not show.
        Dim PrintBrush As Brush = New SolidBrush(Color.FromName(_fontColor))

        Try

            Dim dpi As SizeF = AnyPrint.SetUpPrintedPage(e, PrintController.IsPreview)
            _dpiX = dpi.Width
            _dpiY = dpi.Height
            ' Layout is computed only on the first page of a run. BeginDocPrint resets
            ' _pageCount, so each preview or print recomputes it.
            If _pageCount = 0 Then
                Dim FakeForm As New Form
                Dim FakeGraphic As Graphics = FakeForm.CreateGraphics
                ' The scale is the printer DPI over the screen DPI, for example 600 / 96 =
                ' 6.25. In landscape the printer axes are swapped.
                If (_dpiX <> FakeGraphic.DpiX) Or (_dpiY <> FakeGraphic.DpiY) Then
                    ' They just plain switched the Dpi settings on the graphics object, so we compensate for it
                    If DefaultPageSettings.Landscape Then
                        _xScale = _dpiY / FakeGraphic.DpiX
                        _yScale = _dpiX / FakeGraphic.DpiY
                    Else
                        _xScale = _dpiX / FakeGraphic.DpiX
                        _yScale = _dpiY / FakeGraphic.DpiY
                    End If

                Else
                    ' They didn't, so we don't need to compensate for anything
                    _xScale = 1.0
                    _yScale = 1.0
                End If
                _pagesWide = 1
                _pagesHigh = 1

                ' Preset values can be anything because they will ALL get overwritten ;-)
                With DefaultPageSettings
                    ' Compute Margins
                    .Margins.Top = CInt(MarginTopInches * 100)
                    .Margins.Bottom = CInt(MarginBtmInches * 100)
                    .Margins.Left = CInt(MarginLeftInches * 100)
                    .Margins.Right = CInt(MarginRightInches * 100)

                    ' Compute Available PrintArea
                    ' Notice: "PaperSize.Height" is never affected by the Orientation property
                    _pageHeight = .PaperSize.Height - (.Margins.Top + .Margins.Bottom)
                    ' Notice: "PaperSize.Width" is never affected by the Orientation property
                    _pageWidth = .PaperSize.Width - (.Margins.Left + .Margins.Right)
                    ' Convert from 1/100th of in to 1/inch-base
                    _pageHeight = _pageHeight / 100 * _dpiY
                    ' Convert from 1/100th of in to 1/inch-base
                    _pageWidth = _pageWidth / 100 * _dpiX

                End With

                'Account for default orientation when screen or printer is not in portrait mode
                'simply swap the width and height if Landscaped.
                If DefaultPageSettings.Landscape Then
                    Dim Temp As Double = _pageHeight
                    _pageHeight = _pageWidth
                    _pageWidth = Temp
                End If


                FakeGraphic.Dispose()
                FakeForm.Dispose()

                ' Each label gets an equal share of the printable area. For example, 960 px /
                ' 10 rows gives 96 px per label row.
                _rowHeight = _pageHeight / Me.LabelRows
                _colWidth = _pageWidth / Me.LabelColumns

                ' set pages higth
                Dim tRowCount As Integer = _dataGridView.Rows.Count
                ' Rounds up. For example, 25 rows with 10 label rows gives 3 pages. An empty
                ' grid still counts as 1 page.
                _pagesHigh = 1
                Do While tRowCount > 0
                    tRowCount = tRowCount - _labelRows
                    If tRowCount > 0 Then
                        _pagesHigh = CShort(_pagesHigh + 1)
                    End If
                Loop
            End If

            _pageCount += 1
            CalcPageCols()

            '###############################
            If DefaultPageSettings.Landscape Then
                YHeaderOffset = DefaultPageSettings.Margins.Left / 100 * _dpiX
                XHeaderOffset = DefaultPageSettings.Margins.Bottom / 100 * _dpiY

            Else
                YHeaderOffset = DefaultPageSettings.Margins.Top / 100 * _dpiY
                XHeaderOffset = DefaultPageSettings.Margins.Left / 100 * _dpiX
            End If
            '###############################

            'reset values and start printing on virtual page
            XOffset = XHeaderOffset
            'dont move the Y down here, we want to start printing grid at very start of page, not below column headers

            If _rowHeight <= 301 Then
                YHeaderOffset = YHeaderOffset - (YHeaderOffset / 6) 'move up! eyeball it.
            End If

            For rInt = _rowFrom To _rowTo
                'controllo posizione orizzontale = stato iniziale
                'control horizontal position (in pixels) = start
                XHeaderOffset = XOffset
                'recupero riga 
                'retrieve row
                dgvRow = _dataGridView.Rows(rInt)
                'cicoo colonne della riga
                'loop through columns of row
                For colInt = 0 To _labelColumns - 1
                    'setto il rettangolo del campo
                    'set rectangle of field
                    Dim rField As New Rectangle(CInt(XHeaderOffset), CInt(YHeaderOffset), CInt(_colWidth), CInt(_rowHeight))
                    'imposto l'area su cui posso scrivere per evitare overlapping con le celle successive
                    'set area so overlapping doesn't occur
                    Region = New Region(rField)
                    ' Clipping to the label rectangle stops long text from spilling into the
                    ' neighbouring label.
                    e.Graphics.Clip = Region
                    ' The clip holds its own copy of the region.
                    Region.Dispose()
                    'controllo allineamento testo
                    'control alignment
                    ' An empty cell's Value is Nothing and prints blank.
                    XAdjust = AdjustAlignment(Convert.ToString(dgvRow.Cells(colInt).Value), rField.Width, e.Graphics, HorizontalAlignment.Left, _gridFont)
                    'scrivo il dato della cella
                    'write data of cell
                    e.Graphics.DrawString(Convert.ToString(dgvRow.Cells(colInt).Value), _gridFont, PrintBrush, CType(XHeaderOffset + XAdjust, Single), CType(YHeaderOffset, Single))
                    'aggiorno posiione orizzontale per prossima cella
                    'update horizontal position for next cell
                    XHeaderOffset += _colWidth
                Next
                'aggiorno posizione verticale per prossima riga
                'update vertical position for next row
                YHeaderOffset += _rowHeight
            Next

            ' _pagesWide is always 1, so the run ends once the page count reaches the
            ' rows-based page total.
            If _pageCount >= (_pagesHigh * _pagesWide) Then
                e.HasMorePages = False
            Else
                e.HasMorePages = True
            End If

        Catch Err As Exception
            ' The error is shown instead of thrown. HasMorePages then keeps its default of
            ' False, so the job stops at this page.
            MessageBox.Show(Err.Message & vbCrLf & Err.ToString)
        End Try
        PrintBrush.Dispose()
    End Sub

    ''' <summary>
    ''' Returns the X offset of the text inside a cell of PrintWidth pixels. Left alignment
    ''' gives a fixed indent of 0.15 inch when there are more than 3 columns and 0.25 inch
    ''' otherwise, for example 14.4 px or 24 px at 96 DPI.
    ''' </summary>
    Private Function AdjustAlignment(ByVal PrintString As String, ByVal PrintWidth As Integer, ByVal GraphicObject As Graphics, ByVal HorizAlignment As HorizontalAlignment, ByVal PrintFont As Font) As Double
        Dim XAdjust As Double = 0

        Select Case HorizAlignment
            Case HorizontalAlignment.Left
                Select Case Me.LabelColumns
                    Case Is > 3
                        XAdjust = (0.15 * _dpiX)
                    Case Else
                        XAdjust = (0.25 * _dpiX)
                End Select
            Case Else
                ' For Right and Center, the measured text width is taken from the cell width.
                ' Text wider than the cell gets 0, and Center halves what remains.
                XAdjust = GraphicObject.MeasureString(PrintString, PrintFont).Width

                XAdjust = PrintWidth - XAdjust

                If XAdjust < 0 Then
                    XAdjust = 0
                End If

                If HorizAlignment = HorizontalAlignment.Center Then
                    XAdjust = XAdjust / 2
                End If

        End Select

        Return XAdjust
    End Function

    Private Sub CalcPageCols()
        Dim tCol As Short
        Dim tRow As Short

        ' With _pagesWide at 1, tCol is always 0 and then becomes 1, so tRow equals the page
        ' number.
        tCol = CType(_pageCount Mod _pagesWide, Short)
        tRow = CType(Int(_pageCount / _pagesWide), Short)

        If tCol = 0 Then tCol = _pagesWide Else tRow = CShort(tRow + 1)
        If tRow = 1 Then
            _rowFrom = 0
            _rowTo = CType(_labelRows - 1, Short)
        Else
            _rowFrom = CType(_rowTo + 1, Short)
            _rowTo = CType(_rowFrom + _labelRows - 1, Short)
        End If
        ' The last page is cut off at the final grid row.
        If _rowTo > _dataGridView.Rows.Count - 1 Then _rowTo = CType(_dataGridView.Rows.Count - 1, Short)

    End Sub

    ''' <summary>
    ''' Resetting here makes a print that follows a preview start again at page 1 with its
    ''' layout recomputed.
    ''' </summary>
    Private Sub BeginDocPrint(ByVal Sender As System.Object, ByVal e As PrintEventArgs) Handles MyBase.BeginPrint
        _pageCount = 0
    End Sub

End Class
