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
    ''' Index of the first character not yet printed. BeginDocPrint resets it for each run.
    ''' </summary>
    Private _textPosition As Integer = 0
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
        Dim charsFitted As Integer = 0
        Dim linesFilled As Integer = 0
        Dim pageText As String = _textData.Substring(_textPosition)

        ' Only whole lines are placed, so a line is never cut at the bottom margin.
        Using fmt As New StringFormat(StringFormatFlags.LineLimit)
            e.Graphics.MeasureString(pageText, _documentFont, e.MarginBounds.Size, fmt, charsFitted, linesFilled)
            e.Graphics.DrawString(pageText, _documentFont, Brushes.Black, e.MarginBounds, fmt)
        End Using

        _textPosition += charsFitted
        e.HasMorePages = charsFitted > 0 AndAlso _textPosition < _textData.Length
    End Sub

    Private Sub BeginDocPrint(ByVal Sender As System.Object, ByVal e As PrintEventArgs) Handles MyBase.BeginPrint
        _textPosition = 0
    End Sub

End Class
