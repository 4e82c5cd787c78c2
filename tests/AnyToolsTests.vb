Imports BrameVia

''' <summary>
''' Each tool through AnyTools and AnyToolsDlg as the library joins them, used as a user would,
''' then the rules the tools rest on.
''' </summary>
Public Class AnyToolsTests

    ''' <summary>
    ''' Presses each named button in turn with PerformClick, so a key sequence such as btn1, btn2
    ''' reaches the form's handlers in the order given.
    ''' </summary>
    Private Shared Sub Press(f As Form, ParamArray buttonNames() As String)
        For Each name In buttonNames
            Dialogs.Named(Of Button)(f, name).PerformClick()
        Next
    End Sub

    ''' <summary>
    ''' Reads the Text of any control found by name, so one helper serves text boxes, labels and
    ''' buttons alike.
    ''' </summary>
    Private Shared Function Text(f As Form, name As String) As String
        Return Dialogs.Named(Of Control)(f, name).Text
    End Function

    <Fact>
    Public Sub CalendarReturnsThePickedDateOrNothingOnCancel()
        ' The calendar opens on this date as text. The handler moves the selection two days on
        ' before OK, so the caller gets 17 March as a short date string.
        Dim opened = New Date(2024, 3, 15)
        Using New Dialogs(Sub(f)
                              Dialogs.Named(Of MonthCalendar)(f, "MonthCalendar1").SetDate(opened.AddDays(2))
                              Dialogs.Click("OK")(f)
                          End Sub)
            Assert.Equal(opened.AddDays(2).ToShortDateString, AnyTools.ShowCalendar(opened.ToShortDateString))
        End Using
        Using New Dialogs(Dialogs.Click("OK"))
            ' An unreadable start such as "31-31-2000" still opens the calendar, and OK with
            ' nothing picked returns today's date.
            Assert.Equal(Date.Today.ToShortDateString, AnyTools.ShowCalendar("31-31-2000"))
        End Using
        Using New Dialogs(Dialogs.Click("Cancel"))
            ' Cancel returns an empty string, not a date.
            Assert.Equal("", AnyTools.ShowCalendar(""))
        End Using
    End Sub

    <Fact>
    Public Sub ClockReturnsTheTimeShown()
        Using New Dialogs(Dialogs.Click("OK"))
            ' The clock opens on the time passed and OK returns it as text; CDate reads it back so
            ' that only the time of day is compared.
            Assert.Equal(New TimeSpan(10, 30, 0), CDate(AnyTools.ShowClock("10:30:00")).TimeOfDay)
        End Using
    End Sub

    ''' <summary>
    ''' Opens the calculator on start, presses the keys, closes it with the button named and returns
    ''' what the caller gets.
    ''' </summary>
    Private Shared Function Calculate(start As Double, closeWith As String, ParamArray keys() As String) As Double
        ' One handler runs against the calculator form: it presses the keys and then closes the
        ' form, so ShowCalculator returns only after every key has been handled.
        Using New Dialogs(Sub(f)
                              Press(f, keys)
                              Dialogs.Click(closeWith)(f)
                          End Sub)
            Return AnyTools.ShowCalculator(start)
        End Using
    End Function

    <Fact>
    Public Sub CalculatorAddsOnItsKeypadAndReturnsTheNumber()
        ' 1 and 2 type 12, plus 3 gives 15 on equals, and OK returns it as a Double.
        Assert.Equal(15.0, Calculate(0, "OK", "btn1", "btn2", "btnAdd", "btn3", "btnEquals"))
        ' Cancel returns 0 whatever was typed or passed in.
        Assert.Equal(0.0, Calculate(5, "Cancel", "btn7"))
        ' It opens showing the value passed, and the first key typed starts a new entry.
        Assert.Equal(42.5, Calculate(42.5, "OK"))
        Assert.Equal(7.0, Calculate(42.5, "OK", "btn7"))
    End Sub

    ''' <summary>
    ''' Each case is a space-separated key sequence and the text txtResults shows after the last
    ''' key. "12 + 7 * 3 =" gives 57, not 33, because each operator applies the pending one first:
    ''' 12 + 7 = 19, then 19 * 3. "200 * 10 %" gives 20, ten percent of the first operand. "4 + 6 CE
    ''' 1 =" gives 5 because CE drops only the 6, while C clears everything and leaves the display
    ''' empty.
    ''' </summary>
    <Theory>
    <InlineData("12 + 3 = * 2 =", "30")>
    <InlineData("12 + 123 =", "135")>
    <InlineData("12 + 7 * 3 =", "57")>
    <InlineData("9 - 4 =", "5")>
    <InlineData("1 . 5 * 4 =", "6")>
    <InlineData("200 * 10 %", "20")>
    <InlineData("5 +/-", "-5")>
    <InlineData("12 + 5 +/- =", "7")>
    <InlineData("8 / 0 =", "Infinity")>
    <InlineData("4 + 6 CE 1 =", "5")>
    <InlineData("4 + 6 C", "")>
    Public Sub CalculatorKeysFollowTheirRules(keys As String, shown As String)
        ' A token found here presses its operator button, and any other token is read as digits.
        ' The lookup is by whole token, so "+/-" reaches btnPlusMinus and is never split into "+"
        ' and "-".
        Dim names As New Dictionary(Of String, String) From {{"+", "btnAdd"}, {"-", "btnSubtract"}, {"*", "btnMultiply"}, {"/", "btnDivide"}, {"=", "btnEquals"}, {"%", "btnPercent"}, {"+/-", "btnPlusMinus"}, {"C", "btnClear"}, {"CE", "btnClearEntry"}, {".", "btnPeriod"}}
        Dim result As String = Nothing
        Using New Dialogs(Sub(f)
                              For Each key In keys.Split(" "c)
                                  If names.ContainsKey(key) Then
                                      Press(f, names(key))
                                  Else
                                      For Each digit In key
                                          ' A token like "123" presses btn1, btn2 and btn3, one
                                          ' character at a time.
                                          Press(f, "btn" & digit)
                                      Next
                                  End If
                              Next
                              ' The display is read before Cancel closes the form, because Cancel
                              ' makes the caller get 0 and so would hide what the keys did.
                              result = Text(f, "txtResults")
                              Dialogs.Click("Cancel")(f)
                          End Sub)
            ' The start value 0 only opens the form; the number returned is not used.
            AnyTools.ShowCalculator(0)
        End Using
        Assert.Equal(shown, result)
    End Sub

    <Fact>
    Public Sub FinanceBuildsTheScheduleAndCopiesIt()
        Dim fields As String = Nothing
        ' Only the first calculation's fields are captured and copied. The second calculation is
        ' left on the form, so the schedule returned belongs to it.
        Using New Dialogs(Sub(f)
                              Dialogs.Named(Of TextBox)(f, "txtLoanAmt").Text = "10000"
                              Dialogs.Named(Of TextBox)(f, "txtIntRate").Text = "6%"
                              Dialogs.Named(Of TextBox)(f, "txtYears").Text = "1"
                              Press(f, "btnFinanceCalc")
                              ' For 10,000 at 6% over 1 year the form gives 12 monthly payments of
                              ' 860.66. The total is 10,327.93, one cent more than 12 × 860.66,
                              ' because one payment is 860.67.
                              fields = String.Join("|", {"txtMonths", "txtPayment", "txtTotalPymts", "txtTotalInt", "txtBalance"}.Select(Function(n) Text(f, n)))
                              ' The copy button puts the first schedule on the clipboard, which is
                              ' read after the dialogs have closed.
                              Press(f, "btnFinanceCopy")
                              Dialogs.Named(Of TextBox)(f, "txtLoanAmt").Text = "200000"
                              ' A rate written without the percent sign is accepted as well as
                              ' "6%".
                              Dialogs.Named(Of TextBox)(f, "txtIntRate").Text = "4.5"
                              Dialogs.Named(Of TextBox)(f, "txtYears").Text = "30"
                              Press(f, "btnFinanceCalc")
                              ' The two further handlers each close a following dialog with OK.
                              Dialogs.Click("OK")(f)
                          End Sub, Dialogs.Click("OK"), Dialogs.Click("OK"))
            ' A second calculation's schedule names its own term once.
            Assert.Contains("Term (Months): 360" & vbCrLf, AnyTools.ShowFinanceCalculator())
        End Using
        Assert.Equal("12|860.66|10,327.93|327.93|0.00", fields)
        Dim rows = Clipboard.GetText().Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
        ' The row for month 12 pays 860.67. Its 4.28 of interest is half a percent of the 856.39
        ' still owed; paying that principal too leaves a balance of 0.00.
        Assert.Matches("^12 +860.67 +856.39 +4.28 +0.00 *$", Array.FindLast(rows, Function(r) r.StartsWith("12 ")))
        ' The totals row splits on spaces into payments, principal and interest. Payments equal
        ' principal plus interest: 10,000.00 + 327.93.
        Dim totals = Array.Find(rows, Function(r) r.StartsWith("TOTALS:")).Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
        Assert.Equal({"TOTALS:", "10,327.93", "10,000.00", "327.93"}, totals)
    End Sub

    ''' <summary>
    ''' Each case leaves one field bad and expects the message that the Calculate button raises. A
    ''' fractional year, zero and a negative count are all refused.
    ''' </summary>
    <Theory>
    <InlineData("", "6", "1", "Please enter the Loan Amount.")>
    <InlineData("10000", "6", "1.5", "Please enter a full year value.")>
    <InlineData("10000", "6", "0", "Please enter the number of years for this loan.")>
    <InlineData("10000", "6", "-1", "Please enter the number of years for this loan.")>
    Public Sub FinanceReportsABadField(amount As String, rate As String, years As String, message As String)
        Using d As New Dialogs(Sub(f)
                                   Dialogs.Named(Of TextBox)(f, "txtLoanAmt").Text = amount
                                   Dialogs.Named(Of TextBox)(f, "txtIntRate").Text = rate
                                   Dialogs.Named(Of TextBox)(f, "txtYears").Text = years
                                   ' Should Calculate throw instead, OK still closes the dialog, so the test fails, not hangs.
                                   Dialogs.Later(3000, f, Dialogs.Click("OK"))
                                   Press(f, "btnFinanceCalc")
                                   Dialogs.Click("OK")(f)
                               End Sub, Dialogs.Click("OK"))
            AnyTools.ShowFinanceCalculator()
            ' Messages(0) belongs to the finance form itself, so the first message box raised from
            ' it is at index 1.
            Assert.Equal(message, d.Messages(1))
        End Using
    End Sub

    ''' <summary>Opens the converter and converts number from one unit to another.</summary>
    Private Shared Function Convert(type As String, number As String, fromUnit As String, toUnit As String, Optional messages As List(Of String) = Nothing) As String
        Using d As New Dialogs(Sub(f)
                                   ' The type is set first because it decides which units the two
                                   ' unit lists hold.
                                   Dialogs.Named(Of ComboBox)(f, "cboType").Text = type
                                   Dialogs.Named(Of TextBox)(f, "txtConvertNum").Text = number
                                   Dialogs.Named(Of ComboBox)(f, "cboFrom").Text = fromUnit
                                   Dialogs.Named(Of ComboBox)(f, "cboTo").Text = toUnit
                                   Press(f, "btnConvertCalc")
                                   Dialogs.Click("OK")(f)
                               End Sub, Dialogs.Click("OK"))
            Dim result = AnyTools.ShowConverter()
            ' The first recorded entry belongs to the converter form, so only the message boxes
            ' after it are handed back.
            If messages IsNot Nothing Then messages.AddRange(d.Messages.Skip(1))
            Return result
        End Using
    End Function

    <Fact>
    Public Sub ConverterConvertsBetweenUnits()
        ' 1 kilometer gives 1000 meters, and 100 degrees centigrade gives 212 Fahrenheit, each
        ' returned as the result's text.
        Assert.Equal("1000", Convert("Length", "1", "Kilometer(s)", "Meter(s)"))
        Assert.Equal("212", Convert("Temperature", "100", "Degrees Centigrade", "Degrees Fahrenheit"))
    End Sub

    <Fact>
    Public Sub EveryConversionTypeFillsBothListsAndConvertsEachPair()
        Dim types As New List(Of String)
        Dim bad As New List(Of String)
        Using New Dialogs(Sub(f)
                              Dim cboType = Dialogs.Named(Of ComboBox)(f, "cboType")
                              Dim cboFrom = Dialogs.Named(Of ComboBox)(f, "cboFrom")
                              Dim cboTo = Dialogs.Named(Of ComboBox)(f, "cboTo")
                              ' Blank entries in the lists are skipped, so only real types and
                              ' units are counted.
                              For Each type In cboType.Items.Cast(Of String).Where(Function(t) t.Length > 0)
                                  types.Add(type)
                                  cboType.SelectedItem = type
                                  Dim units = cboFrom.Items.Cast(Of String).Where(Function(u) u.Length > 0).ToList()
                                  ' A type is flagged when it offers fewer than two units, or when
                                  ' its target list differs from its source list in content or
                                  ' order.
                                  If units.Count < 2 OrElse Not units.SequenceEqual(cboTo.Items.Cast(Of String).Where(Function(u) u.Length > 0)) Then bad.Add(type)
                                  For Each fromUnit In units
                                      For Each toUnit In units
                                          ' The number is rewritten before each pair. 50 must
                                          ' convert to a positive value in every unit of these
                                          ' types, and a unit converted to itself must give back
                                          ' exactly 50.
                                          Dialogs.Named(Of TextBox)(f, "txtConvertNum").Text = "50"
                                          cboFrom.SelectedItem = fromUnit
                                          cboTo.SelectedItem = toUnit
                                          Press(f, "btnConvertCalc")
                                          Dim result = CDbl(Text(f, "txtConvertResults"))
                                          If result <= 0 OrElse (fromUnit = toUnit AndAlso result <> 50) Then bad.Add(type & ": " & fromUnit & " to " & toUnit & " = " & result)
                                      Next
                                  Next
                              Next
                              Dialogs.Click("Cancel")(f)
                          End Sub)
            AnyTools.ShowConverter()
        End Using
        ' Both the seven types and their order in the type list are fixed.
        Assert.Equal({"Length", "Mass", "Volume", "Speed", "Power", "Temperature", "Area"}, types)
        Assert.Empty(bad)
    End Sub

    ''' <summary>
    ''' Each case leaves one field empty or unreadable. An unreadable number such as "abc" gets a
    ''' different message from an empty one.
    ''' </summary>
    <Theory>
    <InlineData("", "1", "Kilometer(s)", "Meter(s)", "Please select the type of Conversion.")>
    <InlineData("Length", "", "Kilometer(s)", "Meter(s)", "Please enter a number to convert.")>
    <InlineData("Length", "abc", "Kilometer(s)", "Meter(s)", "Please enter a valid number to convert.")>
    <InlineData("Length", "1", "", "Meter(s)", "Please select the source type.")>
    <InlineData("Length", "1", "Kilometer(s)", "", "Please select the target type.")>
    Public Sub ConverterReportsAMissingField(type As String, number As String, fromUnit As String, toUnit As String, message As String)
        Dim messages As New List(Of String)
        Convert(type, number, fromUnit, toUnit, messages)
        ' Only the first message is compared, the one naming the missing field.
        Assert.Equal(message, messages(0))
    End Sub

    <Fact>
    Public Sub GameTakesTurnsAndCountsWinsAndDraws()
        Dim scores As New List(Of String)
        Dim turn As String = Nothing
        ' Joins games played, each player's wins and draws into one string such as "1|1|0|0".
        Dim score = Function(f As Form) String.Join("|", {"txtGames", "txtScore1", "txtScore2", "txtDraws"}.Select(Function(n) Text(f, n)))
        Using d As New Dialogs(Sub(f)
                                   Press(f, "btnTTT0")
                                   ' The first mark placed is O, and the turn label then names
                                   ' both players as asserted below.
                                   turn = Text(f, "btnTTT0") & " " & Text(f, "lblTurn")
                                   ' Player one holds 0, 1 and 2 and player two holds 3 and 4. The
                                   ' fifth press completes player one's line, which raises the win
                                   ' message and counts one game.
                                   Press(f, "btnTTT3", "btnTTT1", "btnTTT4", "btnTTT2")
                                   scores.Add(score(f))
                                   ' The second game starts again at cell 0. Player one takes 0,
                                   ' 2, 3, 7 and 8 and player two takes 1, 4, 5 and 6, which is no
                                   ' line for either, so the ninth press is a draw: 2 games, 1
                                   ' draw.
                                   Press(f, "btnTTT0", "btnTTT1", "btnTTT2", "btnTTT4", "btnTTT3", "btnTTT5", "btnTTT7", "btnTTT6", "btnTTT8")
                                   scores.Add(score(f))
                                   Dialogs.Click("OK")(f)
                               End Sub, Dialogs.Click("OK"), Dialogs.Click("OK"))
            AnyTools.ShowGame()
            ' Messages(0) is the game form; the win message and then the draw message follow it.
            Assert.StartsWith("Player One Wins!", d.Messages(1))
            Assert.Equal("Draw!", d.Messages(2))
        End Using
        Assert.Equal("O Player Two - Your Turn Now... Player One - You're up next!", turn)
        Assert.Equal({"1|1|0|0", "2|1|0|1"}, scores)
    End Sub

End Class
