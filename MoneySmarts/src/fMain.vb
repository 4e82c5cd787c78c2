' A Windows Forms screen with four personal-finance calculators: loan payments with an
' amortization schedule, the months needed to pay off a loan, the monthly deposit needed to reach
' a savings goal, and the future value of monthly savings. On load, a license check runs through
' BrameVia.AnyLicense and then either closes the form or calls SetupInterface, which shows the
' panel named in _selectedBtn; the side buttons change that field and call SetupInterface again.
' Each calculator checks its text boxes with IsValidNumber in order and stops at the first bad
' entry. It then computes with the Microsoft.VisualBasic.Financial functions and writes a
' fixed-width text report into the shared _dataValue. The Print and Copy buttons only read
' _dataValue, so they output whichever report was built last.
Imports System.IO

Public Class fMain

    ''' <summary>
    ''' Separator JoinIt uses when it is given an empty delimiter, and the character the report
    ''' builders split their label strings on, so every label string must keep "|" between entries.
    ''' </summary>
    Dim _delim As String = "|"
    ''' <summary>
    ''' Holds the most recent text report from any of the four calculators. Print and every Copy
    ''' button read it, and it is overwritten but never cleared, so switching panels leaves the
    ''' previous report in place.
    ''' </summary>
    Dim _dataValue As String = ""
    ''' <summary>
    ''' Picks the panel that SetupInterface shows. Only "Loans", "Time", "Save" and "Future" match a
    ''' Case; any other value leaves all four panels hidden.
    ''' </summary>
    Dim _selectedBtn As String = "Loans"
    ''' <summary>
    ''' Integer, so assigning _loanNumYears * 12 rounds the result: 2.5 years gives 30 payments, and
    ''' 1.1 years gives 13.2, stored as 13.
    ''' </summary>
    Dim _loanNumPayments As Integer = 0
    ''' <summary>
    ''' Set once by Pmt in CalculatePayments and reused by CalculateAmortization to derive each
    ''' month's interest as payment minus principal.
    ''' </summary>
    Dim _loanPayment As Double = 0.0
    Dim _loanAmount As Double = 0.0
    Dim _loanIntRate As Double = 0.0
    ''' <summary>
    ''' Running totals reset and filled by CalculateAmortization, then read by CalculatePayments and
    ''' SaveAmortization for the summary lines.
    ''' </summary>
    Dim _loanTotPrincipal As Double = 0.0
    Dim _loanTotInterest As Double = 0.0
    Dim _loanNumYears As Double = 0.0

    ''' <summary>
    ''' Inputs and results of the time-to-pay panel; as in every panel, rates are stored as
    ''' fractions, so 6.5% is kept as 0.065.
    ''' </summary>
    Dim _timeMonthlyPymt As Double = 0.0
    Dim _timeLoanAmount As Double = 0.0
    Dim _timeIntRate As Double = 0.0
    Dim _timeNumMonths As Double = 0.0
    Dim _timeNumYears As Double = 0.0

    Dim _saveMonthlyAmt As Double = 0.0
    Dim _saveAmount As Double = 0.0
    Dim _saveIntRate As Double = 0.0
    Dim _saveNumYears As Double = 0.0

    Dim _fvPresentValue As Double = 0.0
    Dim _fvMonthlyAmt As Double = 0.0
    Dim _fvAmount As Double = 0.0
    Dim _fvIntRate As Double = 0.0
    Dim _fvNumYears As Double = 0.0

    ''' <summary>
    ''' Also used as the window title and inside the closing message.
    ''' </summary>
    Dim _licenseAppName As String = "MoneySmarts"
    ''' <summary>
    ''' RunLicenseCheck copies these values into BrameVia.AnyLicense, and it runs that check only
    ''' while this flag is exactly the string "1".
    ''' </summary>
    Dim _licenseEnable As String = "1"
    ''' <summary>
    ''' Passed through CInt to ValidateLicense, so it must always hold a whole number.
    ''' </summary>
    Dim _licenseDays As String = "15"
    Dim _licenseNewInstall As String = "34921"
    Dim _licensePurchaseInfo As String = "To purchase this product, please contact Bluefield Apps online at www.lorvadex.example, or email us at sales@lorvadex.example"
    Dim _licenseSection As String = "VTHost"
    Dim _licenseSectionHidden As String = "Atech Monitor"
    Dim _licenseVariable As String = "{LICENSE-VARIABLE-PLACEHOLDER}"
    Dim _licenseConstant As String = "{LICENSE-CONSTANT-PLACEHOLDER}"
    Dim _licenseKey As String = "{LICENSE-KEY-PLACEHOLDER}"
    ''' <summary>
    ''' Set only by RunLicenseCheck. It adds the evaluation suffix to the title and triggers the
    ''' message in btnClose_Click, and it stays False whenever the check is skipped.
    ''' </summary>
    Dim _isEvalVersion As Boolean = False

    ''' <summary>
    ''' When non-empty, RunLicenseCheck skips validation. ProtectMyRights clears it once the PC date
    ''' passes a fixed cutoff, which turns validation back on.
    ''' </summary>
    Dim _licenseWKey As String = ""

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Runs before the Load event, so any expiry has already cleared _licenseWKey by the time
        ' OpenPage calls RunLicenseCheck.
        ProtectMyRights()
    End Sub

#Region " Public Methods "

    ''' <summary>
    ''' Called from the Load handler. When the check fails, the form closes without any panel being
    ''' set up.
    ''' </summary>
    Public Sub OpenPage()
        If (RunLicenseCheck() = True) Then
            SetupInterface()
        Else
            Me.Close()
        End If
    End Sub

#End Region

#Region " Private Methods "

    'If the _licenseWKey value has not been populated at run-time, this function will not run, but if it has, it will check
    '   whether the User's PC date is past the license date, and if so, clear the key.
    Private Sub ProtectMyRights()
        If (_licenseWKey.Length > 0) Then
            ' The cutoff is an OLE Automation date number, compared with the same kind of Double
            ' that ToOADate returns for today.
            Dim licDate As Double = 39753.0
            Dim todayDate As Double = Date.Today.ToOADate
            ' Strictly later, so the key is still kept on the cutoff day itself.
            If (todayDate > licDate) Then
                _licenseWKey = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True without touching BrameVia.AnyLicense when the flag is not "1" or a key is
    ''' present; otherwise the result of ValidateLicense decides whether the form stays open.
    ''' </summary>
    Private Function RunLicenseCheck() As Boolean
        Dim lic As Boolean = True

        'If the Enable flag if 1 and we don't have a WKey for a perpetual license that has not expired...run the license check
        'Otherwise, don't run it
        If (_licenseEnable = "1" AndAlso _licenseWKey.Length = 0) Then
            ' All five settings are assigned before ValidateLicense is called, and
            ' IsEvaluationVersion is read only after it; keep this order when adding settings.
            BrameVia.AnyLicense.LicenseSection = _licenseSection
            BrameVia.AnyLicense.LicenseVariable = _licenseVariable
            BrameVia.AnyLicense.LicenseConstant = _licenseConstant
            BrameVia.AnyLicense.LicenseSectionHidden = _licenseSectionHidden
            BrameVia.AnyLicense.LicenseNewInstall = _licenseNewInstall

            ' _licenseDays goes through CInt here, so a non-numeric value would throw out of the
            ' Load handler.
            lic = BrameVia.AnyLicense.ValidateLicense(_licenseKey, CInt(_licenseDays), _licenseAppName, _licensePurchaseInfo)

            _isEvalVersion = BrameVia.AnyLicense.IsEvaluationVersion
        End If

        Return lic
    End Function

    ''' <summary>
    ''' Hides all four panels, then shows and resets only the selected one, so every switch clears
    ''' that panel's inputs and results; _dataValue is left untouched.
    ''' </summary>
    Private Sub SetupInterface()
        Me.pnLoans.Visible = False
        Me.pnTime.Visible = False
        Me.pnSave.Visible = False
        Me.pnFutureValue.Visible = False

        ' The title is rebuilt from the plain name each time, so the evaluation suffix is never
        ' appended twice.
        Dim nowText As String = _licenseAppName
        If _isEvalVersion = True Then
            nowText = nowText & " - Evaluation Version"
        End If
        Me.Text = nowText

        ' Each branch clears its panel, places it at the same spot (top 50, left 147) above the
        ' others and puts focus in its first input box.
        Select Case _selectedBtn
            Case "Loans"
                Call ClearLoanResults()
                With Me.pnLoans
                    .Visible = True
                    .Top = 50
                    .Left = 147
                    .BringToFront()
                End With
                Me.txtLoanAmt.Select()
            Case "Time"
                Call ClearTimeResults()
                With Me.pnTime
                    .Visible = True
                    .Top = 50
                    .Left = 147
                    .BringToFront()
                End With
                Me.txtTimeAmount.Select()
            Case "Save"
                Call ClearSaveResults()
                With Me.pnSave
                    .Visible = True
                    .Top = 50
                    .Left = 147
                    .BringToFront()
                End With
                Me.txtSaveAmount.Select()
            Case "Future"
                Call ClearFutureResults()
                With Me.pnFutureValue
                    .Visible = True
                    .Top = 50
                    .Left = 147
                    .BringToFront()
                End With
                Me.txtFVPresentValue.Select()
        End Select

        ' Raised last so the Help and About buttons stay above the panel that was just brought to
        ' the front.
        Me.btnHelp.BringToFront()
        Me.btnAbout.BringToFront()
    End Sub

    ''' <summary>
    ''' messageType is compared case-insensitively; only "error" gets the error icon and title, and
    ''' any other value is shown as information.
    ''' </summary>
    Private Sub ShowMessage(ByVal message As String, ByVal messageType As String)
        ' Static, so the value survives between calls for the life of this form instance.
        Static lastMessageDisplayed As String
        'don't show the same message over and over again...
        If (lastMessageDisplayed <> message) Then
            If (messageType.ToLower = "error") Then
                MessageBox.Show(message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show(message, "More Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            lastMessageDisplayed = message
        Else
            lastMessageDisplayed = ""
        End If
    End Sub

    ''' <summary>
    ''' Returns the values joined by strDelimiter, or by _delim when strDelimiter is empty; for
    ''' example, {"a","b"} with "" gives "a|b". Any exception is swallowed and yields "".
    ''' </summary>
    Private Function JoinIt(ByVal valuesToJoin() As String, ByVal strDelimiter As String) As String
        Dim strData As String = ""
        Try
            If (strDelimiter.Length = 0) Then
                strDelimiter = _delim
            End If

            strData = Join(valuesToJoin, strDelimiter)
        Catch ex As Exception

        End Try

        Return strData
    End Function

    ''' <summary>
    ''' Returns the whole file as one string. If opening or reading throws, it shows the exception
    ''' text and returns "".
    ''' </summary>
    Private Function ReadTextFromFile(ByVal filePath As String) As String
        Dim strContents As String = ""

        Try
            Dim reader As New StreamReader(filePath)
            strContents = reader.ReadToEnd()
            reader.Close()
            reader.Dispose()
        Catch ex As Exception
            Call ShowMessage("ReadTextFromFile() Failed!" & vbNewLine & ex.ToString, "error")
            strContents = ""
        End Try

        Return strContents
    End Function

    ''' <summary>
    ''' Trims the entry, requires IsNumeric, then checks the sign: strictly above zero when
    ''' mustBeGreaterThanZero is True, zero or above otherwise. " 5 " passes, "0" passes only with
    ''' False, and "-1" or "abc" always fail; a conversion exception returns False.
    ''' </summary>
    Private Function IsValidNumber(ByVal userEntry As String, ByVal mustBeGreaterThanZero As Boolean) As Boolean
        Dim bClear As Boolean = False

        Try
            userEntry = userEntry.Trim
            ' Text that a calculator reformatted itself, such as 1,000.00 or a rate with its %
            ' removed, passes through here again on the next calculation.
            If (Len(userEntry) > 0 AndAlso IsNumeric(userEntry)) Then
                If (mustBeGreaterThanZero = True) Then
                    If (CDbl(userEntry) > 0) Then
                        bClear = True
                    End If
                Else
                    If (CDbl(userEntry) >= 0) Then
                        bClear = True
                    End If
                End If
            End If
        Catch ex As Exception
            bClear = False
        End Try

        Return bClear
    End Function
