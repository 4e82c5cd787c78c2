''' <summary>
''' Display a calendar, clock, or calculator dialog
''' </summary>
Public Class AnyTools

#Region "Local"
    ''' <summary>
    ''' These codes are what ShowToolsDialog hands to AnyToolsDlg.ToolType to pick which tool the
    ''' dialog shows.
    ''' </summary>
    Private Const TOOLS_CALENDAR As Integer = 1
    Private Const TOOLS_CLOCK As Integer = 2
    Private Const TOOLS_CALCULATOR As Integer = 3
    Private Const TOOLS_FINANCE As Integer = 4
    Private Const TOOLS_CONVERTER As Integer = 5
    Private Const TOOLS_GAME As Integer = 6

    ''' <summary>
    ''' Returns "" on Cancel, on any result other than OK, or on None when buttons are hidden. Any
    ''' exception returns "-1".
    ''' </summary>
    Private Shared Function ShowToolsDialog(ByVal toolType As Integer, ByVal toolValues As String, Optional ByVal showButtons As Boolean = True) As String
        'Purpose: Invokes the specified tool dialog and retrieves its current/selected value.
        'Inputs:  toolType - Specifies the type of tool dialog to display; toolValues - contains the CURRENT value
        '                    to be displayed on the dialog
        'Outputs: Returns a text string of the selected dialog value. Value is a null string ("")
        '                    if CANCEL was pressed and "-1" on error.
        '         Examples: Dialog               Return Value
        '                   -------------        ------------
        '                   TOOLS_CALENDAR       "1-1-2000"
        '                   TOOLS_CLOCK          "6:34 pm"
        '                   TOOLS_CALCULATOR     "333.33" (No commas)
        'Assumes: toolType indicates the dialog type desired; toolValues is of the appropriate data type.

        Dim dlg As AnyToolsDlg
        Dim results As String = ""

        Try

            'open the dialog
            dlg = New AnyToolsDlg
            With dlg
                .ShowButtons = showButtons
                .ToolType = toolType
                .DataValue = toolValues

' The same dialog instance is opened again, so the settings made above carry over into each new
' pass.
TryAgain:
                'display form
                .OpenPage()
                .ShowDialog()

                If .DialogResult = System.Windows.Forms.DialogResult.OK Then
                    'retrieve values
                    results = .DataValue

                ' None with buttons shown means the dialog closed without OK or Cancel, so it
                ' reopens until the user picks one. With buttons hidden, None counts as a cancel.
                ElseIf .DialogResult = System.Windows.Forms.DialogResult.None Then
                    'make the dialog stay open

                    If showButtons = True Then
                        GoTo TryAgain
                    Else
                        results = ""
                    End If

                ElseIf .DialogResult = System.Windows.Forms.DialogResult.Cancel Then
                    results = ""
                End If
                .Dispose()
            End With

        Catch ex As Exception
            ' "-1" marks an exception, which callers can tell apart from the "" of a cancel.
            results = "-1"
        End Try

        'return the results
        ShowToolsDialog = results

    End Function

#End Region

#Region "Public"

    ''' <summary>
    ''' Display the calendar tool.
    ''' </summary>
    Public Shared Function ShowCalendar(ByVal currentDate As String, Optional ByVal showButtons As Boolean = True) As String
        'Purpose: Invokes the Calendar dialog and retrieves its current/selected value.
        'Inputs:  currentDate contains the CURRENT date to be displayed on the Calendar dialog This value
        '                    may be blank or an empty string, but it must be or empty or have valid date value.
        'Outputs: Returns a text string of the date selected. Value is a null string ("")
        '                    if CANCEL was pressed.
        '         Examples: Calendar Date        Shown Date
        '                   -------------        ------------
        '                   01/01/2000           "Current Value"
        '                   02-29-2000           "Current Value"
        '                   ""                   "Current System Date"
        'Assumes: currentDate may be good or bad.

        Dim results As String = ""

        ' Empty or unparseable input falls back to today's short date in the current culture, so
        ' the dialog always gets a valid date. For example, "31-02-2000" is not a date under
        ' either day or month ordering, so today is shown.
        If currentDate.Length > 0 Then
            If IsDate(currentDate) = False Then
                currentDate = System.DateTime.Today.ToShortDateString
            End If

        Else
            currentDate = System.DateTime.Today.ToShortDateString

        End If

        results = ShowToolsDialog(TOOLS_CALENDAR, currentDate, showButtons)

        ShowCalendar = results

    End Function

    ''' <summary>
    ''' Display the time clock tool.
    ''' </summary>
    Public Shared Function ShowClock(ByVal currentTime As String) As String
        'Purpose: Invokes the Clock dialog and retrieves its current/selected value.
        'Inputs:  currentTime contains the CURRENT time to be displayed on the Clock dialog.  This value
        '                     may be blank or an empty string, but it must be
        '                     empty or have valid time value otherwise.
        'Outputs: Returns a text string of the time selected. Value is a null string ("")
        '                     if CANCEL was pressed.
        '         Examples: Time             Shown Time
        '                   --------------   ------------
        '                   12:00 am         "Current Value"
        '                   6:40pm           "Current Value"
        '                   ""               "Current System Time"
        'Assumes: currentTime may be good or bad.

        Dim results As String = ""

        ' IsDate also accepts date-only text, so a value such as "1/1/2000" is passed through
        ' unchanged rather than being replaced by the current time.
        If currentTime.Length > 0 Then
            If IsDate(currentTime) = False Then
                currentTime = System.DateTime.Now.ToShortTimeString
            End If
        Else
            currentTime = System.DateTime.Now.ToShortTimeString

        End If

        results = ShowToolsDialog(TOOLS_CLOCK, currentTime)

        ShowClock = results

    End Function

    ''' <summary>
    ''' Display the basic calculator tool.
    ''' </summary>
    Public Shared Function ShowCalculator(ByVal currentValue As Double) As Double
        'Purpose: Invokes the Calculator dialog and retrieves its current/selected
        '         value.
        'Inputs:  currentValue contains the CURRENT number to be displayed on the Calculator
        '                      dialog. This value must be a valid positive or negative number.
        'Outputs: Returns the number selected. Value is 0 if CANCEL was pressed and -1 on error.
        'Assumes: currentValue is a good number, convert it before passing it.

        Dim results As Double = 0
        Dim numtext As String

        ' Both ToString and CDbl use the current culture, so the value round-trips. For example,
        ' 1234.5 may travel as "1234,5".
        numtext = currentValue.ToString
        numtext = ShowToolsDialog(TOOLS_CALCULATOR, numtext)

        ' An empty result from a cancel gives 0, and the error string "-1" converts to -1. Text
        ' that is not numeric makes CDbl throw.
        If Len(numtext) > 0 Then
            results = CDbl(numtext)
        End If

        ShowCalculator = results

    End Function

    Public Shared Function ShowFinanceCalculator() As String
        'Purpose: Invokes the Finance Calculator dialog and retrieves its
        '         current/selected values.
        'Inputs:  None
        'Outputs: Returns a text string of the Finance Calculator values. Value is a null string ("")
        '         if CANCEL was pressed.
        'Assumes: None

        Dim results As String = ""

        ' This tool takes no starting value, so the empty string is passed as its input.
        results = ShowToolsDialog(TOOLS_FINANCE, results)

        ShowFinanceCalculator = results

    End Function

    Public Shared Function ShowConverter() As String
        'Purpose: Invokes the Converter dialog and retrieves its current/selected
        '         values.
        'Inputs:  None
        'Outputs: Returns a text string of the Convertor values. Value is a null string ("")
        '         if CANCEL was pressed.
        'Assumes: None

        Dim results As String = ""

        results = ShowToolsDialog(TOOLS_CONVERTER, results)

        ShowConverter = results

    End Function

    Public Shared Sub ShowGame()
        'Purpose: Invokes the game dialog.
        'Assumes: None

        Dim results As String = ""

        ' The game's result is discarded, so this call only shows the dialog.
        results = ShowToolsDialog(TOOLS_GAME, results)

        Return

    End Sub

#End Region

End Class
