Partial Friend NotInheritable Class AnyToolsDlg
    Inherits System.Windows.Forms.Form

#Region " Web Form Designer Generated Code "

    ''' <summary>
    ''' Selects the tool: 1 calendar, 2 clock, 3 calculator, 4 loans, 5 converter, 6 tic-tac-toe.
    ''' Any other value is reported and the dialog is cancelled.
    ''' </summary>
    Public Property ToolType() As Integer
        Get
            Return intToolType
        End Get
        Set(ByVal Value As Integer)
            intToolType = Value
        End Set
    End Property
    Public Property ShowButtons() As Boolean
        Get
            Return _showOKButtons
        End Get
        Set(ByVal Value As Boolean)
            _showOKButtons = Value
        End Set
    End Property

    ''' <summary>
    ''' The setter supplies the starting date or time for the calendar and clock. The getter returns
    ''' the tool's result.
    ''' </summary>
    Public Property DataValue() As String
        Get
            ' Return the selected Date or Time or calculated Value in the appropriate format
            Select Case intToolType
                Case 1  ' Any.TOOL_TYPE_CALENDAR
                    ' Return DateString format
                    Dim dtmDate As Date = MonthCalendar1.SelectionStart

                    ' Short date in the current culture.
                    strDataValue = dtmDate.ToShortDateString

                Case 2  ' Any.TOOL_TYPE_CLOCK
                    ' Return TimeString format only

                    ' The time as the picker shows it; Mono's Text is empty once the dialog closes.
                    strDataValue = DateTimePicker1.Value.ToLongTimeString

                Case 3  ' Any.TOOL_TYPE_CACLULATOR
                    strDataValue = txtResults.Text

                    ' TOOL_TYPE_LOANS,
                Case 4

                ' Returns the converter's result text as shown.
                Case 5  ' Any.TOOL_TYPE_CONVERTER
                    strDataValue = txtConvertResults.Text

                Case 6  ' TOOL_TYPE_TICTACTOE
                    strDataValue = ""

                Case Else
                    strDataValue = ""
            End Select
            Return strDataValue
        End Get
        Set(ByVal Value As String)
            ' Always return as a String
            strDataValue = Value
        End Set
    End Property

    Public Sub New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
    End Sub

#End Region