#End Region

#Region " Form Management Operations "

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Only evaluation runs show the closing message; in every case the form then closes.
        If (_isEvalVersion = True) Then
            BrameVia.Any.ShowInfoMessage("Thank you for evaluating " & _licenseAppName & ". Visit us online at www.LorvaDex.example to purchase " & _licenseAppName & ", or to try our other Bluefield Apps products. " & vbCrLf & vbCrLf & "Bluefield Apps... Less IS More!")
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each side button only records its panel name and redraws; these strings must match the Case
    ''' labels in SetupInterface.
    ''' </summary>
    Private Sub btnLoans_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoans.Click
        _selectedBtn = "Loans"
        SetupInterface()
    End Sub

    Private Sub btnTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTime.Click
        _selectedBtn = "Time"
        SetupInterface()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        _selectedBtn = "Save"
        SetupInterface()
    End Sub

    Private Sub btnFutureValue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFutureValue.Click
        _selectedBtn = "Future"
        SetupInterface()
    End Sub

    ''' <summary>
    ''' Courier New is fixed-width, so the space-padded report columns line up on paper. Nothing is
    ''' printed until some calculator has built a report, and the font is disposed after the print
    ''' call returns.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        If (_dataValue.Length > 0) Then
            Dim prFont As New Font("Courier New", 9, FontStyle.Regular)
            GalteFen.AnyPrint.PrintText(_dataValue, True, prFont, False)
            prFont.Dispose()
        End If
    End Sub

    Private Sub btnAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbout.Click
        Dim frm As New fAbout
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' Help.txt is looked up in the process's current directory. When it is missing the button
        ' does nothing; otherwise its text goes through the same print routine with no font given.
        Dim helpPath As String = Environment.CurrentDirectory & "\Help.txt"
        If (IO.File.Exists(helpPath) = True) Then
            Dim txtHelp As String = ReadTextFromFile(helpPath)
            GalteFen.AnyPrint.PrintText(txtHelp, True, Nothing, False)
        End If
    End Sub

