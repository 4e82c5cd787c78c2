Imports System.Data.OleDb
Imports System.Windows.Forms
''' <summary>
''' Fills field values from per-column formula text. A formula first has its [FieldName] references
''' replaced with the row's values. It is then matched on a case-insensitive leading tag. Text with
''' no known tag leaves the field unchanged. State is kept in Shared fields, so every caller shares
''' the current user ID and the last settings passed in.
''' </summary>
Public NotInheritable Class AnyFormulas

    'Formulas
    '---------------
    '   @GUID
    '   @Creator
    '   @CreateDate
    '   @Editor
    '   @EditDate
    '   @Today
    '   @Number
    '   @Text
    '   @Positive
    '   @Negative

    'DATE FORMULAS
    '---------------
    '   @Year(date)
    '   @MonthNumber(date)
    '   @MonthText(date)
    '   @DayNumber(date)
    '   @DayText(date)

    '   @AddYear(#, date)
    '   @AddQtr(#, date)
    '   @AddMonth(#, date)
    '   @AddWeek(#, date)
    '   @AddDay(#, date)

    '   @NextMonth(date)
    '   @NextQtr(date)
    '   @NextHalfYear(date)
    '   @NextYear(date)

    '   @Anniversary(date)
    Public Const _fldLeftBracket As String = "["
    ''' <summary>
    ''' Field references in formulas are written [FieldName] and matched case-sensitively against
    ''' the field name list.
    ''' </summary>
    Public Const _fldRightBracket As String = "]"
    Private Const _tblLeftBracket As String = "[["
    Private Const _tblRightBracket As String = "]]"
    Private Shared _delimPipe As String = "|"
    Private Shared _delimCalc As String = "!"
    Private Shared _userID As String = ""
    Private Shared _connectionString As String = ""
    Private Shared runQuietly As Boolean = False
    Private Shared _duplicateTag As String = "Duplicate Value"

    Public Shared Property CurrentUserID() As Object
        Get
            Return _userID
        End Get
        Set(ByVal value As Object)
            _userID = CStr(value)
        End Set
    End Property

    ''' <summary>
    ''' Column j of recordAry belongs to fldNameAry(j) and fldFormulaAry(j), and column 0 is passed
    ''' on as the record's unique ID. An empty formula leaves its column untouched. Any exception
    ''' ends the whole run with False, while cells already written keep their new values.
    ''' </summary>
    Public Shared Function UpdateFormulas(ByRef recordAry(,) As Object, ByRef fldFormulaAry() As String, _
        ByRef fldNameAry() As String, ByVal connectionString As String, Optional ByVal runSilently As Boolean = False) As Boolean

        Dim rtnStat As Boolean = True
        Dim formula As String = ""
        Dim newValue As String = ""
        Dim rowIndex As Integer = 0
        Dim colIndex As Integer = 0

        runQuietly = runSilently
        _connectionString = connectionString

        Try
            For rowIndex = 0 To recordAry.GetUpperBound(0)
                ' Columns run in index order and each result is written back at once. A formula
                ' naming an earlier formula column sees its new value, while one naming a later
                ' column sees the old value.
                For colIndex = 0 To fldFormulaAry.GetUpperBound(0)
                    formula = fldFormulaAry(colIndex)

                    If formula.Length > 0 Then
                        'Always replace field names with their appropriate values
                        formula = ReplaceFieldNamesWithValues(recordAry, fldNameAry, formula, rowIndex)

                        ' The cell's current text is passed so that @GUID, @Creator, @CreateDate
                        ' and unknown formulas can keep what is already there.
                        newValue = EvaluateFieldFormula(fldNameAry, formula, recordAry(rowIndex, 0).ToString, _
                            recordAry(rowIndex, colIndex).ToString)

                        'Store result in record array
                        recordAry(rowIndex, colIndex) = newValue
                    End If
                Next
            Next
        Catch
            rtnStat = False
        End Try

        Return rtnStat

    End Function

    ''' <summary>
    ''' Works row by row through a one-row buffer sized by the formula list, so the grid may not
    ''' have more columns than fldFormulaAry has entries.
    ''' </summary>
    Public Shared Function UpdateFormulas(ByRef dataGrid As DataGridView, ByRef fldFormulaAry() As String, _
        ByRef fldNameAry() As String, ByVal connectionString As String, Optional ByVal runSilently As Boolean = False) As Boolean

        Dim rtnStat As Boolean = True
        Dim formula As String = ""
        Dim newValue As String = ""
        Dim rowIndex As Integer = 0
        Dim colIndex As Integer = 0

        Dim recordAry(,) As Object = Nothing

        runQuietly = runSilently
        _connectionString = connectionString
        ReDim recordAry(0, fldFormulaAry.GetUpperBound(0))

        Try
            ' The last row is never processed, and with fewer than two rows nothing runs and the
            ' result is True. In a grid that allows adding rows, the last row is the new-row
            ' placeholder.
            For rowIndex = 0 To dataGrid.RowCount - 2
                'Get one record at a time
                For colIndex = 0 To dataGrid.ColumnCount - 1
                    recordAry(0, colIndex) = dataGrid.Rows(rowIndex).Cells(colIndex).Value
                Next

                For colIndex = 0 To fldFormulaAry.GetUpperBound(0)
                    formula = fldFormulaAry(colIndex)

                    If formula.Length > 0 Then
                        'Always replace field names with their appropriate values
                        formula = ReplaceFieldNamesWithValues(recordAry, fldNameAry, formula, 0)

                        newValue = EvaluateFieldFormula(fldNameAry, formula, recordAry(0, 0).ToString, _
                            recordAry(0, colIndex).ToString)

                        'Store result in record array
                        recordAry(0, colIndex) = newValue
                    End If
                Next

                'Copy array back to datagrid
                For colIndex = 0 To dataGrid.ColumnCount - 1
                    ' Every column is written back, including ones without a formula, and formula
                    ' results go back as strings.
                    dataGrid.Rows(rowIndex).Cells(colIndex).Value = recordAry(0, colIndex)
                Next
            Next
        Catch
            rtnStat = False
        End Try

        Return rtnStat

    End Function

    ''' <summary>
    ''' Tags are tested with StartsWith in the order below. A new tag that begins with the text of
    ''' an earlier-tested tag is caught by that earlier case.
    ''' </summary>
    Private Shared Function EvaluateFieldFormula(ByRef fldNameAry() As String, ByVal formula As String, _
        ByVal currentUniqueID As String, ByVal currentFieldValue As String) As String

        ' Unknown tags, and arguments that are not valid dates or numbers, fall through with this
        ' value, leaving the field as it was.
        Dim resultStr As String = currentFieldValue
        Dim resultNum As Double = 0.0
        Dim resultDate As Date = Date.Today
        Dim dateStr As String = ""
        Dim i, j, k As Integer

        '@GUID
        'Create a new GUID
        Select Case True
            Case formula.ToLower.StartsWith("@guid")
                'Only update if there isn't an existing GUID in the field
                If currentFieldValue.Length = 0 Then
                    ' An existing GUID is kept, so rerunning formulas does not change record IDs.
                    resultStr = Any.CreateGuidID()
                End If

                '@IF Function
            Case formula.ToLower.StartsWith("@if")
                'Strip off the front part of the function
                formula = formula.Substring("@if(".Length)
                formula = formula.Trim
                ' TrimEnd removes every trailing ")", including any that close a function in the
                ' else part.
                formula = formula.TrimEnd(")"c)

                resultStr = EvaluateIfStatement(formula)

                '@Creator
            Case formula.ToLower.StartsWith("@creator")
                'Only update the CreatorID if the field is empty
                If currentFieldValue.Length = 0 Then
                    resultStr = _userID
                End If

                '@Editor
            Case formula.ToLower.StartsWith("@editor")
                resultStr = _userID

                '@Number - formula math function
            Case formula.ToLower.StartsWith("@number")
                ' RemoveFormulaTag drops all parentheses, so parentheses inside the arithmetic are
                ' removed rather than used for grouping.
                formula = CStr(RemoveFormulaTag(formula, "@number"))
                resultNum = EvaluateNumberFormula(formula)
                resultStr = resultNum.ToString

                '@Text - manually type a text value
            Case formula.ToLower.StartsWith("@text")
                ' Parentheses inside the text are removed too: "@Text(a (b))" yields "a b".
                resultStr = CStr(RemoveFormulaTag(formula, "@text"))

                'Replace "@CR@" with a Carriage Return
                resultStr = resultStr.Replace("@CR@", vbCrLf)

                '@Positive
            Case formula.ToLower.StartsWith("@positive")
                formula = CStr(RemoveFormulaTag(formula, "@positive"))

                'Look for function @Number within the positive formula
                If formula.ToLower.StartsWith("@number") Then
                    ' Only a nested @Number is evaluated. Any other nested tag stays as text,
                    ' fails IsNumeric and leaves the field unchanged.
                    formula = EvaluateFieldFormula(fldNameAry, formula, currentUniqueID, currentFieldValue)
                End If

                If IsNumeric(formula) Then
                    resultNum = Double.Parse(formula)
                    resultNum = Math.Abs(resultNum)
                    resultStr = resultNum.ToString
                End If

                '@Negative
            Case formula.ToLower.StartsWith("@negative")
                formula = CStr(RemoveFormulaTag(formula, "@negative"))

                'Look for function @Number within the negative formula
                If formula.ToLower.StartsWith("@number") Then
                    formula = EvaluateFieldFormula(fldNameAry, formula, currentUniqueID, currentFieldValue)
                End If

                If IsNumeric(formula) Then
                    resultNum = Double.Parse(formula)
                    resultNum = Math.Abs(resultNum)
                    ' The sign is forced, not flipped: both 5 and -5 give -5.
                    resultNum = resultNum * -1.0
                    resultStr = resultNum.ToString
                End If

                '@CreateDate
            Case formula.ToLower.StartsWith("@createdate")
                'Only update the CreateDate if the field is empty
                If currentFieldValue.Length = 0 Or Not IsDate(currentFieldValue) Then
                    resultStr = Date.Now.ToString
                End If

                '@EditDate
            Case formula.ToLower.StartsWith("@editdate")
                'Always update the EditDate with the current date/time
                resultStr = Date.Now.ToString

                '@Today - use for Audit Date field
            Case formula.ToLower.StartsWith("@today")
                ' Relies on the culture's date/time text having a space between date and time; the
                ' part before the first space is kept.
                resultStr = Date.Today.ToString

                'Remove any time value given
                resultStr = resultStr.Substring(0, resultStr.IndexOf(" "))

                '@Now - include Date/Time group for scheduled events
            Case formula.ToLower.StartsWith("@now")
                resultStr = Date.Now.ToString

                '@Year
            Case formula.ToLower.StartsWith("@year")
                formula = CStr(RemoveFormulaTag(formula, "@year"))

                ' An empty or non-date argument falls back to today rather than keeping the field
                ' value.
                If formula.Length > 0 And IsDate(formula) Then
                    resultStr = Year(DateValue(formula)).ToString
                Else
                    resultStr = Year(Date.Today).ToString
                End If

                '@MonthNumber
            Case formula.ToLower.StartsWith("@monthnumber")
                formula = CStr(RemoveFormulaTag(formula, "@monthnumber"))

                If formula.Length > 0 And IsDate(formula) Then
                    resultStr = Month(DateValue(formula)).ToString
                Else
                    resultStr = Month(Date.Today).ToString
                End If

                '@MonthText
            Case formula.ToLower.StartsWith("@monthtext")
                formula = CStr(RemoveFormulaTag(formula, "@monthtext"))

                If formula.Length > 0 And IsDate(formula) Then
                    resultStr = Format(DateValue(formula), "MMMM")
                Else
                    resultStr = Format(Date.Today, "MMMM")
                End If

                '@DayNumber
            Case formula.ToLower.StartsWith("@daynumber")
                formula = CStr(RemoveFormulaTag(formula, "@daynumber"))

                If formula.Length > 0 And IsDate(formula) Then
                    ' "dd" gives two digits, so day 5 yields "05", while @MonthNumber yields "5"
                    ' for month 5.
                    resultStr = Format(DateValue(formula), "dd")
                Else
                    resultStr = Format(Date.Today, "dd")
                End If

                '@DayText
            Case formula.ToLower.StartsWith("@daytext")
                formula = CStr(RemoveFormulaTag(formula, "@daytext"))

                If formula.Length > 0 And IsDate(formula) Then
                    resultStr = Format(DateValue(formula), "dddd")
                Else
                    resultStr = Format(Date.Today, "dddd")
                End If

                '@AddYear
            Case formula.ToLower.StartsWith("@addyear")
                formula = CStr(RemoveFormulaTag(formula, "@addyear"))
                ' The date comes before the comma and the count after it: "@AddYear(D, 2)" gives D
                ' plus two years, with a time part. A comma is required; without one Substring
                ' throws and the whole run returns False.
                dateStr = formula.Substring(0, formula.IndexOf(","))

                'Look for @Today or Date field as first parameter and take its value
                If dateStr.Length = 0 Then
                    ' An empty date argument means today. "@AddYear(, 2)" becomes "<today>, 2", so
                    ' the Replace below still strips the date part.
                    dateStr = Date.Today.ToString
                    formula = dateStr & formula
                End If

                If IsDate(dateStr) Then
                    resultDate = DateValue(dateStr)
                    formula = formula.Replace(dateStr & ",", "").Trim

                    If IsNumeric(formula) Then
                        resultStr = DateAdd(DateInterval.Year, Double.Parse(formula), resultDate).ToString
                    End If
                End If

                '@AddQtr
            Case formula.ToLower.StartsWith("@addqtr")
                formula = CStr(RemoveFormulaTag(formula, "@addqtr"))
                dateStr = formula.Substring(0, formula.IndexOf(","))

                'Look for @Today or Date field as first parameter and take its value
                If dateStr.Length = 0 Then
                    dateStr = Date.Today.ToString
                    formula = dateStr & formula
                End If

                If IsDate(dateStr) Then
                    resultDate = DateValue(dateStr)
                    formula = formula.Replace(dateStr & ",", "").Trim

                    If IsNumeric(formula) Then
                        resultStr = DateAdd(DateInterval.Quarter, Double.Parse(formula), resultDate).ToString
                    End If
                End If

                '@AddMonth
            Case formula.ToLower.StartsWith("@addmonth")
                formula = CStr(RemoveFormulaTag(formula, "@addmonth"))
                dateStr = formula.Substring(0, formula.IndexOf(","))

                'Look for @Today or Date field as first parameter and take its value
                If dateStr.Length = 0 Then
                    dateStr = Date.Today.ToString
                    formula = dateStr & formula
                End If

                If IsDate(dateStr) Then
                    resultDate = DateValue(dateStr)
                    formula = formula.Replace(dateStr & ",", "").Trim

                    If IsNumeric(formula) Then
                        resultStr = DateAdd(DateInterval.Month, Double.Parse(formula), resultDate).ToString
                    End If
                End If

                '@AddWeek
            Case formula.ToLower.StartsWith("@addweek")
                formula = CStr(RemoveFormulaTag(formula, "@addweek"))
                dateStr = formula.Substring(0, formula.IndexOf(","))

                'Look for @Today or Date field as first parameter and take its value
                If dateStr.Length = 0 Then
                    dateStr = Date.Today.ToString
                    formula = dateStr & formula
                End If

                If IsDate(dateStr) Then
                    resultDate = DateValue(dateStr)
                    formula = formula.Replace(dateStr & ",", "").Trim

                    If IsNumeric(formula) Then
                        ' WeekOfYear adds whole seven-day weeks.
                        resultStr = DateAdd(DateInterval.WeekOfYear, Double.Parse(formula), resultDate).ToString
                    End If
                End If

                '@AddDay
            Case formula.ToLower.StartsWith("@addday")
                formula = CStr(RemoveFormulaTag(formula, "@addday"))

                dateStr = formula.Substring(0, formula.IndexOf(","))

                'Look for @Today or Date field as first parameter and take its value
                If dateStr.Length = 0 Then
                    dateStr = Date.Today.ToString
                    formula = dateStr & formula
                End If

                If IsDate(dateStr) Then
                    resultDate = DateValue(dateStr)
                    formula = formula.Replace(dateStr & ",", "").Trim

                    If IsNumeric(formula) Then
                        resultStr = DateAdd(DateInterval.DayOfYear, Double.Parse(formula), resultDate).ToString
                    End If
                End If

                '@NextMonth
            Case formula.ToLower.StartsWith("@nextmonth")
                formula = CStr(RemoveFormulaTag(formula, "@nextmonth"))

                If formula.Length = 0 Then
                    formula = Date.Today.ToString
                End If

                If IsDate(formula) Then
                    resultDate = DateValue(formula)
                    resultStr = DateAdd(DateInterval.Month, 1.0, resultDate).ToString
                End If

                '@NextQtr
            Case formula.ToLower.StartsWith("@nextqtr")
                formula = CStr(RemoveFormulaTag(formula, "@nextqtr"))

                If formula.Length = 0 Then
                    formula = Date.Today.ToString
                End If

                If IsDate(formula) Then
                    resultDate = DateValue(formula)
                    resultStr = DateAdd(DateInterval.Quarter, 1.0, resultDate).ToString
                End If

                '@NextHalfYear
            Case formula.ToLower.StartsWith("@nexthalfyear")
                formula = CStr(RemoveFormulaTag(formula, "@nexthalfyear"))

                If formula.Length = 0 Then
                    formula = Date.Today.ToString
                End If

                If IsDate(formula) Then
                    resultDate = DateValue(formula)
                    resultStr = DateAdd(DateInterval.Month, 6.0, resultDate).ToString
                End If

                '@NextYear
            Case formula.ToLower.StartsWith("@nextyear")
                formula = CStr(RemoveFormulaTag(formula, "@nextyear"))

                If formula.Length = 0 Then
                    formula = Date.Today.ToString
                End If

                If IsDate(formula) Then
                    resultDate = DateValue(formula)
                    resultStr = DateAdd(DateInterval.Year, 1.0, resultDate).ToString
                End If

                '@Anniversary - Update to next anniversary year
            Case formula.ToLower.StartsWith("@anniversary")
                ' Moves the date's month and day into the current year and, if that day has
                ' already passed, one year later.
                formula = CStr(RemoveFormulaTag(formula, "@anniversary"))

                If formula.Length = 0 Then
                    formula = Date.Today.ToString
                End If

                If IsDate(formula) Then
                    resultDate = DateValue(formula)
                    j = resultDate.Month
                    i = resultDate.Day
                    k = Date.Today.Year

                    ' DateSerial rolls an invalid day forward, so 29 February in a non-leap year
                    ' becomes 1 March.
                    resultDate = DateSerial(k, j, i)

                    If resultDate < Date.Today Then
                        'Add another year
                        resultStr = DateAdd(DateInterval.Year, 1.0, resultDate).ToString
                    Else
                        resultStr = resultDate.ToString
                    End If
                End If
        End Select

        Return resultStr
    End Function

    ''' <summary>
    ''' Cuts formulaTag off by its length alone, so the formula must start with it. Strips every
    ''' parenthesis in the rest, not just the outer pair, then trims. The return type is Object,
    ''' hence the CStr at each call.
    ''' </summary>
    Private Shared Function RemoveFormulaTag(ByVal formula As String, ByVal formulaTag As String)
        Dim resultStr As String = ""

        resultStr = formula.Substring(formulaTag.Length)
        resultStr = resultStr.Replace("(", "")
        resultStr = resultStr.Replace(")", "")
        resultStr = resultStr.Trim

        Return resultStr
    End Function

    ''' <summary>
    ''' On any exception, such as a Nothing cell or fewer columns than names, the original formula
    ''' is returned untrimmed and unreplaced.
    ''' </summary>
    Private Shared Function ReplaceFieldNamesWithValues(ByRef dataAry(,) As Object, ByRef fldNameAry() As String, _
        ByVal formula As String, ByVal rowIndex As Integer) As String

        Dim resultStr As String = ""
        Dim orgFormula As String = formula
        Dim j As Integer = 0

        Try
            'Replace all field names in formula with the corresponding value object
            For j = 0 To fldNameAry.GetUpperBound(0)
                'Preface the field name with the _fldLeftBracket
                formula = formula.Replace(_fldLeftBracket & fldNameAry(j) & _fldRightBracket, dataAry(rowIndex, j).ToString)
            Next

            resultStr = formula.Trim

        Catch ex As Exception
            resultStr = orgFormula
        End Try

        Return resultStr
    End Function

    Private Shared Function EvaluateNumberFormula(ByVal formula As String) As Double
        Const delim As String = ";"
        Dim args() As String = Nothing
        Dim value1 As Double = 0.0
        Dim value2 As Double = 0.0
        Dim op As String = ""
        Dim splitStr() As String = Nothing
        Dim resultDbl As Double = 0.0
        Dim j As Integer = 0

        formula = formula.Trim

        If formula.Contains(delim) Then
            args = formula.Split(CType(delim, Char))
        Else
            ReDim args(0)
            args(0) = formula
        End If

        Try
            'Process arguments array
            For j = 0 To args.GetUpperBound(0)
                'Note formula order opposite of calculation order
                args(j) = args(j).Trim

                ' Tokens must be separated by exactly one space. Extra spaces give more parts, no
                ' case below matches, and the previous step's operator and values are applied
                ' again.
                If args(j).Contains(" ") Then
                    splitStr = args(j).Split(CType(" ", Char))

                    'Check number of elements in array and assign values accordingly
                    'Examples:   +  12  - gives sum of resultDbl
                    '          25 + 12  - gives 37
                    '           100 -25 - gives 75
                    'Note possibility of using only operator and second value

                    Select Case splitStr.GetUpperBound(0)
                        Case 0
                            'only operator
                            op = splitStr(0).Trim
                        Case 1
                            'only operator and second value
                            value1 = resultDbl
                            op = splitStr(0).Trim
                            value2 = Double.Parse(splitStr(1).Trim)
                        Case 2
                            'operator and both values
                            value1 = Double.Parse(splitStr(0).Trim)
                            op = splitStr(1).Trim
                            value2 = Double.Parse(splitStr(2).Trim)
                    End Select

                    'evaluate math functions
                    Select Case op.ToLower
                        Case "+"
                            resultDbl = value1 + value2
                        Case "-"
                            resultDbl = value1 - value2
                        Case "*"
                            resultDbl = value1 * value2
                        Case "/"
                            ' This is Double division, so a zero divisor yields Infinity or NaN,
                            ' not an exception.
                            resultDbl = value1 / value2
                        Case "^"
                            'Implement exponent
                            resultDbl = GetExponentValue(value1, value2)
                        ' "200 % 15" gives 30.
                        Case "%"
                            'Implement perecent
                            'Convert to decimal value
                            value2 = value2 / 100.0
                            resultDbl = value1 * value2
                        Case "mod"
                            'get modulus
                            resultDbl = value1 Mod value2
                        ' Uses only the left value: "16 sqrt 0" gives 4, while "sqrt 9" takes the
                        ' root of the running result.
                        Case "sqrt"
                            'get square root
                            resultDbl = Math.Sqrt(value1)
                        ' An unknown operator resets the running result to 0.
                        Case Else
                            resultDbl = 0.0
                    End Select
                End If
            Next
        Catch ex As Exception
            ' One unparsable number discards all earlier steps and returns 0.
            resultDbl = 0.0
        Finally
            args = Nothing
            splitStr = Nothing
        End Try

        Return resultDbl
    End Function

    ''' <summary>
    ''' A whole exponent multiplies the value that many times, and 0 gives 1; a negative or
    ''' fractional one takes the power itself, so 2^-1 yields 0.5.
    ''' </summary>
    Private Shared Function GetExponentValue(ByVal value1 As Double, ByVal value2 As Double) As Double
        'Get value1 Exponted by Value2  ie) 3^2 = 9
        Dim i As Integer = 0
        Dim resultDbl As Double = 1.0

        If value2 < 0 OrElse value2 <> Int(value2) Then Return value1 ^ value2

        'Multiply resultdbl by value1 value2 amount of times
        For i = 1 To CInt(value2)
            resultDbl *= value1
        Next

        Return resultDbl
    End Function

    ''' <summary>
    ''' Needs at least two "!" separators. With fewer, reading the parts throws before the Try and
    ''' ends the whole run with False.
    ''' </summary>
    Private Shared Function EvaluateIfStatement(ByVal formula As String) As String
        Dim resultStr As String = ""

        'Example formula: [ Field1 = "Solar" ! Field2 & " " & Field7 ! "XXXXX" ]
        'The ! delim char separates the 3 parts of this formula.
        'Format of formula: Condition ! Then Value ! Else Value

        Dim condition, expression1, expression2 As String
        Dim args() As String = formula.Split(CChar(_delimCalc))
        Dim part1() As String = Nothing

        'Set value to first part in formula array, i.e. condition
        condition = args(0).Trim

        'Remaining two places in formula are for the two possible result values
        expression1 = args(1).Trim
        expression2 = args(2).Trim

        Dim leftValue As Object = 0
        Dim rightValue As Object = 0
        Dim operator1 As String = ""

        'Evaluate any formula, with nothing else passed
        expression1 = EvaluateFieldFormula(Nothing, expression1, "", "")
        expression2 = EvaluateFieldFormula(Nothing, expression2, "", "")

        Try
            'Separate condition into two parts
            'Extract leftValue and operator & rightValue
            part1 = condition.Split(CType(" ", Char))
            ' The condition is split on single spaces into left, operator and right, where "DOES
            ' NOT CONTAIN" takes three parts. Quotes are not removed, so both sides must be
            ' written alike. A condition with fewer than three parts throws and the result is "".
            leftValue = part1(0)
            operator1 = part1(1).ToUpper
            rightValue = part1(2)
            If operator1 = "DOES" AndAlso part1.Length > 4 Then operator1 = String.Join(" ", part1, 1, 3).ToUpper : rightValue = part1(4)

            'Set return variable to expression2 (negative) if the other condition cannot be met
            resultStr = expression2

            ' Numbers are compared only when both sides are numeric; otherwise the upper-cased
            ' text is compared, so "solar" = "SOLAR" is true.
            Select Case operator1
                Case "="
                    'Manage case sensitivity
                    If IsNumeric(leftValue) And IsNumeric(rightValue) Then
                        'Compare left value and right value for a match
                        If Double.Parse(leftValue.ToString) = Double.Parse(rightValue.ToString) Then
                            resultStr = expression1
                        End If
                    Else
                        If leftValue.ToString.ToUpper = rightValue.ToString.ToUpper Then
                            resultStr = expression1
                        End If
                    End If
                Case ">="
                    'Compare left value and right value for greater than or equal
                    If IsNumeric(leftValue) And IsNumeric(rightValue) Then
                        If Double.Parse(leftValue.ToString) >= Double.Parse(rightValue.ToString) Then
                            resultStr = expression1
                        End If
                    Else
                        If leftValue.ToString.ToUpper >= rightValue.ToString.ToUpper Then
                            resultStr = expression1
                        End If
                    End If
                Case "<="
                    'Compare left value and right value for not greater than
                    If IsNumeric(leftValue) And IsNumeric(rightValue) Then
                        If Double.Parse(leftValue.ToString) <= Double.Parse(rightValue.ToString) Then
                            resultStr = expression1
                        End If
                    Else
                        If leftValue.ToString.ToUpper <= rightValue.ToString.ToUpper Then
                            resultStr = expression1
                        End If
                    End If
                Case ">"
                    'Compare left value and right value for greater than
                    If IsNumeric(leftValue) And IsNumeric(rightValue) Then
                        If Double.Parse(leftValue.ToString) > Double.Parse(rightValue.ToString) Then
                            resultStr = expression1
                        End If
                    Else
                        If leftValue.ToString.ToUpper > rightValue.ToString.ToUpper Then
                            resultStr = expression1
                        End If
                    End If
                Case "<"
                    'Compare left value and right value for less than
                    If IsNumeric(leftValue) And IsNumeric(rightValue) Then
                        If Double.Parse(leftValue.ToString) < Double.Parse(rightValue.ToString) Then
                            resultStr = expression1
                        End If
                    Else
                        If leftValue.ToString.ToUpper < rightValue.ToString.ToUpper Then
                            resultStr = expression1
                        End If
                    End If
                Case "<>", "!="
                    'Compare left value and right value for a mismatch
                    If IsNumeric(leftValue) And IsNumeric(rightValue) Then
                        If Double.Parse(leftValue.ToString) <> Double.Parse(rightValue.ToString) Then
                            resultStr = expression1
                        End If
                    Else
                        If leftValue.ToString.ToUpper <> rightValue.ToString.ToUpper Then
                            resultStr = expression1
                        End If
                    End If
                ' Unlike the comparisons above, CONTAINS is case-sensitive.
                Case "CONTAINS"
                    'Check whether the left value contains the right value
                    If leftValue.ToString.Contains(rightValue.ToString) Then
                        resultStr = expression1
                    End If
                Case "DOES NOT CONTAIN"
                    'Check whether the left value does not contain the right value
                    If Not leftValue.ToString.Contains(rightValue.ToString) Then
                        resultStr = expression1
                    End If
            End Select
        Catch
            ' A failure yields "", not the else value.
            resultStr = ""
        Finally
            part1 = Nothing
        End Try

        Return resultStr
    End Function

End Class
