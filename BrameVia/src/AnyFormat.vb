''' <summary>
''' Formats one string value by a case-insensitive tag naming the style: lower, upper or proper
''' case, a date or time form, or number, currency or percent with an optional digit count. The
''' input passes through the matching VB conversion function. Any exception, such as text that is
''' not a date or a bad digit character, returns the original value.
''' </summary>
Public NotInheritable Class AnyFormat
    Shared Function FormatValue(ByVal oldValue As String, ByVal formatTag As String) As String
        Dim result, strDigits As String
        Dim bParens As Boolean = False
        Dim dig As Integer = -1


        ' Preset to the input, so any tag that matches no branch returns oldValue unchanged.
        FormatValue = oldValue
        result = oldValue
        strDigits = ""

        Try
            ' Named tags match the whole tag, ignoring case; date and time names may include a
            ' space. A Nothing tag throws here and ends in the catch.
            Dim lowerTag As String = formatTag.ToLower
            If lowerTag = "lower" Then
                result = result.ToLower

            ElseIf lowerTag = "upper" Then
                result = result.ToUpper

            ElseIf lowerTag = "proper" Then
                result = StrConv(result, vbProperCase)

            ElseIf lowerTag = "shortdate" OrElse lowerTag = "short date" Then
                ' CDate parses using the current culture, so text it cannot read as a date throws
                ' and the original comes back.
                result = FormatDateTime(CDate(result), DateFormat.ShortDate)

            ElseIf lowerTag = "longdate" OrElse lowerTag = "long date" Then
                result = FormatDateTime(CDate(result), DateFormat.LongDate)

            ElseIf lowerTag = "shorttime" OrElse lowerTag = "short time" Then
                result = FormatDateTime(CDate(result), DateFormat.ShortTime)

            ElseIf lowerTag = "longtime" OrElse lowerTag = "long time" Then
                result = FormatDateTime(CDate(result), DateFormat.LongTime)

            ElseIf lowerTag = "date" Then
                result = FormatDateTime(CDate(result), DateFormat.GeneralDate)

            Else
                Select Case True

                    Case formatTag.ToLower.StartsWith("number")
                        dig = -1
                        bParens = False
                        ' The last tag character sets the options. "number2" gives dig 2. Plain
                        ' "number" ends in "r", so dig stays -1 and the default digit count
                        ' applies.
                        strDigits = formatTag.Substring(formatTag.Length - 1, 1)

                        If IsNumeric(strDigits) Then
                            dig = Integer.Parse(strDigits)

                        ElseIf strDigits.ToLower = "t" Then
                            bParens = True
                            ' A trailing "t" turns on parentheses for negatives and reads the
                            ' digit before it, so "number2t" gives dig 2. "numbert" fails to parse
                            ' "r" and returns the original.
                            strDigits = formatTag.Substring(formatTag.Length - 2, 1)
                            dig = Integer.Parse(strDigits)
                        End If

                        ' True converts to -1, which is TriState.True, so parentheses are
                        ' explicitly off unless "t" was given.
                        result = FormatNumber(result, dig, TriState.UseDefault, CType(bParens, TriState), TriState.UseDefault)

                    Case formatTag.ToLower.StartsWith("currency")
                        dig = -1
                        bParens = False
                        strDigits = formatTag.Substring(formatTag.Length - 1, 1)

                        If IsNumeric(strDigits) Then
                            dig = Integer.Parse(strDigits)
                        ElseIf strDigits.ToLower = "t" Then
                            bParens = True
                            strDigits = formatTag.Substring(formatTag.Length - 2, 1)
                            dig = Integer.Parse(strDigits)
                        End If

                        result = FormatCurrency(result, dig, TriState.UseDefault, CType(bParens, TriState), TriState.UseDefault)

                    Case formatTag.ToLower.StartsWith("percent")
                        dig = -1
                        strDigits = formatTag.Substring(formatTag.Length - 1, 1)

                        ' Percent formats only with a trailing digit. Plain "percent" ends in "t",
                        ' so the value passes through unformatted.
                        If IsNumeric(strDigits) Then
                            dig = Integer.Parse(strDigits)
                            result = FormatPercent(result, dig, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                        End If

                End Select
            End If

            FormatValue = result

        Catch ex As Exception
            FormatValue = oldValue
        End Try

    End Function
End Class