#End Region

#Region " Loan Operations "

    ''' <summary>
    ''' Starts the license check and the first panel setup through OpenPage.
    ''' </summary>
    Private Sub fMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        OpenPage()
    End Sub

    ''' <summary>
    ''' Disables and greys the Clear and Copy buttons until the next successful calculation
    ''' re-enables them and turns them black.
    ''' </summary>
    Private Sub ClearLoanResults()
        Me.txtLoanAmt.Text = ""
        Me.txtIntRate.Text = ""
        Me.txtYears.Text = ""
        Me.txtMonths.Text = ""
        Me.txtTotalPymts.Text = ""
        Me.txtTotalInt.Text = ""
        Me.txtPayment.Text = ""
        Me.txtBalance.Text = ""
        Me.btnLoanClear.Enabled = False
        Me.btnLoanCopy.Enabled = False
        Me.btnLoanClear.BackColor = Color.Gray
        Me.btnLoanCopy.BackColor = Color.Gray
    End Sub

    Private Sub btnLoanCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoanCalc.Click
        Call CalculatePayments()
    End Sub

    Private Sub btnLoanClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoanClear.Click
        Call ClearLoanResults()
    End Sub

    ''' <summary>
    ''' Leaving the years box recalculates without a click, so a missing field raises its error
    ''' message at that point.
    ''' </summary>
    Private Sub txtYears_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtYears.Leave
        Call CalculatePayments()
    End Sub

    ''' <summary>
    ''' Copies _dataValue as it stands, which is the last report built by any of the calculators.
    ''' </summary>
    Private Sub btnFinanceCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoanCopy.Click
        Clipboard.SetText(_dataValue)
        Call ShowMessage("The Amortization information is on the Windows Clipboard. Open another application, such as Word or NotePad and Paste (Ctrl+V) the data into an open document or file.", "info")
    End Sub

    ''' <summary>
    ''' Checks amount, rate and years in that order and stops at the first failure, with focus on
    ''' that box. Each accepted value is written back formatted, which shows the user how it was
    ''' read.
    ''' </summary>
    Private Sub CalculatePayments()
        Dim strAmount As String = txtLoanAmt.Text.Trim()
        If (IsValidNumber(strAmount, True) = False) Then
            Call ShowMessage("Please enter the Loan Amount.", "error")
            Me.txtLoanAmt.Select()
            Return
        End If
        ' Implicit String-to-Double conversion, which works only because IsValidNumber has just
        ' confirmed the text is numeric.
        _loanAmount = strAmount
        txtLoanAmt.Text = FormatNumber(_loanAmount, 2)

        strAmount = txtIntRate.Text.Trim
        ' A % sign is stripped, so "6.5%" and "6.5" both become 6.5; dividing by 100 gives 0.065,
        ' which is shown back as 6.50%.
        strAmount = Replace(strAmount, "%", "")
        If (IsValidNumber(strAmount, True) = False) Then
            Call ShowMessage("Please enter the Annual Interest Rate.", "error")
            Me.txtIntRate.Select()
            Return
        End If
        _loanIntRate = strAmount
        _loanIntRate /= 100
        Me.txtIntRate.Text = FormatPercent(_loanIntRate, 2)

        strAmount = txtYears.Text.Trim
        ' A term that rounds to no payments is refused too.
        If (IsValidNumber(strAmount, True) = False OrElse CInt(CDbl(strAmount) * 12) = 0) Then
            Call ShowMessage("Please enter the number of years for this loan.", "error")
            Me.txtYears.Select()
            Return
        End If
        ' Years are read straight from the text box and, unlike amount and rate, are not written
        ' back formatted.
        _loanNumYears = txtYears.Text
        _loanNumPayments = _loanNumYears * 12

        ' The amount is passed as a negative value so the payment comes back positive, and the
        ' rate is monthly. Example: 1,000 at 12% over 1 year uses 0.01 and 12 periods and gives
        ' about 88.85.
        _loanPayment = Microsoft.VisualBasic.Financial.Pmt(_loanIntRate / 12, _loanNumPayments, -(_loanAmount), 0, Microsoft.VisualBasic.DueDate.EndOfPeriod)
        ' Reads back the formatted text, so the schedule starts from the amount rounded to cents,
        ' while the payment above used the entry as typed.
        _loanAmount = txtLoanAmt.Text

        _loanTotPrincipal = 0.0
        _loanTotInterest = 0.0

        ' On success, the schedule has also been turned into the report in _dataValue. The totals
        ' shown below therefore come from the rounded schedule, not from payment times months.
        Dim calcOK As Boolean = CalculateAmortization()
        If (calcOK = True) Then
            txtMonths.Text = _loanNumPayments
            txtTotalPymts.Text = FormatNumber(_loanTotPrincipal + _loanTotInterest, 2)
            txtTotalInt.Text = FormatNumber(_loanTotInterest, 2)
            txtPayment.Text = FormatNumber(_loanPayment, 2)
            ' This always shows 0.00, because the schedule forces the final balance to zero.
            txtBalance.Text = FormatNumber(0, 2)
            Me.btnLoanClear.Enabled = True
            Me.btnLoanCopy.Enabled = True
            Me.btnLoanClear.BackColor = Color.Black
            Me.btnLoanCopy.BackColor = Color.Black
        Else
            Call ShowMessage("Unable to calculate loan payments.  Please re-enter the amounts and click 'Calculate' again.", "error")
        End If
    End Sub

    ''' <summary>
    ''' Builds an in-memory schedule, fills the running totals and hands the schedule to
    ''' SaveAmortization. It returns False only when an exception occurs while building; errors
    ''' inside SaveAmortization are reported there and still return True.
    ''' </summary>
    Private Function CalculateAmortization() As Boolean
        Dim success As Boolean = True
        Dim curPrincipal, allPrincipal, allInterest, sumTotal As Double
        Dim lastPrincipal, lastInterest As Double
        ' The first dimension's upper bound is _loanNumPayments + 1: row 0 holds the opening
        ' balance, rows 1 to N the payments, and row N+1 the totals, so 12 payments use rows 0 to
        ' 13. Only columns 0 to 4 are ever filled.
        Dim amortAry(_loanNumPayments + 1, 6) As Object
        Try
            amortAry(0, 4) = FormatNumber(_loanAmount, 2)
            curPrincipal = _loanAmount
            _loanTotPrincipal = 0.0
            _loanTotInterest = 0.0
            sumTotal = 0.0

            'Leave room for the row of 'totals' by not looping to the # of 'periods', 
            '   but 1 less, ', i.e., _loanNumPayments
            Dim curMonth As Long
            ' Runs curMonth from 1 to N. After Next, curMonth is N + 1, and the code after the
            ' loop relies on that to address the last payment row (curMonth - 1) and the totals
            ' row (curMonth).
            For curMonth = 1 To amortAry.GetUpperBound(0) - 1
                'Py = principal amount for the current payment.
                allPrincipal = Microsoft.VisualBasic.Financial.PPmt(_loanIntRate / 12, curMonth, _loanNumPayments, -(_loanAmount), 0, Microsoft.VisualBasic.DueDate.EndOfPeriod)
                ' Rounds to cents, half up for positive values: 78.849 becomes Int(7885.4) / 100 =
                ' 78.85.
                allPrincipal = Int((allPrincipal + 0.005) * 100) / 100
                ' Interest is what remains of the unrounded payment after the rounded principal,
                ' and it is rounded the same way; in month 1 of the example that is 10.00.
                allInterest = _loanPayment - allPrincipal
                allInterest = Int((allInterest + 0.005) * 100) / 100

                'Apply the principal to the ending balance
                curPrincipal = curPrincipal - allPrincipal

                'Do some 'correcting' for those pesky fractions of pennies...
                If (curPrincipal < 0 OrElse curMonth = amortAry.GetUpperBound(0) - 1) Then
                    'Then the last Principal payment is just the ending balance
                    allPrincipal = allPrincipal - (curPrincipal * -1)
                    curPrincipal = 0
                End If

                _loanTotPrincipal = _loanTotPrincipal + allPrincipal
                _loanTotInterest = _loanTotInterest + allInterest
                ' sumTotal ends up equal to total principal plus total interest and fills the
                ' Payment column of the totals row.
                sumTotal = sumTotal + allPrincipal + allInterest
                ' Cells are stored as formatted strings, because SaveAmortization measures their
                ' lengths to size the columns.
                amortAry(curMonth, 0) = CStr(curMonth)
                amortAry(curMonth, 1) = FormatNumber(_loanPayment, 2)
                amortAry(curMonth, 2) = FormatNumber(allPrincipal, 2)
                amortAry(curMonth, 3) = FormatNumber(allInterest, 2)
                amortAry(curMonth, 4) = FormatNumber(curPrincipal, 2)

                'Store the values of the last row of the amortization schedule for manual manipulation/correcting...
                If (curMonth = amortAry.GetUpperBound(0) - 1) Then
                    lastPrincipal = CDbl(amortAry(curMonth, 2))
                    lastInterest = CDbl(amortAry(curMonth, 3))
                End If
            Next
            ' Replaces the last row's payment with its corrected principal plus interest, so the
            ' final payment is the only one that can differ from the regular one.
            amortAry(curMonth - 1, 1) = FormatNumber(lastPrincipal + lastInterest, 2)

            ' The totals row fills columns 0 to 3; its balance cell stays empty and prints as
            ' blanks.
            amortAry(curMonth, 0) = "TOTALS:"
            amortAry(curMonth, 1) = FormatNumber(sumTotal, 2)
            amortAry(curMonth, 2) = FormatNumber(_loanTotPrincipal, 2)
            amortAry(curMonth, 3) = FormatNumber(_loanTotInterest, 2)
            SaveAmortization(amortAry)
        Catch ex As Exception
            success = False
        Finally
            ' Runs on both paths; afterwards the schedule exists only as text in _dataValue.
            Erase amortAry
        End Try

        Return success
    End Function

    ''' <summary>
    ''' Turns the schedule into a fixed-width report: a centred title, a summary block, a framed
    ''' header, one line per row, and the totals row between lines of "=". Only as many columns as
    ''' there are column labels are printed. Exceptions show their text and leave _dataValue
    ''' unchanged.
    ''' </summary>
    Private Sub SaveAmortization(ByRef dAry(,) As Object)
        Dim fValue, dashLine, rowValue As String
        Dim rowPad As Integer
        Dim iRow, iCol As Long
        Dim loanData() As String
        Dim colSize() As Integer
        Try
            'Top report stuff
            Dim labels As String = "         Loan Amount: |Annual Interest Rate: |     Number of Years: |       Term (Months): |      Total Payments: |      Total Interest: |     Monthly Payment: |      Ending Balance: "
            loanData = labels.Split(_delim)
            loanData(0) = loanData(0) & txtLoanAmt.Text
            loanData(1) = loanData(1) & txtIntRate.Text
            loanData(2) = loanData(2) & txtYears.Text
            loanData(3) = loanData(3) & _loanNumPayments
            loanData(4) = loanData(4) & FormatNumber(_loanTotPrincipal + _loanTotInterest, 2)
            loanData(5) = loanData(5) & FormatNumber(_loanTotInterest, 2)
            loanData(6) = loanData(6) & FormatNumber(_loanPayment, 2)
            loanData(7) = loanData(7) & FormatNumber(0, 2)

            'Set up my string to print
            fValue = JoinIt(loanData, ControlChars.NewLine)
            ' Centres the title around column 30: the 21-character title halved is 10.5, and Space
            ' rounds 30 - 10.5 = 19.5 to 20.
            fValue = Space(30 - (Len("Amortization Schedule") / 2)) & "Amortization Schedule" & vbNewLine & vbNewLine & fValue & vbNewLine

            'dynamically size the monthly data on the report
            Dim colLabels As String = "#|Payment|Principal|Interest|Loan Balance"
            ' loanData is reused from here on for the five column labels.
            loanData = colLabels.Split(_delim)
            ReDim colSize(loanData.GetUpperBound(0))
            'Set the initial SUB array col width values to the label lengths
            For iCol = 0 To colSize.GetUpperBound(0)
                If (loanData(iCol).Length > colSize(iCol)) Then
                    colSize(iCol) = loanData(iCol).Length
                End If
            Next

            'now, increase the col width sizes based on the Principal longest values
            For iCol = 0 To UBound(colSize)
                For iRow = 0 To UBound(dAry)
                    If (dAry(iRow, iCol) IsNot Nothing) Then
                        If (dAry(iRow, iCol).ToString().Length > colSize(iCol)) Then
                            colSize(iCol) = Len(CStr(dAry(iRow, iCol)))
                        End If
                    End If
                Next
            Next

            'Finally, increase each column by 4 spaces to give a slight margin now that we are starting to put the report together...
            For iCol = 0 To colSize.GetUpperBound(0)
                colSize(iCol) += 4
            Next

            'Create the header
            rowValue = ""
            For iCol = 0 To loanData.GetUpperBound(0)
                rowPad = colSize(iCol) - loanData(iCol).Length
                ' The "#" column is left-aligned with padding after it; the money columns are
                ' right-aligned with padding before.
                If (iCol = 0) Then
                    rowValue += loanData(iCol) & Space(rowPad)
                Else
                    rowValue += Space(rowPad) & loanData(iCol)
                End If
            Next

            'Create the under-line for the report under the header
            dashLine = Space(rowValue.Length + 1)
            dashLine = dashLine.Replace(" ", "-")
            fValue &= dashLine & vbNewLine
            fValue &= rowValue & vbNewLine
            fValue &= dashLine & vbNewLine

            ' A line of "=" of the same length frames the totals row.
            dashLine = dashLine.Replace("-", "=")
            'Ok let's start building sub dark borders...
            For iRow = 0 To dAry.GetUpperBound(0)
                rowValue = ""
                For iCol = 0 To colSize.GetUpperBound(0)
                    ' Cells that were never filled become blanks of the column width, so later
                    ' columns keep their positions.
                    If dAry(iRow, iCol) IsNot Nothing Then
                        rowPad = colSize(iCol) - dAry(iRow, iCol).ToString.Length
                        If (iCol = 0) Then
                            rowValue += dAry(iRow, iCol).ToString & Space(rowPad)
                        Else
                            rowValue += Space(rowPad) & dAry(iRow, iCol).ToString
                        End If
                    Else
                        rowValue += Space(colSize(iCol))
                    End If
                Next

                'Create the bottom border
                If (iRow < dAry.GetUpperBound(0)) Then
                    fValue &= rowValue & vbNewLine
                Else
                    fValue &= dashLine & vbNewLine
                    fValue &= rowValue & vbNewLine
                    fValue &= dashLine & vbNewLine
                End If
            Next

            _dataValue = fValue
        Catch ex As Exception
            Call ShowMessage(ex.ToString, "error")
        Finally
            Erase loanData
            Erase colSize
        End Try

    End Sub