#Region "   Declarations    "
    ''' <summary>
    ''' Defaults to the calendar when ToolType is not set.
    ''' </summary>
    Private intToolType As Integer = 1
    Private _showOKButtons As Boolean = True
    Private strDataValue As String = ""
    Private _Delim As String = "|"

    ' FINANCE
#End Region

#Region "   Toolbox Methods "
    ''' <summary>
    ''' Set ToolType, ShowButtons and DataValue before calling this, because SetupInterface reads
    ''' them to choose and fill the panel.
    ''' </summary>
    Public Sub OpenPage()
        SetupInterface()
    End Sub
    Private Sub SetupInterface()
        ' Just set each panel to invisible
        pCalendar.Visible = False
        pClock.Visible = False
        pCalc.Visible = False
        pFinance.Visible = False
        pConverter.Visible = False
        pTicTacToe.Visible = False

        btnOK.TabIndex = 0    ' Form OK button
        btnCancel.TabIndex = 1    ' Form Cancel button

        Try

            ' Set the Dialog Buttons location. each PANEL has a 0, 0 location entered at design time.
            ' Set the location of the other contained controls/buttons to properly display the buttons
            ' relative to the root panel's location.
            Select Case intToolType
                Case 1  ' Any.TOOL_TYPE_CALENDAR
                    SetButtonLocation(pCalendar)
                    Me.Text = "Calendar"
                    ' set the calendar to the current date or the passed in Date
                    Dim dtmSelDate As Date = Date.Today
                    ' Uses the passed date only if it parses. Otherwise the calendar opens on
                    ' today.
                    If strDataValue.Length > 0 Then
                        If IsDate(strDataValue) Then
                            dtmSelDate = DateValue(strDataValue)
                        End If
                    End If
                    MonthCalendar1.SetDate(dtmSelDate)

                    pCalendar.Visible = True

                Case 2 ' Any.TOOL_TYPE_CLOCK
                    SetButtonLocation(pClock)
                    Me.Text = "Clock"
                    ' set the digital clock to the current time or the passed in Time
                    Dim dtmSelDate As Date = Date.Now
                    If strDataValue.Length > 0 Then
                        ' look for text to see if we are including both date and time vales
                        If IsDate(strDataValue) Then
                            ' Takes the passed time on today's date, the date the picker's range
                            ' and its parsed Text fall on.
                            dtmSelDate = Date.Today.Add(TimeValue(strDataValue).TimeOfDay)
                        End If
                    End If
                    With DateTimePicker1
                        ' The range is set before Text because the picker rejects a value outside
                        ' Min/MaxDate. One day either side keeps the parsed time inside it.
                        .MinDate = dtmSelDate.AddDays(-1)
                        .MaxDate = dtmSelDate.AddDays(1)
                        .Text = dtmSelDate.ToLongTimeString
                    End With

                    pClock.Visible = True

                Case 3 ' Any.TOOL_TYPE_CACLULATOR
                    SetButtonLocation(pCalc)
                    Me.Text = "Calculator"
                    ClearCalculator()
                    ' Opens on the value passed in; the first key typed starts a new entry, as
                    ' on any opening.
                    txtResults.Text = strDataValue
                    myCalc.NewEntry = True
                    pCalc.Visible = True

                Case 4 ' TOOL_TYPE_LOANS,
                    ' Loans and Tic-Tac-Toe show only the OK button.
                    SetButtonLocation(pFinance, True)
                    Me.Text = "Loans"
                    ClearFinanceResults()
                    pFinance.Visible = True

                Case 5 '  Any.TOOL_TYPE_CONVERTER
                    Any.PopulateComboBox(cboType, CONVERSION_TYPES, 0, True)
                    SetButtonLocation(pConverter)
                    Me.Text = "Converter"
                    pConverter.Visible = True

                Case 6  ' TOOL_TYPE_TICTACTOE
                    ClearTicTacToe()
                    SetButtonLocation(pTicTacToe, True)
                    Me.Text = "Tic-Tac-Toe"
                    pTicTacToe.Visible = True

                Case Else
                    Any.ShowErrorMessage("Unable to determine Toolbox type.")
                    ' An unknown tool type closes the dialog the same way as pressing Cancel.
                    btnCancel.PerformClick()
            End Select

        Catch excp As Exception
            ' Any setup error shows the full exception text, then cancels.
            Any.ShowErrorMessage(excp.ToString)
            btnCancel.PerformClick()
        Finally

        End Try

    End Sub
    Private Sub SetButtonLocation(ByRef thePanel As Panel, Optional ByVal blnHideCancelBtn As Boolean = False)
        ' Set the dialog size and button location relative to the current Toolbox Panel
        Try
            ' Move the panel to 1, 1 on the form
            thePanel.Left = 1
            thePanel.Top = 1

            ' move the dialog width to the panel width plus the left border
            Me.Width = thePanel.Left + thePanel.Width + 10

            ' set the dialog button locations based on the number of buttons shown
            ' If there are two dialog buttons...
            If _showOKButtons Then
                If Not blnHideCancelBtn Then

                    btnCancel.Visible = True

                    ' locate the Cancel button 4 pixels below the panel
                    btnCancel.Top = thePanel.Top + thePanel.Height + 4

                    'locate the OK button to the left of the Cancel button
                    btnOK.Top = btnCancel.Top
                    ' OK ends 2 pixels left of centre and Cancel starts 2 pixels right of it. For
                    ' example, with a width of 300 and buttons 75 wide, OK.Left is 73 and
                    ' Cancel.Left is 152.
                    btnOK.Left = CInt(Me.Width / 2 - (btnOK.Width + 2))

                    btnCancel.Left = btnOK.Left + btnOK.Width + 4

                Else
                    ' we only want to display the OK button
                    btnOK.Top = thePanel.Top + thePanel.Height + 4
                    ' CInt rounds halves to even. For example, 150 - 37.5 = 112.5 puts OK at 112.
                    btnOK.Left = CInt(Me.Width / 2 - btnOK.Width / 2)
                    btnCancel.Visible = False
                End If

                ' move the dialog height to the panel height plus the top and bottom border plus the buttons
                Me.Height = thePanel.Height + 74

                ' Hide the MinimizeBox since there is no data for fields here
                Me.MinimizeBox = False
            Else
                ' Hide the buttons and Show the MinimizeBox
                btnOK.Visible = False
                btnCancel.Visible = False
                ' 35 less than the height with buttons, because the button row is not shown.
                Me.Height = thePanel.Height + 39
                Me.MinimizeBox = True
            End If
        Catch ex As Exception

        End Try

    End Sub
#End Region

#Region "   Number Button Events    "
    Public Sub NumberButtonClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn9.Click, btn8.Click, btn7.Click, btn6.Click, btn5.Click, btn4.Click, btn3.Click, btn2.Click, btn1.Click, btn0.Click, btnPeriod.Click
        Dim strNum As String = ""
        Dim intNum As Integer = 0
        '   Get the number/decimal pressed
        strNum = sender.ToString

        ' extract the Number
        strNum = strNum.Substring(strNum.Length - 1)

        ' the decimal point is added as text, only once
        If strNum = "." Then
            ' A point that begins a new entry starts it at "0.".
            If myCalc.NewEntry Then EnterNumber(0)
            If Not txtResults.Text.Contains(".") Then txtResults.Text = txtResults.Text & "."
            Exit Sub
        End If

        ' Make it an Integer
        intNum = CInt(strNum)

        ' Enter the number to the proper textbox
        EnterNumber(intNum)
    End Sub
#End Region

#Region "   Operator Button Events    "
    Public Sub OperatorButtonClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click, btnSubtract.Click, btnMultiply.Click, btnDivide.Click, btnPlusMinus.Click, btnClear.Click, btnPercent.Click, btnClearEntry.Click, btnEquals.Click
        Dim strOper As String = ""
        Dim strAry() As String

        Try

            ' Get the Operator pressed
            strOper = sender.ToString
            ' Takes the caption after "Text:", for example "+/-". If the marker is missing,
            ' strOper stays the whole string and falls through to EnterOperator.
            strAry = strOper.Split(New String() {"Text:"}, StringSplitOptions.None)
            If strAry.GetUpperBound(0) > 0 Then strOper = strAry(1).Trim
            Select Case strOper
                Case "C"    ' clear
                    ClearCalculator()

                Case "CE"   ' clear entry
                    txtResults.Text = ""

                Case Else
                    EnterOperator(strOper)
            End Select

        Catch ex As Exception

        Finally
            strAry = Nothing
        End Try

    End Sub
#End Region

#Region "   Calculator  "
    Private Sub EnterNumber(ByVal intNumber As Integer)

        ' The first digit after an operator starts a new entry. For example, after "12 +",
        ' pressing 3 shows "3", and 123 then shows "123".
        If myCalc.NewEntry Then
            ' clear the results
            txtResults.Text = ""
            myCalc.NewEntry = False
        End If

        ' Add the number the Textbox
        txtResults.Text = txtResults.Text & intNumber.ToString

    End Sub
    Private Sub EnterOperator(ByVal strOper As String)

        If strOper.Length > 0 Then
            If strOper = "=" Then
                ' get final value to calculate
                If txtResults.Text.Length > 0 Then
                    myCalc.Value2 = CDbl(txtResults.Text)
                End If
                myCalc.Status2 = True

                ShowCalculatedValue()

            ElseIf strOper = "+/-" Then
                ' toggle the value of the current result:
                'i.e., 5 -> -5 -> 5 becomes -5 -> 5 -> -5
                Dim isPending As Boolean = myCalc.Status1 And Not myCalc.Status2
                Dim pendingOper As String = myCalc.LastOper
                myCalc.Results = CDbl(txtResults.Text)
                myCalc.Status1 = True ' sets the initial value
                myCalc.Status2 = True ' sets the second value
                myCalc.LastOper = strOper
                ShowCalculatedValue()
                ' The sign is toggled once: a pending operator stays pending for "=", so
                ' "12 + 5 +/- =" shows 7, and with none "=" keeps the value shown.
                If isPending Then myCalc.Status2 = False : myCalc.LastOper = pendingOper Else myCalc.LastOper = ""
            ElseIf strOper = "%" Then
                ' percent only applies after a multiplication
                If myCalc.LastOper = "*" Then
                    myCalc.LastOper = strOper
                    myCalc.Status1 = True
                    myCalc.Status2 = True
                    If txtResults.Text.Length > 0 Then
                        myCalc.Value2 = CDbl(txtResults.Text)
                    End If

                    ShowCalculatedValue()
                End If

            Else
                ' A pending operator with its second entry typed is worked out first, left to
                ' right. For example, "12 + 7 *" shows 19.
                If myCalc.Status1 And Not myCalc.Status2 And Not myCalc.NewEntry Then EnterOperator("=")
                ' get initial value
                If txtResults.Text.Length > 0 Then
                    myCalc.Value1 = CDbl(txtResults.Text)
                End If
                myCalc.Status1 = True
                myCalc.Status2 = False
                myCalc.LastOper = strOper
                myCalc.NewEntry = True
            End If

        End If

    End Sub
    Private Sub ClearCalculator()
        ' clear all the values
        myCalc.LastOper = ""
        myCalc.Value1 = 0
        myCalc.Value2 = 0
        myCalc.Results = 0
        myCalc.Status1 = False
        myCalc.Status2 = False
        myCalc.Temp1 = 0
        myCalc.Temp2 = 0
        txtResults.Text = ""

        btnFinanceClear.Enabled = False
        btnFinanceCopy.Enabled = False
    End Sub
    Private Sub ShowCalculatedValue()

        ' If both operands are not set, the stored Results is still written to the box.
        If myCalc.Status1 = True And myCalc.Status2 = True Then
            If myCalc.LastOper.Length > 0 Then
                Select Case myCalc.LastOper
                    ' + 
                    Case "+"
                        myCalc.Results = myCalc.Value1 + myCalc.Value2

                        ' -
                    Case "-"
                        myCalc.Results = myCalc.Value1 - myCalc.Value2

                    Case "/"
                        ' Double division by zero gives Infinity or NaN instead of an exception.
                        ' That value is shown as text.
                        myCalc.Results = myCalc.Value1 / myCalc.Value2

                    Case "*"
                        myCalc.Results = myCalc.Value1 * myCalc.Value2

                    Case "%"
                        myCalc.Results = myCalc.Value1 * (myCalc.Value2 / 100)

                    Case "+/-"
                        ' swap sign
                        myCalc.Results = myCalc.Results * -1

                    ' For an unknown operator, the display is left as it is.
                    Case Else
                        Exit Sub
                End Select

            End If
        End If

        txtResults.Text = CStr(myCalc.Results)
    End Sub
#End Region

#Region "   Finance "
    Private Sub ClearFinanceResults()

        txtLoanAmt.Text = ""
        txtIntRate.Text = ""
        txtYears.Text = ""
        txtMonths.Text = ""
        txtTotalPymts.Text = ""
        txtTotalInt.Text = ""
        txtPayment.Text = ""
        txtBalance.Text = ""

    End Sub
    Private Sub btnFinanceCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFinanceCalc.Click
        CalculatePayments()
    End Sub
    Private Sub btnFinanceClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFinanceClear.Click
        ClearFinanceResults()
    End Sub
    Private Sub txtYears_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtYears.Leave
        ' Leaving the Years box recalculates, so a missing or bad field is reported as soon as the
        ' user tabs out.
        CalculatePayments()
    End Sub

    Private Sub CalculatePayments()
        ' Calculate the Loan based on the Loan Amount, Interest Rate and Number of Months/Years
        Dim strTemp As String

        ' LOAN AMOUNT
        strTemp = txtLoanAmt.Text.Trim
        If Not IsNumeric(strTemp) Then
            Any.ShowErrorMessage("Please enter the Loan Amount.")
            txtLoanAmt.Select()
            Exit Sub
        End If
        dblLoanAmt = CDbl(strTemp)

        ' reformat the output value
        txtLoanAmt.Text = FormatNumber(dblLoanAmt, 2)

        ' INTEREST RATE
        strTemp = txtIntRate.Text.Trim
        strTemp = Replace(strTemp, "%", "")
        If Not IsNumeric(strTemp) Then
            Any.ShowErrorMessage("Please enter the Annual Interest Rate.")
            txtIntRate.Select()
            Exit Sub
        End If
        ' The rate is entered as a percent, with or without "%". For example, "6.5%" becomes 0.065
        ' here and 0.065 / 12 per month below.
        dblIntAmt = CDbl(strTemp) / 100

        ' reformat the output value
        txtIntRate.Text = FormatPercent(dblIntAmt, 2)

        ' NUMBER YEARS of payments
        strTemp = txtYears.Text.Trim
        ' Zero or fewer years would leave no payments to work out.
        If Not IsNumeric(strTemp) OrElse CDbl(strTemp) <= 0 Then
            Any.ShowErrorMessage("Please enter the number of years for this loan.")
            txtYears.Select()
            Exit Sub
        End If

        ' must be integer value, not decimal
        If CDbl(txtYears.Text) <> Fix(CDbl(txtYears.Text)) Then
            Any.ShowErrorMessage("Please enter a full year value.")
            txtYears.Select()
            Exit Sub
        End If
        intYears = CInt(txtYears.Text)

        ' calculate the TOTAL Payments since the Term Rate already includes years.
        intNumPayments = intYears * 12

        ' Calculate the Monthly Payment amount 
        dblPayment = Pmt(dblIntAmt / 12, intNumPayments, -dblLoanAmt)

        ' Reset the variables that keep track of the total amount of interest and principal paid
        ' They are global variables
        dblLoanAmt = CDbl(txtLoanAmt.Text)
        dblTotPrincipal = 0
        dblTotInterest = 0

        ' calculate amortization of the Loan
        If CalculateAmortization() Then
            txtMonths.Text = CStr(intNumPayments)
            txtTotalPymts.Text = FormatNumber((dblTotPrincipal + dblTotInterest), 2)
            txtTotalInt.Text = FormatNumber(dblTotInterest, 2)
            txtPayment.Text = FormatNumber(dblPayment, 2)
            txtBalance.Text = FormatNumber(0, 2)

            btnFinanceClear.Enabled = True
            btnFinanceCopy.Enabled = True

        Else
            Any.ShowErrorMessage("Unable to calculate loan payments.  Please re-enter the amounts and click 'Calculate' again.")
        End If

    End Sub
    Private Function CalculateAmortization() As Boolean
        ' Populate the amortization array and results
        Dim blnSuccess As Boolean = True
        Dim dblPrevPrincipal, dblPrevIntPayment As Double

        Dim dblRemainingPrincipal As Double
        Dim dblPrincipal As Double
        Dim dblInterest As Double
        Dim i As Long

        ' Rows run 0 to intNumPayments + 1 and columns 0 to 6. Row 0 holds the opening balance,
        ' rows 1 to intNumPayments hold the payments, and the last row holds the totals. For
        ' example, 30 years gives 360 payments and 362 rows.
        Dim strAmortization(intNumPayments + 1, 6) As Object

        Try
            ' Initialize the Remaining Principal and Payment #
            strAmortization(0, 4) = FormatNumber(dblLoanAmt, 2)
            dblRemainingPrincipal = dblLoanAmt

            ' reset the variables that keep track of the total amount of each that is paid
            dblTotPrincipal = 0
            dblTotInterest = 0

            ' reset the total accumulated payments
            Dim dblIntTotal As Double = 0

            ' calculate amortization for each months payment
            For i = 1 To (strAmortization.GetUpperBound(0) - 1)

                ' Make sure to only display two decimal places and truncate any others (this gets rounded off)
                dblPrincipal = Int((PPmt(dblIntAmt / 12, i, intNumPayments, -dblLoanAmt) + 0.005) * 100) / 100   'Principal portion of Payment

                ' Calculate the Interest portion of the payment. Make sure to only display two decimal places 
                ' and truncate any others (this gets rounded off)
                dblInterest = dblPayment - dblPrincipal
                ' Interest is the unrounded payment minus the rounded principal, then rounded the
                ' same way. So the two parts add up to the payment within a cent.
                dblInterest = Int((dblInterest + 0.005) * 100) / 100

                ' adjust amount of remaining principal left to pay 
                dblRemainingPrincipal -= dblPrincipal
                ' adjust if paid off, or on the last payment
                If dblRemainingPrincipal < 0 OrElse i = (strAmortization.GetUpperBound(0) - 1) Then
                    ' adjust the last principal payment amount to bring the monthly payment total to what it was meant to be.
                    dblPrincipal -= (dblRemainingPrincipal * -1)
                    ' set the dblRemainingPrincipal to 0 since it is paid in full
                    dblRemainingPrincipal = 0
                End If
                ' adjust total amount of principal and interest that has been paid 
                dblTotPrincipal += dblPrincipal
                dblTotInterest += dblInterest

                ' accumulate the total of the payments made
                dblIntTotal = dblIntTotal + dblPrincipal + dblInterest

                ' Payment Number & Order
                strAmortization(i, 0) = CStr(i)
                ' Monthly Payment
                strAmortization(i, 1) = FormatNumber(dblPayment, 2)
                ' Payment Principal
                strAmortization(i, 2) = FormatNumber(dblPrincipal, 2)
                ' Payment Interest
                strAmortization(i, 3) = FormatNumber(dblInterest, 2)
                ' Principal Balance Remaining
                strAmortization(i, 4) = FormatNumber(dblRemainingPrincipal, 2)

                ' save for last entry calculations
                If i = (strAmortization.GetUpperBound(0) - 1) Then
                    ' Read back from the formatted cells, so the final payment is built from the
                    ' same two-decimal values that are shown.
                    dblPrevPrincipal = CDbl(strAmortization(i, 2))
                    dblPrevIntPayment = CDbl(strAmortization(i, 3))
                End If

            Next i

            ' Adjust the final Monthly Payment made to what was actually needed, not what was computed.
            strAmortization(i - 1, 1) = FormatNumber(dblPrevPrincipal + dblPrevIntPayment, 2)

            ' set the totals
            strAmortization(i, 0) = "TOTALS:"
            strAmortization(i, 1) = FormatNumber(dblIntTotal, 2)
            strAmortization(i, 2) = FormatNumber(dblTotPrincipal, 2)
            strAmortization(i, 3) = FormatNumber(dblTotInterest, 2)

            ' save the amortization table
            SaveAmortization(strAmortization)

        Catch ex As Exception
            blnSuccess = False

        Finally
            strAmortization = Nothing
        End Try

        Return blnSuccess

    End Function
    Private Sub btnFinanceCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFinanceCopy.Click
        ' Copies whatever strDataValue currently holds. The Loans case of DataValue never assigns
        ' it, so it keeps its last value.
        Any.CopyTextToClipboard(strDataValue)
        Any.ShowInfoMessage("The Amortization information is on the Windows Clipboard. Open another application, such as Word or NotePad and Paste (Ctrl+V) the data into an open document or file.")
    End Sub

#End Region

End Class
