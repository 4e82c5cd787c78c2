Option Strict On
Option Explicit On

Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms


''' <summary>
''' Prints plain text within the page margins, wrapping long lines, over as many pages as it
''' takes.
''' </summary>
Public Class AnyPrintTxt
    Inherits PrintDocument

    Private _textData As String = ""
    ''' <summary>
    ''' Index of the first line not yet printed. BeginDocPrint resets it for each run.
    ''' </summary>
    Private _textPosition As Integer = 0
    Private _lines As List(Of String) = Nothing
    Private _documentFont As New System.Drawing.Font("Courier New", 10, FontStyle.Regular)

    Public Property DocumentFont() As System.Drawing.Font
        Get
            Return _documentFont
        End Get
        Set(ByVal value As System.Drawing.Font)
            _documentFont = value
        End Set
    End Property

    Sub New(ByVal textToPrint As String)
        MyBase.New()
        _textData = textToPrint
    End Sub

    ''' <summary>
    ''' ShowDialog blocks until the preview closes, so the dialog can be disposed right after it.
    ''' </summary>
    Sub PrintPreview()
        Dim dlg As New PrintPreviewDialog
        dlg.Document = Me
        dlg.WindowState = FormWindowState.Maximized
        dlg.FormBorderStyle = Windows.Forms.FormBorderStyle.Fixed3D
        dlg.ShowDialog()
        dlg.Dispose()
    End Sub

    Private Sub PrintDocPage(ByVal Sender As System.Object, ByVal e As PrintPageEventArgs) Handles MyBase.PrintPage
        ' Margins come in hundredths of an inch. Mono's printed page draws in points whatever the
        ' page unit, while it sizes text in 96 DPI pixels, so a printed page is set in points and
        ' drawn in 96 DPI pixels scaled to points (72 / 96), set anew as the pages share one Graphics
        ' whose transform carries over; its preview needs the display unit.
        Dim scale As Single = If(PrintController.IsPreview, 1.0F, 0.96F)
        e.Graphics.PageUnit = If(PrintController.IsPreview, GraphicsUnit.Display, GraphicsUnit.Point)
        If Not PrintController.IsPreview Then e.Graphics.Transform = New Drawing2D.Matrix(0.75F, 0, 0, 0.75F, 0, 0)
        Dim margins As New RectangleF(e.MarginBounds.Left * scale, e.MarginBounds.Top * scale, e.MarginBounds.Width * scale, e.MarginBounds.Height * scale)
        ' The font's line height in the unit drawn in, 96 DPI pixels when printed.
        Dim lineHeight As Single = If(PrintController.IsPreview, _documentFont.GetHeight(e.Graphics), _documentFont.GetHeight(96.0F))
        Dim top As Single = margins.Top
        Dim line As String = ""
        Dim fitted As Integer = 0
        Dim space As Integer = 0

        ' Line by line, whole lines only, so none is cut at the bottom margin. A line
        ' wider than the margins is wrapped, at a space where there is one.
        Do While _textPosition < _lines.Count AndAlso top + lineHeight <= margins.Bottom
            line = _lines(_textPosition)
            fitted = line.Length
            Do While fitted > 1 AndAlso e.Graphics.MeasureString(line.Substring(0, fitted), _documentFont).Width > margins.Width
                fitted -= 1
            Loop
            If fitted < line.Length Then
                space = line.LastIndexOf(" "c, fitted - 1)
                If space > 0 Then fitted = space + 1
                _lines.Insert(_textPosition + 1, line.Substring(fitted))
                line = line.Substring(0, fitted)
            End If
            e.Graphics.DrawString(line, _documentFont, Brushes.Black, margins.Left, top)
            top += lineHeight
            _textPosition += 1
        Loop

        e.HasMorePages = _textPosition < _lines.Count
    End Sub

    Private Sub BeginDocPrint(ByVal Sender As System.Object, ByVal e As PrintEventArgs) Handles MyBase.BeginPrint
        _lines = New List(Of String)(_textData.Replace(vbCrLf, vbLf).Split(CChar(vbLf)))
        _textPosition = 0
    End Sub

End Class