#End Region

#Region " Time To Pay Operations "

    ''' <summary>
    ''' Same reset as for the loan panel: clears the inputs and results and greys out Clear and Copy
    ''' until the next successful calculation.
    ''' </summary>
    Private Sub ClearTimeResults()
        Me.txtTimeAmount.Text = ""
        Me.txtTimeIntRate.Text = ""
        Me.txtTimeMonthPymt.Text = ""
        Me.txtTimeMonths.Text = ""
        Me.txtTimeYears.Text = ""
        Me.btnTimeClear.Enabled = False
        Me.btnTimeCopy.Enabled = False
        Me.btnTimeClear.BackColor = Color.Gray
        Me.btnTimeCopy.BackColor = Color.Gray
    End Sub

    Private Sub btnTimeCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTimeCalc.Click
        Call CalculateTimeToPay()
    End Sub

    Private Sub btnTimeClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTimeClear.Click
        Call ClearTimeResults()
    End Sub

    ''' <summary>
    ''' Leaving the monthly payment box recalculates without a click.
    ''' </summary>
    Private Sub txtTimeMonthPymt_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTimeMonthPymt.Leave
        Call CalculateTimeToPay()
    End Sub

    Private Sub btnTimeCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTimeCopy.Click
        Clipboard.SetText(_dataValue)
        Call ShowMessage("The Time To Pay information is on the Windows Clipboard. Open another application, such as Word or NotePad and Paste (Ctrl+V) the data into an open document or file.", "info")
    End Sub

    ''' <summary>
    ''' Checks amount, rate and payment in order and stops at the first failure. NPer then gives the
    ''' number of months, which is shown rounded and also in years, and SaveTimeToPay builds the
    ''' report. Any exception shows its text followed by the retry prompt.
    ''' </summary>
    Private Sub CalculateTimeToPay()
        Dim strAmount As String = ""
        Try
            strAmount = txtTimeAmount.Text.Trim()
            If (IsValidNumber(strAmount, True) = False) Then
                Call ShowMessage("Please enter the Loan Amount.", "error")
                Me.txtTimeAmount.Select()
                Return
            End If
            _timeLoanAmount = strAmount
            txtTimeAmount.Text = FormatNumber(_timeLoanAmount, 2)

            strAmount = txtTimeIntRate.Text.Trim
            strAmount = Replace(strAmount, "%", "")
            If (IsValidNumber(strAmount, True) = False) Then
                Call ShowMessage("Please enter the Annual Interest Rate.", "error")
                Me.txtTimeIntRate.Select()
                Return
            End If
            _timeIntRate = strAmount
            _timeIntRate /= 100
            Me.txtTimeIntRate.Text = FormatPercent(_timeIntRate, 2)

            strAmount = txtTimeMonthPymt.Text.Trim
            If (IsValidNumber(strAmount, True) = False) Then
                Call ShowMessage("Please enter the Monthly Payment Amount.", "error")
                Me.txtTimeMonthPymt.Select()
                Return
            End If
            _timeMonthlyPymt = strAmount
            txtTimeMonthPymt.Text = FormatNumber(_timeMonthlyPymt, 2)

            ' The payment is passed as a negative value and the loan amount as a positive one.
            ' Example: 1,000 at 12% paying 88.85 a month gives about 12 months.
            _timeNumMonths = Microsoft.VisualBasic.Financial.NPer(_timeIntRate / 12, -(_timeMonthlyPymt), _timeLoanAmount, 0, Microsoft.VisualBasic.DueDate.EndOfPeriod)

            ' A negative result is flipped, so only the magnitude is shown.
            If (_timeNumMonths < 0) Then _timeNumMonths *= -1
            ' Whole numbers are shown without decimals and others with two: 12 shows as "12", and
            ' 12.4 as "12.40".
            If ((_timeNumMonths Mod 1) = 0) Then
                strAmount = (FormatNumber(_timeNumMonths, 0)).ToString
            Else
                strAmount = (FormatNumber(_timeNumMonths, 2)).ToString
            End If

            txtTimeMonths.Text = strAmount

            ' Years are computed from the unrounded months: 18 months gives 1.50.
            _timeNumYears = (_timeNumMonths / 12)
            If ((_timeNumYears Mod 1) = 0) Then
                strAmount = (FormatNumber(_timeNumYears, 0)).ToString
            Else
                strAmount = (FormatNumber(_timeNumYears, 2)).ToString
            End If

            txtTimeYears.Text = strAmount
            Me.btnTimeClear.Enabled = True
            Me.btnTimeCopy.Enabled = True
            Me.btnTimeClear.BackColor = Color.Black
            Me.btnTimeCopy.BackColor = Color.Black

            SaveTimeToPay()
        Catch ex As Exception
            Call ShowMessage(ex.ToString & "Unable to calculate number of months.  Please re-enter the amounts and click 'Calculate' again.", "error")
        End Try
    End Sub

    ''' <summary>
    ''' Builds a boxed text report: a dashed title banner, aligned label and value lines, and a
    ''' closing line of "=". Values come from the already formatted text boxes.
    ''' </summary>
    Private Sub SaveTimeToPay()
        ' The padding width comes from the amount's text plus 4. PadLeft never truncates, so a
        ' longer value simply sticks out to the right.
        Dim maxLen As Integer = txtTimeAmount.Text.Length + 4
        Dim fValue As String
        Dim dashLine As String
        Dim loanData() As String
        Try
            ' The banner lines are exactly as long as the title.
            dashLine = StrDup("<<< Number Of Months To Pay Off A Loan >>>".Length, "-")

            Dim labels As String = "          Loan Amount:| Annual Interest Rate:|      Monthly Payment:|     Number of Months:|    = Number of Years:"
            loanData = labels.Split(_delim)
            loanData(0) = loanData(0) & txtTimeAmount.Text.PadLeft(maxLen)
            loanData(1) = loanData(1) & txtTimeIntRate.Text.PadLeft(maxLen)
            loanData(2) = loanData(2) & txtTimeMonthPymt.Text.PadLeft(maxLen)
            loanData(3) = loanData(3) & txtTimeMonths.Text.PadLeft(maxLen)
            loanData(4) = loanData(4) & txtTimeYears.Text.PadLeft(maxLen)

            fValue = JoinIt(loanData, ControlChars.NewLine)
            fValue = dashLine & ControlChars.NewLine & "<<< Number Of Months To Pay Off A Loan >>>" & ControlChars.NewLine & dashLine & ControlChars.NewLine & ControlChars.NewLine & fValue & ControlChars.NewLine & ControlChars.NewLine
            dashLine = dashLine.Replace("-", "=")
            fValue = fValue & dashLine & ControlChars.NewLine

            _dataValue = fValue
        Catch ex As Exception
            Call ShowMessage(ex.ToString, "error")
        Finally
            Erase loanData
        End Try
    End Sub
