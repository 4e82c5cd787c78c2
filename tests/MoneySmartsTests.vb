Imports Microsoft.Win32
Imports MoneySmarts

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The main window's jobs, driven through fMain as the program starts it: each test begins behind
''' the trial check, on registry keys that it sets up and removes itself.
''' </summary>
Public Class MoneySmartsTests
    Implements IDisposable

    Private Const LicenseKey As String = "{LICENSE-KEY-PLACEHOLDER}"
    Private Const HiddenSection As String = "Software\Atech Monitor"
    ''' <summary>
    ''' This stays Nothing until Start runs, so Dispose checks it before disposing.
    ''' </summary>
    Private _main As fMain

    Public Sub New()
        ' Clearing at the start as well as in Dispose means each test begins as a new install,
        ' even if a previous run stopped before cleaning up.
        ClearTrial()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If _main IsNot Nothing AndAlso Not _main.IsDisposed Then _main.Dispose()
        ClearTrial()
    End Sub

    Private Shared Sub ClearTrial()
        ' With throwOnMissingSubKey set to False, deleting an absent key does nothing.
        Registry.CurrentUser.DeleteSubKeyTree("Software\VTHost\" & LicenseKey, False)
        Registry.CurrentUser.DeleteSubKeyTree(HiddenSection, False)
    End Sub

    ''' <summary>Stores an install date (and a last-run date) as the trial itself keeps them.</summary>
    Private Shared Sub SetTrialDates(installed As Date, Optional lastRun As Date = Nothing)
        Using key = Registry.CurrentUser.CreateSubKey(HiddenSection & "\" & LicenseKey)
            ' The date is written as its OLE Automation number, turned to text in the current
            ' culture and passed through EncryptText.
            key.SetValue("{LICENSE-CONSTANT-PLACEHOLDER}", BrameVia.Any.EncryptText(installed.ToOADate.ToString))
        End Using
        ' An omitted lastRun is Date's default value, so in that case no last-run value is
        ' written.
        If lastRun <> Nothing Then
            ' The last-run value goes under a second subkey of the hidden section; ClearTrial
            ' deletes the whole section, so both keys go.
            Using key = Registry.CurrentUser.CreateSubKey(HiddenSection & "\{LICENSE-KEY-PLACEHOXXXX}")
                key.SetValue("{LICENSE-CONSTANT-PLACEHOLDER}", BrameVia.Any.EncryptText(lastRun.ToOADate.ToString))
            End Using
        End If
    End Sub

    Private Function Start(ParamArray answers() As Action(Of Form)) As Dialogs
        ' Answers are queued before fMain exists. Show raises Load, which shows the trial's modal
        ' dialogs, and those are answered while Show has not yet returned.
        Dim d As New Dialogs(answers)
        _main = New fMain
        _main.Show()
        ' Every startup dialog has been answered once Show returns, so the timer is stopped there.
        ' The returned object still carries Messages.
        d.Dispose()
        Return d
    End Function

    ''' <summary>A new install: the notice, then No at the register prompt.</summary>
    Private Sub StartEvaluating()
        ' The new-install notice takes OK and the register prompt takes No, which leaves the
        ' window running as an evaluation.
        Start(Dialogs.Click("OK"), Dialogs.Click("No"))
    End Sub

    Private Function Box(name As String) As TextBox
        Return Dialogs.Named(Of TextBox)(_main, name)
    End Function

    Private Function Press(buttonName As String, ParamArray answers() As Action(Of Form)) As Dialogs
        Using d As New Dialogs(answers)
            Dialogs.Named(Of Button)(_main, buttonName).PerformClick()
            ' DoEvents runs the messages posted during the click before the Using block stops the
            ' Dialogs timer.
            Application.DoEvents()
            Return d
        End Using
    End Function

    Private Sub Fill(ParamArray nameValues() As String)
        ' Arguments come in name and value pairs; an odd count would read past the end on the last
        ' pair.
        For i = 0 To nameValues.Length - 1 Step 2
            Box(nameValues(i)).Text = nameValues(i + 1)
        Next
    End Sub

    <Fact>
    Public Sub NewInstallShowsNoticeThenRegisterPromptAndEvaluates()
        Dim d = Start(Dialogs.Click("OK"), Dialogs.Click("No"))
        Assert.StartsWith("You have 15 days remaining for evaluating MoneySmarts.", d.Messages(0))
        Assert.Equal("Do you have a License Key to enter at this time?", d.Messages(1))
        Assert.Equal("MoneySmarts - Evaluation Version", _main.Text)
        Assert.True(_main.Visible)
    End Sub

    <Fact>
    Public Sub LaterRunCountsDaysLeftFromInstallDate()
        ' The install was five days ago, so 15 − 5 = 10 days remain. At this start the notice
        ' itself takes No and the next box takes OK.
        SetTrialDates(Date.Today.AddDays(-5))
        Dim d = Start(Dialogs.Click("No"), Dialogs.Click("OK"))
        Assert.StartsWith("You have 10 evaluation days remaining for MoneySmarts.", d.Messages(0))
        Assert.True(_main.Visible)
        Assert.Equal("MoneySmarts - Evaluation Version", _main.Text)
    End Sub

    <Fact>
    Public Sub ExpiredTrialRefusesAndCloses()
        ' Sixteen days exceed the fifteen-day trial, so the expiry notice and the purchase message
        ' appear and the window closes.
        SetTrialDates(Date.Today.AddDays(-16))
        Dim d = Start(Dialogs.Click("No"), Dialogs.Click("OK"))
        Assert.StartsWith("This evaluation version has expired!", d.Messages(0))
        Assert.StartsWith("To purchase this product", d.Messages(1))
        Assert.False(_main.Visible)
    End Sub

    <Fact>
    Public Sub ClockTurnedBackRefusesAndCloses()
        ' The last run is dated three days after today, which the trial reads as the clock having
        ' been turned back.
        SetTrialDates(Date.Today.AddDays(-2), Date.Today.AddDays(3))
        Dim d = Start(Dialogs.Click("No"), Dialogs.Click("OK"))
        Assert.Contains("the system date has been changed", d.Messages(0))
        Assert.False(_main.Visible)
    End Sub

    <Fact>
    Public Sub WrongKeyIsRejectedAndTrialGoesOn()
        ' Messages run: notice, prompt, key input box caption, then the rejection at index 3. The
        ' empty Type answers a further input box.
        Dim d = Start(Dialogs.Click("OK"), Dialogs.Click("Yes"), Dialogs.Type("ABCD-1234"), Dialogs.Click("OK"), Dialogs.Type(""))
        Assert.StartsWith("This is an incorrect keycode;", d.Messages(3))
        Assert.Equal("MoneySmarts - Evaluation Version", _main.Text)
    End Sub

    <Fact>
    Public Sub LoansGivePaymentsAndAScheduleEndingAtZero()
        StartEvaluating()
        ' With r = 0.06/12 = 0.005 and n = 12, the annuity payment is 10000 × 0.005 / (1 −
        ' 1.005^−12) ≈ 860.66. The total is 11 × 860.66 + 860.67 = 10,327.93 and the interest is
        ' 327.93.
        Fill("txtLoanAmt", "10000", "txtIntRate", "6", "txtYears", "1")
        Press("btnLoanCalc")
        Assert.Equal("12", Box("txtMonths").Text)
        Assert.Equal("860.66", Box("txtPayment").Text)
        Assert.Equal("10,327.93", Box("txtTotalPymts").Text)
        Assert.Equal("327.93", Box("txtTotalInt").Text)
        Assert.Equal("0.00", Box("txtBalance").Text)

        ' The last row takes the rounding, so the balance reaches zero.
        Press("btnLoanCopy", Dialogs.Click("OK"))
        ' Splitting on both CRLF and LF copes with either line ending, and empty lines are
        ' dropped.
        Dim rows = Clipboard.GetText().Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
        Dim last = Array.FindLast(rows, Function(r) r.StartsWith("12 "))
        ' The columns are month, payment, principal, interest and balance. 856.39 × 0.005 ≈ 4.28,
        ' and 856.39 + 4.28 = 860.67 clears the balance to 0.00.
        Assert.Matches("^12 +860.67 +856.39 +4.28 +0.00$", last)
        Dim totals = Array.Find(rows, Function(r) r.StartsWith("TOTALS:")).Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
        ' The TOTALS row holds payments, principal and interest. Assert.Equal with precision 2
        ' compares them rounded to two places.
        Assert.Equal(CDbl(totals(1)), CDbl(totals(2)) + CDbl(totals(3)), 2)
        Assert.Equal("10,000.00", totals(2))
    End Sub

    ''' <summary>
    ''' "6%" passes the rate check, because the later cases stop at years. A blank or zero amount
    ''' and 0.01 years are rejected.
    ''' </summary>
    <Theory>
    <InlineData("", "6", "1", "Please enter the Loan Amount.", "txtLoanAmt")>
    <InlineData("0", "6", "1", "Please enter the Loan Amount.", "txtLoanAmt")>
    <InlineData("10000", "six", "1", "Please enter the Annual Interest Rate.", "txtIntRate")>
    <InlineData("10000", "6%", "", "Please enter the number of years for this loan.", "txtYears")>
    <InlineData("10000", "6%", "0.01", "Please enter the number of years for this loan.", "txtYears")>
    Public Sub InputChecksStopAtTheFirstBadField(amount As String, rate As String, years As String, message As String, focused As String)
        StartEvaluating()
        Fill("txtLoanAmt", amount, "txtIntRate", rate, "txtYears", years)
        Dim d = Press("btnLoanCalc", Dialogs.Click("OK"))
        Assert.Equal({message}, d.Messages)
        ' Focus moves to the first bad field. An empty txtMonths shows that no calculation ran.
        Assert.Same(Box(focused), _main.ActiveControl)
        Assert.Equal("", Box("txtMonths").Text)
    End Sub

    <Fact>
    Public Sub TimeGivesMonthsAndYears()
        StartEvaluating()
        Press("btnTime")
        ' With r = 0.005, n = −ln(1 − 10000 × 0.005 / 500) / ln(1.005) = 0.10536 / 0.0049875 ≈
        ' 21.12 months, and 21.12 / 12 = 1.76 years.
        Fill("txtTimeAmount", "10000", "txtTimeIntRate", "6", "txtTimeMonthPymt", "500")
        Press("btnTimeCalc")
        Assert.Equal("21.12", Box("txtTimeMonths").Text)
        Assert.Equal("1.76", Box("txtTimeYears").Text)
        Press("btnTimeCopy", Dialogs.Click("OK"))
        Assert.Contains("Number of Months:", Clipboard.GetText())
    End Sub

    <Fact>
    Public Sub SaveGivesTheMonthlyAmount()
        StartEvaluating()
        Press("btnSave")
        ' The monthly saving is 12000 × 0.005 / (1.005^12 − 1) = 60 / 0.0616778 ≈ 972.80.
        Fill("txtSaveAmount", "12000", "txtSaveIntRate", "6", "txtSaveYears", "1")
        Press("btnSaveCalc")
        Assert.Equal("972.80", Box("txtSaveMonthlyAmt").Text)
        Press("btnSaveCopy", Dialogs.Click("OK"))
        Assert.Contains("Monthly Amount Needed:", Clipboard.GetText())
    End Sub

    <Fact>
    Public Sub FutureGivesTheFutureValueAndAllowsZeroPresentValue()
        StartEvaluating()
        Press("btnFutureValue")
        ' The result is 1000 × 1.0616778 ≈ 1,061.68, plus 100 × 0.0616778 / 0.005 ≈ 1,233.56,
        ' giving 2,295.23. With a present value of 0 only the 1,233.56 remains, and no message
        ' appears.
        Fill("txtFVPresentValue", "1000", "txtFVIntRate", "6", "txtFVYears", "1", "txtFVMonthlyAmt", "100")
        Press("btnFVCalculate")
        Assert.Equal("2,295.23", Box("txtFVAmount").Text)
        Fill("txtFVPresentValue", "0")
        Assert.Empty(Press("btnFVCalculate").Messages)
        Assert.Equal("1,233.56", Box("txtFVAmount").Text)
    End Sub

    <Fact>
    Public Sub CopyPutsTheReportOnTheClipboardAndClearEmptiesThePanel()
        StartEvaluating()
        Press("btnSave")
        Fill("txtSaveAmount", "12000", "txtSaveIntRate", "6", "txtSaveYears", "1")
        Press("btnSaveCalc")
        Dim d = Press("btnSaveCopy", Dialogs.Click("OK"))
        Assert.StartsWith("The Savings Goal information is on the Windows Clipboard.", d.Messages(0))
        Assert.Contains("972.80", Clipboard.GetText())
        Press("btnSaveClear")
        Assert.Equal("", Box("txtSaveAmount").Text)
        Assert.Equal("", Box("txtSaveMonthlyAmt").Text)
        ' Clear also disables both the Copy and Clear buttons.
        Assert.False(Dialogs.Named(Of Button)(_main, "btnSaveCopy").Enabled)
        Assert.False(Dialogs.Named(Of Button)(_main, "btnSaveClear").Enabled)
    End Sub

    <Fact>
    Public Sub PrintPreviewsTheLastReportInCourierNew()
        StartEvaluating()
        ' Before any calculation, Print opens no dialog.
        Assert.Empty(Press("btnPrint").Messages)
        Fill("txtLoanAmt", "10000", "txtIntRate", "6", "txtYears", "1")
        Press("btnLoanCalc")
        Dim document As GalteFen.AnyPrintTxt = Nothing
        ' The answer receives the preview dialog, keeps its document and closes it, which ends the
        ' modal loop so the click returns.
        Press("btnPrint", Sub(f)
                              document = CType(CType(f, PrintPreviewDialog).Document, GalteFen.AnyPrintTxt)
                              f.Close()
                          End Sub)
        Assert.Equal("Courier New", document.DocumentFont.OriginalFontName)
    End Sub

    <Fact>
    Public Sub HelpShowsHelpTxtFromTheCurrentFolder()
        StartEvaluating()
        ' From the temp folder, Help is expected to open nothing; from the test's base folder it
        ' opens a preview.
        Environment.CurrentDirectory = IO.Path.GetTempPath()
        Assert.Empty(Press("btnHelp").Messages)
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        Dim document As GalteFen.AnyPrintTxt = Nothing
        Press("btnHelp", Sub(f)
                             document = CType(CType(f, PrintPreviewDialog).Document, GalteFen.AnyPrintTxt)
                             f.Close()
                         End Sub)
        Assert.NotNull(document)
    End Sub

    <Fact>
    Public Sub AboutBoxAdminEntryMakesKeyCodes()
        StartEvaluating()
        Dim version As String = ""
        ' One queue of answers, in the order the dialogs open: the About box, whose hidden label is
        ' double-clicked, then the password, the application's name, the number of codes and the
        ' message. (A second Dialogs beside this one raced it for each input box.)
        Dim d = Press("btnAbout", Sub(f)
                                      ' Double-clicking the hidden label opens the password input
                                      ' while this answer is still running. The next three queued
                                      ' answers fill that input and the two after it, and the
                                      ' confirmation is answered before the About box gets OK.
                                      ' Messages run: About caption, three input captions, then
                                      ' the confirmation at index 4.
                                      version = Dialogs.Named(Of Label)(f, "LabelVersion").Text
                                      Dialogs.DoubleClick(Dialogs.Named(Of Label)(f, "lblBackDoor"))
                                      Dialogs.Click("OK")(f)
                                  End Sub, Dialogs.Type("what do you want?"), Dialogs.Type("MoneySmarts"), Dialogs.Type("2"), Dialogs.Click("OK"))
        Assert.StartsWith("About ", d.Messages(0))
        Assert.StartsWith("Version ", version)
        Assert.Equal("The keycodes have been copied to the Windows Clipboard.", d.Messages(4))
        ' The split keeps empty parts, so a trailing line break would add an element and fail the
        ' count.
        Dim codes = Clipboard.GetText().Split({vbCrLf}, StringSplitOptions.None)
        Assert.Equal(2, codes.Length)
        Assert.All(codes, Sub(c) Assert.Matches("^MONEYSMARTS\t[0-9A-F]{32}$", c))
    End Sub

    <Fact>
    Public Sub CloseThanksTheEvaluatorAndEnds()
        StartEvaluating()
        ' The thank-you box takes OK, then the main window closes.
        Dim d = Press("btnClose", Dialogs.Click("OK"))
        Assert.StartsWith("Thank you for evaluating MoneySmarts.", d.Messages(0))
        Assert.False(_main.Visible)
    End Sub

End Class
