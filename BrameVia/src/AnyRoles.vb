Friend NotInheritable Class AnyRoles

    ''' <summary>
    ''' Holds the pipe character used as the separator for the string properties below.
    ''' </summary>
    Private _delimPipe As String = "|"
    Private _currentValues As String = ""
    Private _allTables As String = ""
    Private _allRoles As String = ""

    ''' <summary>
    ''' Plain storage: the value is kept exactly as the caller sets it, with no parsing or checks on
    ''' get or set.
    ''' </summary>
    Public Property CurrentValues() As String
        Get
            Return _currentValues
        End Get
        Set(ByVal Value As String)
            _currentValues = Value
        End Set
    End Property
    Public Property AllTables() As String
        Get
            Return _allTables
        End Get
        Set(ByVal Value As String)
            _allTables = Value
        End Set
    End Property
    Public Property AllRoles() As String
        Get
            Return _allRoles
        End Get
        Set(ByVal Value As String)
            _allRoles = Value
        End Set
    End Property

    ''' <summary>
    ''' Constructor
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Sets up and opens this page.
    ''' </summary>
    Public Sub OpenPage()

    End Sub

    ''' <summary>
    ''' Sets up the interface controls
    ''' </summary>
    Private Sub SetupInterface()

    End Sub

    ''' <summary>
    ''' Validates the text entries.
    ''' </summary>
    Private Function ValidateInput() As Boolean

        ' Starts as valid, and only an exception caught below turns the result to False.
        ValidateInput = True

        Try

        Catch ex As Exception
            ValidateInput = False
        End Try

    End Function

End Class