#End Region

#Region " Accumulate To A Goal Operations "

    ''' <summary>
    ''' Same reset pattern for the savings-goal panel.
    ''' </summary>
    Private Sub ClearSaveResults()
        Me.txtSaveAmount.Text = ""
        Me.txtSaveIntRate.Text = ""
        Me.txtSaveYears.Text = ""
        Me.txtSaveMonthlyAmt.Text = ""
        Me.btnSaveClear.Enabled = False
        Me.btnSaveCopy.Enabled = False
        Me.btnSaveClear.BackColor = Color.Gray
        Me.btnSaveCopy.BackColor = Color.Gray
    End Sub

    Private Sub btnSaveCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveCalc.Click
        Call CalculateSavingsGoal()
    End Sub

    Private Sub btnSaveClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveClear.Click
        Call ClearSaveResults()
    End Sub

    ''' <summary>
    ''' Leaving the years box recalculates without a click.
    ''' </summary>
    Private Sub txtSaveYears_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSaveYears.Leave
        Call CalculateSavingsGoal()
    End Sub

    Private Sub btnSaveCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveCopy.Click
        Clipboard.SetText(_dataValue)
        Call ShowMessage("The Savings Goal information is on the Windows Clipboard. Open another application, such as Word or NotePad and Paste (Ctrl+V) the data into an open document or file.", "info")
    End Sub

    ''' <summary>
    ''' Checks goal, rate and years in order and stops at the first failure, then computes the
    ''' monthly deposit and builds the report through SaveSavingsGoal. Any exception shows its text
    ''' followed by the retry prompt.
    ''' </summary>
    Private Sub CalculateSavingsGoal()
        Dim strAmount As String = ""
        Try
            strAmount = txtSaveAmount.Text.Trim()
            If (IsValidNumber(strAmount, True) = False) Then
                Call ShowMessage("Please enter the Goal Amount.", "error")
                Me.txtSaveAmount.Select()
                Return
            End If
            _saveAmount = strAmount
            txtSaveAmount.Text = FormatNumber(_saveAmount, 2)

            strAmount = txtSaveIntRate.Text.Trim
            strAmount = Replace(strAmount, "%", "")
            If (IsValidNumber(strAmount, True) = False) Then
                Call ShowMessage("Please enter the Annual Interest Rate.", "error")
                Me.txtSaveIntRate.Select()
                Return
            End If
            _saveIntRate = strAmount
            _saveIntRate /= 100
            Me.txtSaveIntRate.Text = FormatPercent(_saveIntRate, 2)

            strAmount = txtSaveYears.Text.Trim()
            If (IsValidNumber(strAmount, True) = False) Then
                Call ShowMessage("Please enter the number of years to save.", "error")
                Me.txtSaveYears.Select()
                Return
            End If
            _saveNumYears = strAmount
            txtSaveYears.Text = FormatNumber(_saveNumYears, 2)

            ' With a present value of 0 and the goal as the future value, Pmt gives the monthly
            ' deposit as a negative outflow. Example: 1,000 in 1 year at 12% needs about 78.85 a
            ' month.
            _saveMonthlyAmt = Microsoft.VisualBasic.Financial.Pmt(_saveIntRate / 12, _saveNumYears * 12, 0, _saveAmount)
            ' Flipped so the deposit is shown as a positive amount.
            If (_saveMonthlyAmt < 0) Then _saveMonthlyAmt *= -1
            txtSaveMonthlyAmt.Text = FormatNumber(_saveMonthlyAmt, 2).ToString

            Me.btnSaveClear.Enabled = True
            Me.btnSaveCopy.Enabled = True
            Me.btnSaveClear.BackColor = Color.Black
            Me.btnSaveCopy.BackColor = Color.Black

            SaveSavingsGoal()
        Catch ex As Exception
            Call ShowMessage(ex.ToString & "Unable to calculate monthly amount.  Please re-enter the amounts and click 'Calculate' again.", "error")
        End Try
    End Sub

    ''' <summary>
    ''' Same banner layout as SaveTimeToPay with four lines, padded to the goal amount's width plus
    ''' 4.
    ''' </summary>
    Private Sub SaveSavingsGoal()
        Dim maxLen As Integer = txtSaveAmount.Text.Length + 4
        Dim fValue As String
        Dim dashLine As String
        Dim loanData() As String
        Try
            dashLine = StrDup("<<<   Monthly Savings To Reach A Goal   >>>".Length, "-")

            Dim labels As String = "             Goal Amount:|    Annual Interest Rate:| Number Of Years To Save:|   Monthly Amount Needed:"
            loanData = labels.Split(_delim)
            loanData(0) = loanData(0) & txtSaveAmount.Text.PadLeft(maxLen)
            loanData(1) = loanData(1) & txtSaveIntRate.Text.PadLeft(maxLen)
            loanData(2) = loanData(2) & txtSaveYears.Text.PadLeft(maxLen)
            loanData(3) = loanData(3) & txtSaveMonthlyAmt.Text.PadLeft(maxLen)

            fValue = JoinIt(loanData, ControlChars.NewLine)
            fValue = dashLine & ControlChars.NewLine & "<<<   Monthly Savings To Reach A Goal   >>>" & ControlChars.NewLine & dashLine & ControlChars.NewLine & ControlChars.NewLine & fValue & ControlChars.NewLine & ControlChars.NewLine
            dashLine = dashLine.Replace("-", "=")
            fValue = fValue & dashLine & ControlChars.NewLine

            _dataValue = fValue
        Catch ex As Exception
            Call ShowMessage(ex.ToString, "error")
        Finally
            Erase loanData
        End Try
    End Sub
#End Region

#Region " Future Value of Money Operations "

    Private Sub ClearFutureResults()
        Me.txtFVPresentValue.Text = ""
        Me.txtFVIntRate.Text = ""
        Me.txtFVYears.Text = ""
        Me.txtFVMonthlyAmt.Text = ""
        Me.txtFVAmount.Text = ""
        Me.btnFVClear.Enabled = False
        Me.btnFVCopy.Enabled = False
        Me.btnFVClear.BackColor = Color.Gray
        Me.btnFVCopy.BackColor = Color.Gray
    End Sub

    Private Sub btnFVCalculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFVCalculate.Click
        Call CalculateFutureValue()
    End Sub

    Private Sub btnFVClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFVClear.Click
        Call ClearFutureResults()
    End Sub

    ''' <summary>
    ''' Leaving the monthly amount box recalculates without a click.
    ''' </summary>
    Private Sub txtFVMonthlyAmt_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFVMonthlyAmt.Leave
        Call CalculateFutureValue()
    End Sub

    Private Sub btnFVCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFVCopy.Click
        Clipboard.SetText(_dataValue)
        Call ShowMessage("The Future Value information is on the Windows Clipboard. Open another application, such as Word or NotePad and Paste (Ctrl+V) the data into an open document or file.", "info")
    End Sub


    ''' <summary>
    ''' The present value may be zero, since it is the only input checked with mustBeGreaterThanZero
    ''' False; the other three inputs must be above zero. The result is written by
    ''' SaveFutureValueInfo.
    ''' </summary>
    Private Sub CalculateFutureValue()
        Dim strAmount As String = ""
        Try
            strAmount = txtFVPresentValue.Text.Trim()
            If (IsValidNumber(strAmount, False) = False) Then
                Call ShowMessage("Please enter the Present Value Amount.", "error")
                Me.txtFVPresentValue.Select()
                Return
            End If
            _fvPresentValue = strAmount
            txtFVPresentValue.Text = FormatNumber(_fvPresentValue, 2)

            strAmount = txtFVIntRate.Text.Trim
            strAmount = Replace(strAmount, "%", "")
            If (IsValidNumber(strAmount, True) = False) Then
                Call ShowMessage("Please enter the Annual Interest Rate.", "error")
                Me.txtFVIntRate.Select()
                Return
            End If
            _fvIntRate = strAmount
            _fvIntRate /= 100
            Me.txtFVIntRate.Text = FormatPercent(_fvIntRate, 2)

            strAmount = txtFVYears.Text.Trim()
            If (IsValidNumber(strAmount, True) = False) Then
                Call ShowMessage("Please enter the number of years to save.", "error")
                Me.txtFVYears.Select()
                Return
            End If
            _fvNumYears = strAmount
            txtFVYears.Text = FormatNumber(_fvNumYears, 2)

            strAmount = txtFVMonthlyAmt.Text.Trim()
            If (IsValidNumber(strAmount, True) = False) Then
                Call ShowMessage("Please enter the monthly amount to save.", "error")
                Me.txtFVMonthlyAmt.Select()
                Return
            End If
            _fvMonthlyAmt = strAmount
            txtFVMonthlyAmt.Text = FormatNumber(_fvMonthlyAmt, 2)

            ' The monthly amount and the present value are passed with the same positive sign, so
            ' both count as money paid in, and FV comes back negative. Example: a present value of
            ' 0 and 100 a month at 12% for 1 year gives about 1,268.25.
            _fvAmount = Microsoft.VisualBasic.Financial.FV(_fvIntRate / 12, (_fvNumYears * 12), _fvMonthlyAmt, _fvPresentValue)
            ' Flipped so the future value is shown as a positive amount.
            If (_fvAmount < 0) Then _fvAmount *= -1
            txtFVAmount.Text = FormatNumber(_fvAmount, 2).ToString

            Me.btnFVClear.Enabled = True
            Me.btnFVCopy.Enabled = True
            Me.btnFVClear.BackColor = Color.Black
            Me.btnFVCopy.BackColor = Color.Black

            SaveFutureValueInfo()
        Catch ex As Exception
            Call ShowMessage(ex.ToString & "Unable to calculate future value.  Please re-enter the amounts and click 'Calculate' again.", "error")
        End Try
    End Sub

    Private Sub SaveFutureValueInfo()
        ' Here the padding width comes from the computed future value rather than from the first
        ' input.
        Dim maxLen As Integer = txtFVAmount.Text.Length + 4
        Dim fValue As String
        Dim dashLine As String
        Dim loanData() As String
        Try
            dashLine = StrDup("<<<   Future Value of Monthly Savings   >>>".Length, "-")

            Dim labels As String = "        Present Value:| Annual Interest Rate:|      Number Of Years:|       Monthly Amount:|         Future Value:"
            loanData = labels.Split(_delim)
            loanData(0) = loanData(0) & txtFVPresentValue.Text.PadLeft(maxLen)
            loanData(1) = loanData(1) & txtFVIntRate.Text.PadLeft(maxLen)
            loanData(2) = loanData(2) & txtFVYears.Text.PadLeft(maxLen)
            loanData(3) = loanData(3) & txtFVMonthlyAmt.Text.PadLeft(maxLen)
            loanData(4) = loanData(4) & txtFVAmount.Text.PadLeft(maxLen)

            fValue = JoinIt(loanData, ControlChars.NewLine)
            fValue = dashLine & ControlChars.NewLine & "<<<   Future Value of Monthly Savings   >>>" & ControlChars.NewLine & dashLine & ControlChars.NewLine & ControlChars.NewLine & fValue & ControlChars.NewLine & ControlChars.NewLine
            dashLine = dashLine.Replace("-", "=")
            fValue = fValue & dashLine & ControlChars.NewLine

            _dataValue = fValue
        Catch ex As Exception
            Call ShowMessage(ex.ToString, "error")
        Finally
            Erase loanData
        End Try
    End Sub
#End Region


End Class
