''' <summary>
''' Holds a report's print options (gridlines, title text and font, grid font, repeated title and
''' column headings, date, page number and a compress-to-page flag), each a read-write property over
''' a private field that starts with a default, with no printing logic of its own.
''' </summary>
Public Class AnyPrintDlg

#Region "declares"

    Private Shared _delimPipe As String = "|"

#End Region

#Region "Properties"


    Private _printGridLines As Boolean = True
    Private _reportTitle As String = ""
    ''' <summary>
    ''' Each instance creates its own 10 pt regular grid font as the default.
    ''' </summary>
    Private _gridFont As System.Drawing.Font = New Font("Microsoft Sans Serif", 10.0, FontStyle.Regular)
    ''' <summary>
    ''' Held as Object, so the TitleFont getter hands it back through a conversion to Font.
    ''' </summary>
    Private _titleFont As Object = New Font("Microsoft Sans Serif", 12.0, FontStyle.Bold Or FontStyle.Underline)
    Private _repeatColumnHeadings As Boolean = True
    Private _repeatTitle As Boolean = False
    ''' <summary>
    ''' Date and page number are off by default, while gridlines and repeated column headings are
    ''' on.
    ''' </summary>
    Private _printDate As Boolean = False
    Private _printPageNumber As Boolean = False
    Private _compressToPage As Boolean = False

    Public Property PrintPageNumber As Boolean
        Get
            Return _printPageNumber
        End Get
        Set(value As Boolean)
            _printPageNumber = value
        End Set
    End Property

    Public Property PrintDate As Boolean
        Get
            Return _printDate
        End Get
        Set(value As Boolean)
            _printDate = value
        End Set
    End Property

    Public Property RepeatTitle As Boolean
        Get
            Return _repeatTitle
        End Get
        Set(value As Boolean)
            _repeatTitle = value
        End Set
    End Property

    Public Property CompressToPage As Boolean
        Get
            Return _compressToPage
        End Get
        Set(value As Boolean)
            _compressToPage = value
        End Set
    End Property

    Public Property RepeatColumnHeadings As Boolean
        Get
            Return _repeatColumnHeadings
        End Get
        Set(value As Boolean)
            _repeatColumnHeadings = value
        End Set
    End Property

    Public Property PrintGridLines As Boolean
        Get
            Return _printGridLines
        End Get
        Set(value As Boolean)
            _printGridLines = value
        End Set
    End Property

    ''' <summary>
    ''' Starts as an empty string; the setter stores any value, Nothing included, unchanged.
    ''' </summary>
    Public Property ReportTitle As String
        Get
            Return _reportTitle
        End Get
        Set(value As String)
            _reportTitle = value
        End Set
    End Property

    ''' <summary>
    ''' The setter keeps the caller's Font object itself, not a copy.
    ''' </summary>
    Public Property GridFont As System.Drawing.Font
        Get
            Return _gridFont
        End Get
        Set(value As System.Drawing.Font)
            _gridFont = value
        End Set
    End Property


    Public Property TitleFont As Font
        Get
            Return _titleFont
        End Get
        Set(value As System.Drawing.Font)
            _titleFont = value
        End Set
    End Property

#End Region

End Class
