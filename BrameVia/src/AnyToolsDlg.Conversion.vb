Partial Friend NotInheritable Class AnyToolsDlg
    Inherits System.Windows.Forms.Form

#Region " CalculateConversion "

    ''' <summary>
    ''' Reads the type, number and unit combo boxes, converts with a fixed factor per source and
    ''' target pair, and writes the result to txtConvertResults. It returns True only after a result
    ''' is written. Every validation exit leaves the Boolean at its default of False, so the caller
    ''' can tell a warning from a shown result.
    ''' </summary>
    Private Function CalculateConversion() As Boolean

        ' Holds the single output value. It is not assigned before the category Select, and each
        ' matched Case assigns it exactly once, so the closing ToString sees either that one
        ' assignment or the Double default. No branch reads it back, so a factor in one row never
        ' feeds into another.
        Dim ConversionResults As Double
        ' Parsed once from txtConvertNum and then only read, so every branch scales the same
        ' input. Negative and fractional values pass through unchanged in form: -10 feet to inches
        ' gives -10 * 12 = -120, and 0.5 gallon(s) to pint(s) gives 4.
        Dim ConversionNum As Double
        ' Lowercased once when read, unlike FromType and ToType. Those keep the case the user
        ' typed and are lowercased again by each Select that tests them, through ToLower or LCase.
        Dim ConversionType As String
        ' Source unit label, compared only after lowercasing. It picks the outer Case inside the
        ' chosen category, and that Case in turn picks the row of factors.
        Dim FromType As String
        ' Target unit label, compared only after lowercasing. It picks the factor within the row
        ' chosen by FromType; a label outside that row falls to the inner Case Else.
        Dim ToType As String

        ' Lowercased once here so the Case labels below compare without regard to case.
        ConversionType = cboType.Text.ToLower

        ' The checks run in the order type, number, source, target, so only the first missing
        ' field is reported and nothing is parsed without a type.
        If Len(ConversionType) = 0 Then
            ' The check tests length only, not membership, and the text is not trimmed. A type of
            ' only spaces, or any word outside the six categories, passes here and later matches
            ' no category.
            ShowErrorMessage("Please select the type of Conversion.")
            ' Leaving here skips every later assignment. txtConvertResults keeps whatever text it
            ' held from an earlier call, and the function result stays False.
            Exit Function
        End If

        ' The blank check comes before IsNumeric so an empty or all-space box gets its own
        ' message. Only this check trims; IsNumeric and CType see the untrimmed text.
        If txtConvertNum.Text.Trim.Length > 0 Then
            ' Text that fails IsNumeric never reaches CType, so a non-numeric entry ends with a
            ' message instead of a conversion exception from the cast.
            If IsNumeric(txtConvertNum.Text) = False Then
                ' This is the second check. The type is already known to be non-empty, but neither
                ' unit box has been looked at yet, so with a bad number and a missing unit only
                ' this message appears.
                ShowErrorMessage("Please enter a valid number to convert.")
                ' Returns False without touching txtConvertResults, the same outcome as every
                ' other validation exit.
                Exit Function
            Else
                ' IsNumeric and CType both follow the current culture, so the decimal separator is
                ' the one in the user's regional settings. The IsNumeric test above guards this
                ' conversion.
                ConversionNum = CType(txtConvertNum.Text, Double)
            End If
        Else
            ' Reached when the number box is empty or whitespace only. Input of that kind never
            ' reaches IsNumeric, so it can only get this message and never the invalid-number one.
            ShowErrorMessage("Please enter a number to convert.")
            ' Same exit as the other checks: no result is written and False is returned.
            Exit Function
        End If

        ' Trimmed so spaces around a typed unit still match the lowercase Case labels below.
        FromType = cboFrom.Text.Trim

        ' Measured after the trim, so a source box holding only spaces fails here just as an empty
        ' one does.
        If FromType.Length = 0 Then
            ' ConversionNum has already been parsed at this point, but it is thrown away because
            ' the function exits before the Select is reached.
            ShowErrorMessage("Please select the source type.")
            ' Like the other validation exits, this leaves the Boolean result False.
            Exit Function
        End If

        ' Trimmed but not lowercased here. Each inner Select lowercases ToType again with ToLower
        ' or LCase before matching.
        ToType = cboTo.Text.Trim

        ' This is the last of the four checks. Once it passes, the function always writes a result
        ' and returns True, whether or not the unit pair is one the tables know.
        If ToType.Length = 0 Then
            ' Only reached when the type, the number and the source unit are all present.
            ShowErrorMessage("Please select the target type.")
            ' The exit leaves txtConvertResults untouched, so the box can still show a value from
            ' an earlier, different set of inputs.
            Exit Function
        End If

        ' Matching is on lowercase text, so each Case label must equal the combo item text once
        ' lowercased, including parts such as "(s)". A type that matches no Case leaves
        ' ConversionResults at 0.
        Select Case ConversionType

                ' *************************************************************************
                '
                '   Length
                '
                ' *************************************************************************

            Case "length"

                ' String.ToLower is used here, while every other source and target Select uses
                ' LCase. Both produce lowercase text, so the labels below match in the same way.
                Select Case FromType.ToLower

                        ' *************************************************************************
                        ' convert kilometer(s)
                        ' *************************************************************************

                    Case "kilometer(s)"
                        ' Each length source block tests the same nine target labels. Any pair
                        ' made from those nine gets a factor, and only a label outside them falls
                        ' to Case Else.
                        Select Case ToType.ToLower
                            Case "kilometer(s)"
                                ' When source and target are the same unit, the input comes back
                                ' unchanged with no multiplication: 7 kilometer(s) stays 7. Every
                                ' category has an identity row of this form.
                                ConversionResults = ConversionNum
                            Case "meter(s)"
                                ' Metric-to-metric steps are powers of ten: 2.5 km * 1000 = 2500
                                ' m, and with 10 decimeters per meter 1 km is 10000 dm.
                                ConversionResults = ConversionNum * 1000
                            Case "decimeter(s)"
                                ' The metric targets add one zero per step: 10000 dm, 100000 cm
                                ' and 1000000 mm per kilometer.
                                ConversionResults = ConversionNum * 10000
                            Case "centimeter(s)"
                                ConversionResults = ConversionNum * 100000
                            Case "millimeter(s)"
                                ConversionResults = ConversionNum * 1000000
                            Case "statute mile(s)"
                                ' Factors to imperial units are rounded, so round trips drift. For
                                ' example, 1 km gives 0.6214 mi, and 0.6214 * 1.60934 gives about
                                ' 1.00004 km.
                                ConversionResults = ConversionNum * 0.6214
                            Case "yard(s)"
                                ' 1093.6 is the meter row's 1.0936 times 1000, so 2 km gives
                                ' 2187.2 yd.
                                ConversionResults = ConversionNum * 1093.6
                            Case "feet"
                                ' 3280.8 is the meter factor 3.2808 times 1000, so 0.5 km gives
                                ' 1640.4 ft.
                                ConversionResults = ConversionNum * 3280.8
                            Case "inches"
                                ' 39370 is 39.37 inches per meter times 1000, so 0.1 km gives 3937
                                ' in.
                                ConversionResults = ConversionNum * 39370
                            Case Else
                                ' -1 marks a target unit with no factor for this source unit. It
                                ' is written to the result box like any other value.
                                ConversionResults = -1
                        End Select


                        ' *************************************************************************
                        ' convert meter(s)
                        ' *************************************************************************

                    Case "meter(s)"
                        ' From this block onward, ToType is lowercased with LCase before matching.
                        ' Each target label below must therefore be written fully in lowercase to
                        ' be reachable.
                        Select Case LCase(ToType)
                            Case "kilometer(s)"
                                ' Moving to a larger metric unit divides instead of multiplying:
                                ' 2500 m / 1000 = 2.5 km, the inverse of the kilometer row's
                                ' factor.
                                ConversionResults = ConversionNum / 1000
                            Case "meter(s)"
                                ConversionResults = ConversionNum
                            Case "decimeter(s)"
                                ConversionResults = ConversionNum * 10
                            Case "centimeter(s)"
                                ConversionResults = ConversionNum * 100
                            Case "millimeter(s)"
                                ConversionResults = ConversionNum * 1000
                            Case "statute mile(s)"
                                ' 0.0006214 is the kilometer factor 0.6214 divided by 1000, so
                                ' 1609 m gives about 0.9998 mi.
                                ConversionResults = ConversionNum * 0.0006214
                            Case "yard(s)"
                                ' 1.0936 yards per meter, so 100 m gives 109.36 yd.
                                ConversionResults = ConversionNum * 1.0936
                            Case "feet"
                                ConversionResults = ConversionNum * 3.2808
                            Case "inches"
                                ' 39.37 inches per meter, so 2 m gives 78.74 in.
                                ConversionResults = ConversionNum * 39.37
                            Case Else
                                ConversionResults = -1
                        End Select


                        ' *************************************************************************
                        ' convert decimeter(s)
                        ' *************************************************************************

                    Case "decimeter(s)"
                        Select Case LCase(ToType)
                            Case "kilometer(s)"
                                ' The decimeter row is the meter row moved by one power of ten.
                                ' Each metric divisor is ten times the meter one, and each
                                ' imperial factor is a tenth of it, for example 0.10936 yd and
                                ' 3.937 in per decimeter.
                                ConversionResults = ConversionNum / 10000
                            Case "meter(s)"
                                ConversionResults = ConversionNum / 10
                            Case "decimeter(s)"
                                ConversionResults = ConversionNum
                            Case "centimeter(s)"
                                ConversionResults = ConversionNum * 10
                            Case "millimeter(s)"
                                ConversionResults = ConversionNum * 100
                            Case "statute mile(s)"
                                ' 5000 dm, which is 500 m, gives 5000 * 0.00006214 = 0.3107 mi.
                                ConversionResults = ConversionNum * 0.00006214
                            Case "yard(s)"
                                ConversionResults = ConversionNum * 0.10936
                            Case "feet"
                                ConversionResults = ConversionNum * 0.32808
                            Case "inches"
                                ConversionResults = ConversionNum * 3.937
                            Case Else
                                ConversionResults = -1
                        End Select


                        ' *************************************************************************
                        ' convert centimeter(s)
                        ' *************************************************************************

                    Case "centimeter(s)"
                        Select Case LCase(ToType)
                            Case "kilometer(s)"
                                ' 100000 centimeters make one kilometer, so 250000 cm / 100000 =
                                ' 2.5 km.
                                ConversionResults = ConversionNum / 100000
                            Case "meter(s)"
                                ConversionResults = ConversionNum / 100
                            Case "decimeter(s)"
                                ConversionResults = ConversionNum / 10
                            Case "centimeter(s)"
                                ConversionResults = ConversionNum
                            Case "millimeter(s)"
                                ConversionResults = ConversionNum * 10
                            Case "statute mile(s)"
                                ' The centimeter imperial factors are the meter ones divided by
                                ' 100: 0.000006214 mi, 0.010936 yd, 0.032808 ft and 0.3937 in per
                                ' centimeter.
                                ConversionResults = ConversionNum * 0.000006214
                            Case "yard(s)"
                                ConversionResults = ConversionNum * 0.010936
                            Case "feet"
                                ConversionResults = ConversionNum * 0.032808
                            Case "inches"
                                ' 30 cm * 0.3937 gives 11.811 in.
                                ConversionResults = ConversionNum * 0.3937
                            Case Else
                                ConversionResults = -1
                        End Select


                        ' *************************************************************************
                        ' convert millimeter(s)
                        ' *************************************************************************

                    Case "millimeter(s)"
                        Select Case LCase(ToType)
                            Case "kilometer(s)"
                                ' 1000000 millimeters make one kilometer, so 500 mm gives 0.0005
                                ' km.
                                ConversionResults = ConversionNum / 1000000
                            Case "meter(s)"
                                ConversionResults = ConversionNum / 1000
                            Case "decimeter(s)"
                                ConversionResults = ConversionNum / 100
                            Case "centimeter(s)"
                                ConversionResults = ConversionNum / 10
                            Case "millimeter(s)"
                                ConversionResults = ConversionNum
                            Case "statute mile(s)"
                                ' The millimeter imperial factors are the meter ones divided by
                                ' 1000. Products this small switch to exponent form when shown, so
                                ' 1 mm to statute mile(s) displays 6.214E-07.
                                ConversionResults = ConversionNum * 0.0000006214
                            Case "yard(s)"
                                ConversionResults = ConversionNum * 0.0010936
                            Case "feet"
                                ConversionResults = ConversionNum * 0.0032808
                            Case "inches"
                                ' 25 mm * 0.03937 gives 0.98425 in.
                                ConversionResults = ConversionNum * 0.03937
                            Case Else
                                ConversionResults = -1
                        End Select


                        ' *************************************************************************
                        ' convert mile(s)
                        ' *************************************************************************

                    Case "statute mile(s)"
                        ' For imperial targets the mile block uses the whole-number counts 1760
                        ' yards, 5280 feet and 63360 inches per mile, so those conversions involve
                        ' no rounded factor.
                        Select Case LCase(ToType)
                            Case "kilometer(s)"
                                ' This factor is not the reciprocal of the forward one (1 / 0.6214
                                ' is about 1.60927), so kilometers to miles and back comes close
                                ' but is not exact.
                                ConversionResults = ConversionNum * 1.60934
                            Case "meter(s)"
                                ' 3 mi * 1609.34 gives 4828.02 m.
                                ConversionResults = ConversionNum * 1609.34
                            Case "decimeter(s)"
                                ConversionResults = ConversionNum * 16093.44
                            Case "centimeter(s)"
                                ConversionResults = ConversionNum * 160934.4
                            Case "millimeter(s)"
                                ' 1609344 mm per mile follows from 63360 inches * 25.4 mm.
                                ConversionResults = ConversionNum * 1609344
                            Case "statute mile(s)"
                                ConversionResults = ConversionNum
                            Case "yard(s)"
                                ' 1760 yards per mile, so 0.25 mi gives 440 yd.
                                ConversionResults = ConversionNum * 1760
                            Case "feet"
                                ConversionResults = ConversionNum * 5280
                            Case "inches"
                                ' 63360 inches per mile is 5280 feet * 12.
                                ConversionResults = ConversionNum * 63360
                            Case Else
                                ConversionResults = -1
                        End Select


                        ' *************************************************************************
                        ' convert yard(s)
                        ' *************************************************************************

                    Case "yard(s)"
                        ' Every metric factor in the yard block is 0.9144 moved by a power of ten
                        ' (0.0009144 km, 9.144 dm, 91.44 cm, 914.4 mm). 0.9144 m is three times
                        ' the 0.3048 m foot used in the next block.
                        Select Case LCase(ToType)
                            Case "kilometer(s)"
                                ConversionResults = ConversionNum * 0.0009144
                            Case "meter(s)"
                                ConversionResults = ConversionNum * 0.9144
                            Case "decimeter(s)"
                                ' 10 yd * 9.144 gives 91.44 dm.
                                ConversionResults = ConversionNum * 9.144
                            Case "centimeter(s)"
                                ConversionResults = ConversionNum * 91.44
                            Case "millimeter(s)"
                                ConversionResults = ConversionNum * 914.4
                            Case "statute mile(s)"
                                ' With 1760 yards per mile the factor is a division: 880 yd gives
                                ' 0.5 mi.
                                ConversionResults = ConversionNum / 1760
                            Case "yard(s)"
                                ConversionResults = ConversionNum
                            Case "feet"
                                ' 3 feet per yard, so 12 yd gives 36 ft. The 36 inches per yard
                                ' below is 3 * 12.
                                ConversionResults = ConversionNum * 3
                            Case "inches"
                                ConversionResults = ConversionNum * 36
                            Case Else
                                ConversionResults = -1
                        End Select


                        ' *************************************************************************
                        ' convert feet
                        ' *************************************************************************

                    Case "feet"
                        ' The feet block divides to reach larger imperial units and multiplies to
                        ' reach smaller ones, using whole-number counts throughout: 15 ft / 3 = 5
                        ' yd.
                        Select Case LCase(ToType)
                            Case "kilometer(s)"
                                ' 0.0003048 km per foot is 0.3048 m / 1000, so 1000 ft gives
                                ' 0.3048 km.
                                ConversionResults = ConversionNum * 0.0003048
                            Case "meter(s)"
                                ' 0.3048 m per foot and 2.54 cm per inch are exact, so feet and
                                ' inches convert to metric units without rounding.
                                ConversionResults = ConversionNum * 0.3048
                            Case "decimeter(s)"
                                ConversionResults = ConversionNum * 3.048
                            Case "centimeter(s)"
                                ConversionResults = ConversionNum * 30.48
                            Case "millimeter(s)"
                                ConversionResults = ConversionNum * 304.8
                            Case "statute mile(s)"
                                ' 5280 feet per mile, so 10560 ft / 5280 gives 2 mi.
                                ConversionResults = ConversionNum / 5280
                            Case "yard(s)"
                                ConversionResults = ConversionNum / 3
                            Case "feet"
                                ConversionResults = ConversionNum
                            Case "inches"
                                ' 12 inches per foot, so 6 ft gives 72 in.
                                ConversionResults = ConversionNum * 12
                            Case Else
                                ConversionResults = -1
                        End Select


                        ' *************************************************************************
                        ' convert inch(es)
                        ' *************************************************************************

                    Case "inches"
                        ' The inch block spreads 2.54 cm per inch across the metric units:
                        ' 0.0000254 km, 0.0254 m, 0.254 dm and 25.4 mm.
                        Select Case LCase(ToType)
                            Case "kilometer(s)"
                                ConversionResults = ConversionNum * 0.0000254
                            Case "meter(s)"
                                ConversionResults = ConversionNum * 0.0254
                            Case "decimeter(s)"
                                ConversionResults = ConversionNum * 0.254
                            Case "centimeter(s)"
                                ConversionResults = ConversionNum * 2.54
                            Case "millimeter(s)"
                                ' 4 in * 25.4 gives 101.6 mm.
                                ConversionResults = ConversionNum * 25.4
                            Case "statute mile(s)"
                                ' 63360 inches make one mile, so 31680 in gives 0.5 mi.
                                ConversionResults = ConversionNum / 63360
                            Case "yard(s)"
                                ConversionResults = ConversionNum / 36
                            Case "feet"
                                ' 24 in / 12 gives 2 ft.
                                ConversionResults = ConversionNum / 12
                            Case "inches"
                                ConversionResults = ConversionNum
                            Case Else
                                ConversionResults = -1
                        End Select

                    ' A source unit not listed under length also yields -1.
                    Case Else
                        ' The length and area outer Selects both end with this fallback. For these
                        ' two categories, an unknown source unit and an unknown target unit both
                        ' show -1.
                        ConversionResults = -1
                End Select

                ' *************************************************************************
                '
                '   Area
                '
                ' *************************************************************************

            Case "area"

                ' Area has three units, and each source block tests all three as targets, so every
                ' pair of listed area units has a factor.
                Select Case LCase(FromType)

                        ' *************************************************************************
                        ' hectares
                        ' *************************************************************************

                    Case "hectares"
                        Select Case LCase(ToType)
                            Case "hectares"
                                ' Identity row: 12 hectares stays 12.
                                ConversionResults = ConversionNum
                            Case "acres"
                                ' 10 hectares * 2.47 gives 24.7 acres. The factor is rounded, and
                                ' 2.47 * 0.4047 is about 0.9996, so converting acres back to
                                ' hectares is not an exact inverse.
                                ConversionResults = ConversionNum * 2.47
                            Case "square rods"
                                ' 395.2 is 2.47 acres * 160 square rods per acre, so 1 hectare
                                ' gives 395.2 square rods.
                                ConversionResults = ConversionNum * 395.2
                            Case Else
                                ConversionResults = -1
                        End Select


                        ' *************************************************************************
                        ' acres
                        ' *************************************************************************

                    Case "acres"
                        Select Case LCase(ToType)
                            Case "hectares"
                                ' 0.4047 hectares per acre, so 4 acres gives 1.6188 ha.
                                ConversionResults = ConversionNum * 0.4047
                            Case "acres"
                                ConversionResults = ConversionNum
                            Case "square rods"
                                ' 160 square rods per acre.
                                ConversionResults = ConversionNum * 160
                            Case Else
                                ConversionResults = -1
                        End Select


                        ' *************************************************************************
                        ' square rods
                        ' *************************************************************************

                    Case "square rods"
                        Select Case LCase(ToType)
                            ' The square-rod factor agrees with the acre row: 800 square rods *
                            ' 0.002529375 gives 2.0235 ha, the same as 5 acres * 0.4047.
                            Case "hectares"
                                ' 0.002529375 is 0.4047 / 160, the acres-to-hectares factor spread
                                ' over 160 square rods.
                                ConversionResults = ConversionNum * 0.002529375
                            Case "acres"
                                ' 0.00625 is exactly 1/160, the inverse of the
                                ' acres-to-square-rods factor.
                                ConversionResults = ConversionNum * 0.00625
                            Case "square rods"
                                ' Identity row: the input is returned unchanged.
                                ConversionResults = ConversionNum
                            Case Else
                                ConversionResults = -1
                        End Select

                    Case Else
                        ' An area source unit outside the three labels lands here and shows -1.
                        ConversionResults = -1
                End Select

                ' *************************************************************************
                '
                '   Mass
                '
                ' *************************************************************************

            Case "mass"

                ' This Select has no Case Else, so a source unit not listed leaves the result at
                ' 0, the Double default, instead of -1. The volume, speed, power and temperature
                ' selects behave the same way.
                Select Case LCase(FromType)

                        ' *************************************************************************
                        ' kilogram(s)
                        ' *************************************************************************

                    Case "kilogram(s)"
                        ' The kilogram block uses 2.2046 pounds per kilogram and 1000 kilograms
                        ' per metric tonne. Its short-ton factor 0.001102 is the metric tonne's
                        ' 1.102 divided by 1000.
                        Select Case LCase(ToType)
                            Case "kilogram(s)"
                                ConversionResults = ConversionNum
                            Case "gram(s)"
                                ' 3 kg * 1000 gives 3000 g.
                                ConversionResults = ConversionNum * 1000
                            Case "milligram(s)"
                                ConversionResults = ConversionNum * 1000000
                            Case "metric tonne(s)"
                                ' Multiplying by 0.001 is the same as dividing by 1000, so 2500 kg
                                ' gives 2.5 t.
                                ConversionResults = ConversionNum * 0.001
                            Case "short ton(s)"
                                ConversionResults = ConversionNum * 0.001102
                            Case "pound(s)"
                                ' 5 kg * 2.2046 gives 11.023 lb.
                                ConversionResults = ConversionNum * 2.2046
                            Case "ounce(s)"
                                ' 35.2736 ounces per kilogram is 2.2046 pounds * 16.
                                ConversionResults = ConversionNum * 35.2736
                            Case Else
                                ConversionResults = -1
                        End Select


                        ' *************************************************************************
                        ' convert gram(s)
                        ' *************************************************************************

                    Case "gram(s)"
                        Select Case LCase(ToType)
                            Case "kilogram(s)"
                                ' 750 g / 1000 gives 0.75 kg.
                                ConversionResults = ConversionNum / 1000
                            Case "gram(s)"
                                ConversionResults = ConversionNum
                            Case "milligram(s)"
                                ConversionResults = ConversionNum * 1000
                            Case "metric tonne(s)"
                                ' 1000000 grams make a tonne, so 250000 g gives 0.25 t.
                                ConversionResults = ConversionNum * 0.000001
                            Case "short ton(s)"
                                ConversionResults = ConversionNum * 0.000001102
                            Case "pound(s)"
                                ' 500 g * 0.0022046 gives 1.1023 lb.
                                ConversionResults = ConversionNum * 0.0022046
                            Case "ounce(s)"
                                ' The gram factors are the kilogram factors divided by 1000, and
                                ' the milligram factors below divide them by 1000 again.
                                ConversionResults = ConversionNum * 0.0352736
                            Case Else
                                ConversionResults = -1
                        End Select


                        ' *************************************************************************
                        ' convert milligram(s)
                        ' *************************************************************************

                    Case "milligram(s)"
                        Select Case LCase(ToType)
                            Case "kilogram(s)"
                                ' The milligram block divides by 1000000 to reach kilograms and by
                                ' 1000 to reach grams, so 2500000 mg gives 2.5 kg.
                                ConversionResults = ConversionNum / 1000000
                            Case "gram(s)"
                                ConversionResults = ConversionNum / 1000
                            Case "milligram(s)"
                                ConversionResults = ConversionNum
                            Case "metric tonne(s)"
                                ' A tonne is 1000000000 milligrams, hence the factor of one
                                ' billionth. Small inputs print in exponent form: 1 mg shows
                                ' 1E-09.
                                ConversionResults = ConversionNum * 0.000000001
                            Case "short ton(s)"
                                ConversionResults = ConversionNum * 0.000000001102
                            Case "pound(s)"
                                ConversionResults = ConversionNum * 0.0000022046
                            Case "ounce(s)"
                                ConversionResults = ConversionNum * 0.0000352736
                            Case Else
                                ConversionResults = -1
                        End Select


                        ' *************************************************************************
                        ' convert metric ton(s)
                        ' *************************************************************************

                    Case "metric tonne(s)"
                        Select Case LCase(ToType)
                            Case "kilogram(s)"
                                ' 1000 kilograms per tonne, so 2 t gives 2000 kg.
                                ConversionResults = ConversionNum * 1000
                            Case "gram(s)"
                                ConversionResults = ConversionNum * 1000000
                            Case "milligram(s)"
                                ' 1000000000 is held exactly by a Double, so 3 t gives 3000000000
                                ' mg.
                                ConversionResults = ConversionNum * 1000000000
                            Case "metric tonne(s)"
                                ConversionResults = ConversionNum
                            Case "short ton(s)"
                                ' 1.102 short tons per tonne, so 10 t gives 11.02 short tons.
                                ConversionResults = ConversionNum * 1.102
                            Case "pound(s)"
                                ' 2204 pounds per tonne, so 0.5 t gives 1102 lb.
                                ConversionResults = ConversionNum * 2204
                            Case "ounce(s)"
                                ' 35264 is 2204 pounds * 16 ounces.
                                ConversionResults = ConversionNum * 35264
                            Case Else
                                ConversionResults = -1
                        End Select


                        ' *************************************************************************
                        ' convert short ton(s)
                        ' *************************************************************************

                    Case "short ton(s)"
                        ' The short-ton block takes 907.44 kg per short ton and moves it by powers
                        ' of ten: 907440 g, 907440000 mg and 0.90744 t.
                        Select Case LCase(ToType)
                            Case "kilogram(s)"
                                ConversionResults = ConversionNum * 907.44
                            Case "gram(s)"
                                ConversionResults = ConversionNum * 907440
                            Case "milligram(s)"
                                ConversionResults = ConversionNum * 907440000
                            Case "metric tonne(s)"
                                ConversionResults = ConversionNum * 0.90744
                            Case "short ton(s)"
                                ConversionResults = ConversionNum
                            Case "pound(s)"
                                ' 2000 pounds per short ton and 16 ounces per pound give 32000
                                ' ounces per short ton.
                                ConversionResults = ConversionNum * 2000
                            Case "ounce(s)"
                                ' 32000 ounces per short ton, so 0.5 short ton gives 16000 oz.
                                ConversionResults = ConversionNum * 32000
                            Case Else
                                ConversionResults = -1
                        End Select


                        ' *************************************************************************
                        ' convert pound(s)
                        ' *************************************************************************

                    Case "pound(s)"
                        ' The pound block takes 0.4536 kg per pound, which gives 453.6 g and
                        ' 453600 mg.
                        Select Case LCase(ToType)
                            Case "kilogram(s)"
                                ' 10 lb * 0.4536 gives 4.536 kg.
                                ConversionResults = ConversionNum * 0.4536
                            Case "gram(s)"
                                ConversionResults = ConversionNum * 453.6
                            Case "milligram(s)"
                                ConversionResults = ConversionNum * 453600
                            Case "metric tonne(s)"
                                ConversionResults = ConversionNum * 0.0004537
                            Case "short ton(s)"
                                ' 0.0005 is exactly 1/2000, the inverse of 2000 pounds per short
                                ' ton.
                                ConversionResults = ConversionNum * 0.0005
                            Case "pound(s)"
                                ConversionResults = ConversionNum
                            Case "ounce(s)"
                                ' 16 ounces per pound, so 2.5 lb gives 40 oz.
                                ConversionResults = ConversionNum * 16
                            Case Else
                                ConversionResults = -1
                        End Select


                        ' *************************************************************************
                        ' convert ounce(s)
                        ' *************************************************************************

                    Case "ounce(s)"
                        ' The ounce block takes 28.35 g per ounce, moved to 0.02835 kg and 28350
                        ' mg.
                        Select Case LCase(ToType)
                            Case "kilogram(s)"
                                ConversionResults = ConversionNum * 0.02835
                            Case "gram(s)"
                                ' 8 oz * 28.35 gives 226.8 g.
                                ConversionResults = ConversionNum * 28.35
                            Case "milligram(s)"
                                ConversionResults = ConversionNum * 28350
                            Case "metric tonne(s)"
                                ConversionResults = ConversionNum * 0.00002836
                            Case "short ton(s)"
                                ' 0.00003125 is exactly 1/32000, the inverse of 32000 ounces per
                                ' short ton.
                                ConversionResults = ConversionNum * 0.00003125
                            Case "pound(s)"
                                ' Dividing by 16 undoes the pound-to-ounce row: 40 oz gives 2.5
                                ' lb.
                                ConversionResults = ConversionNum / 16
                            Case "ounce(s)"
                                ConversionResults = ConversionNum
                            Case Else
                                ConversionResults = -1
                        End Select

                End Select

                ' *************************************************************************
                '
                '   Volume
                '
                ' *************************************************************************

            Case "volume"

                ' The first two outer Cases each match two labels, so a source given in either
                ' name of a pair reaches the same row of factors, written only once.
                Select Case LCase(FromType)

                        ' *************************************************************************
                        ' liter(s) and cubic decimeter(s)
                        ' *************************************************************************

                    Case "liter(s)", "cubic decimeter(s)"
                        ' Targets use the same paired labels as the sources. A liter or a cubic
                        ' decimeter chosen on either side therefore lands in the same Case.
                        Select Case LCase(ToType)
                            ' Liter and cubic decimeter are the same volume, as are milliliter and
                            ' cubic centimeter, so each pair shares one Case and one set of
                            ' factors.
                            Case "liter(s)", "cubic decimeter(s)"
                                ConversionResults = ConversionNum
                            Case "milliliter(s)", "cubic centimeter(s)"
                                ' 1000 milliliters per liter, so 1.5 L gives 1500. The same number
                                ' is shown whether the target is milliliter(s) or cubic
                                ' centimeter(s).
                                ConversionResults = ConversionNum * 1000
                            Case "quart(s)"
                                ' The liter factors 1.057 qt, 2.112 pt and 4.224 cups follow the
                                ' pint and cup ratios: 2.112 / 1.057 is about 2, and 4.224 is
                                ' 2.112 * 2.
                                ConversionResults = ConversionNum * 1.057
                            Case "pint(s)"
                                ConversionResults = ConversionNum * 2.112
                            Case "gallon(s)"
                                ' 4 L * 0.2642 gives 1.0568 gal.
                                ConversionResults = ConversionNum * 0.2642
                            Case "cup(s)"
                                ConversionResults = ConversionNum * 4.224
                            Case "cubic feet"
                                ConversionResults = ConversionNum * 0.0353
                            Case "fluid ounce(s)"
                                ' 33.792 is 4.224 cups * 8 fluid ounces per cup.
                                ConversionResults = ConversionNum * 33.792
                            Case "cubic inch(es)"
                                ' 2 L * 60.9 gives 121.8 cubic inches.
                                ConversionResults = ConversionNum * 60.9
                            Case Else
                                ConversionResults = -1
                        End Select


                        ' *************************************************************************
                        ' milliliter(s) and cubic centimeter(s)
                        ' *************************************************************************

                    Case "milliliter(s)", "cubic centimeter(s)"
                        ' Each milliliter factor is the matching liter factor divided by 1000, for
                        ' example 0.033792 fluid ounces per milliliter.
                        Select Case LCase(ToType)
                            Case "liter(s)", "cubic decimeter(s)"
                                ConversionResults = ConversionNum * 0.001
                            Case "milliliter(s)", "cubic centimeter(s)"
                                ConversionResults = ConversionNum
                            Case "quart(s)"
                                ' 500 mL * 0.001057 gives 0.5285 qt.
                                ConversionResults = ConversionNum * 0.001057
                            Case "pint(s)"
                                ConversionResults = ConversionNum * 0.002112
                            Case "gallon(s)"
                                ConversionResults = ConversionNum * 0.0002642
                            Case "cup(s)"
                                ConversionResults = ConversionNum * 0.004224
                            Case "cubic feet"
                                ' 0.0000353 cubic feet per milliliter, so 10000 mL gives 0.353.
                                ConversionResults = ConversionNum * 0.0000353
                            Case "fluid ounce(s)"
                                ConversionResults = ConversionNum * 0.033792
                            Case "cubic inch(es)"
                                ConversionResults = ConversionNum * 0.0609
                            Case Else
                                ConversionResults = -1
                        End Select


                        ' *************************************************************************
                        ' convert quart(s)
                        ' *************************************************************************

                    Case "quart(s)"
                        Select Case LCase(ToType)
                            Case "liter(s)", "cubic decimeter(s)"
                                ' The quart block uses 0.9464 L per quart and 946.4 mL, the same
                                ' figure moved by 1000.
                                ConversionResults = ConversionNum * 0.9464
                            Case "milliliter(s)", "cubic centimeter(s)"
                                ConversionResults = ConversionNum * 946.4
                            Case "quart(s)"
                                ConversionResults = ConversionNum
                            Case "pint(s)"
                                ' The quart, pint, gallon, cup and fluid ounce rows keep fixed
                                ' ratios: 4 quarts per gallon, 2 pints per quart, 2 cups per pint
                                ' and 8 fluid ounces per cup.
                                ConversionResults = ConversionNum * 2
                            Case "gallon(s)"
                                ' Dividing by 4 turns quarts into gallons: 6 qt gives 1.5 gal.
                                ConversionResults = ConversionNum / 4
                            Case "cup(s)"
                                ConversionResults = ConversionNum * 4
                            Case "cubic feet"
                                ' 3 qt * 0.0334 gives 0.1002 cubic feet.
                                ConversionResults = ConversionNum * 0.0334
                            Case "fluid ounce(s)"
                                ConversionResults = ConversionNum * 32
                            Case "cubic inch(es)"
                                ' 57.6 cubic inches per quart, so 2 qt gives 115.2.
                                ConversionResults = ConversionNum * 57.6
                            Case Else
                                ConversionResults = -1
                        End Select


                        ' *************************************************************************
                        ' convert pint(s)
                        ' *************************************************************************

                    Case "pint(s)"
                        Select Case LCase(ToType)
                            Case "liter(s)", "cubic decimeter(s)"
                                ' The pint block uses 0.473 L and 473 mL per pint.
                                ConversionResults = ConversionNum * 0.473
                            Case "milliliter(s)", "cubic centimeter(s)"
                                ConversionResults = ConversionNum * 473
                            Case "quart(s)"
                                ConversionResults = ConversionNum / 2
                            Case "pint(s)"
                                ConversionResults = ConversionNum
                            Case "gallon(s)"
                                ' 8 pints per gallon is 4 quarts * 2, so 12 pt gives 1.5 gal.
                                ConversionResults = ConversionNum / 8
                            Case "cup(s)"
                                ConversionResults = ConversionNum * 2
                            Case "cubic feet"
                                ConversionResults = ConversionNum * 0.0167
                            Case "fluid ounce(s)"
                                ' 16 fluid ounces per pint is 2 cups * 8, so 3 pt gives 48 fl oz.
                                ConversionResults = ConversionNum * 16
                            Case "cubic inch(es)"
                                ' 28.8 cubic inches per pint is half the quart's 57.6.
                                ConversionResults = ConversionNum * 28.8
                            Case Else
                                ConversionResults = -1
                        End Select


                        ' *************************************************************************
                        ' convert gallon(s)
                        ' *************************************************************************

                    Case "gallon(s)"
                        Select Case LCase(ToType)
                            Case "liter(s)", "cubic decimeter(s)"
                                ' The gallon block uses 3.785 L and 3785 mL per gallon.
                                ConversionResults = ConversionNum * 3.785
                            Case "milliliter(s)", "cubic centimeter(s)"
                                ConversionResults = ConversionNum * 3785
                            Case "quart(s)"
                                ConversionResults = ConversionNum * 4
                            Case "pint(s)"
                                ' 8 pints per gallon, so 0.5 gal gives 4 pt.
                                ConversionResults = ConversionNum * 8
                            Case "gallon(s)"
                                ConversionResults = ConversionNum
                            Case "cup(s)"
                                ' 16 cups per gallon is 4 quarts * 2 pints * 2 cups.
                                ConversionResults = ConversionNum * 16
                            Case "cubic feet"
                                ' 2 gal * 0.1337 gives 0.2674 cubic feet.
                                ConversionResults = ConversionNum * 0.1337
                            Case "fluid ounce(s)"
                                ' 128 fluid ounces per gallon is 4 * 2 * 2 * 8.
                                ConversionResults = ConversionNum * 128
                            Case "cubic inch(es)"
                                ConversionResults = ConversionNum * 230.6
                            Case Else
                                ConversionResults = -1
                        End Select


                        ' *************************************************************************
                        ' convert cup(s)
                        ' *************************************************************************

                    Case "cup(s)"
                        Select Case LCase(ToType)
                            Case "liter(s)", "cubic decimeter(s)"
                                ' The cup block uses 0.2365 L and 236.5 mL per cup.
                                ConversionResults = ConversionNum * 0.2365
                            Case "milliliter(s)", "cubic centimeter(s)"
                                ConversionResults = ConversionNum * 236.5
                            Case "quart(s)"
                                ConversionResults = ConversionNum / 4
                            Case "pint(s)"
                                ConversionResults = ConversionNum / 2
                            Case "gallon(s)"
                                ' Dividing by 16 undoes the gallon-to-cup row: 8 cups give 0.5
                                ' gal.
                                ConversionResults = ConversionNum / 16
                            Case "cup(s)"
                                ConversionResults = ConversionNum
                            Case "cubic feet"
                                ConversionResults = ConversionNum * 0.00835
                            Case "fluid ounce(s)"
                                ' 8 fluid ounces per cup, so 3 cups give 24 fl oz.
                                ConversionResults = ConversionNum * 8
                            Case "cubic inch(es)"
                                ConversionResults = ConversionNum * 14.42
                            Case Else
                                ConversionResults = -1
                        End Select

                        ' *************************************************************************
                        ' convert cubic feet
                        ' *************************************************************************

                    Case "cubic feet"
                        Select Case LCase(ToType)
                            Case "liter(s)", "cubic decimeter(s)"
                                ' The cubic-foot block uses 28.32 L and 28320 mL per cubic foot.
                                ConversionResults = ConversionNum * 28.32
                            Case "milliliter(s)", "cubic centimeter(s)"
                                ConversionResults = ConversionNum * 28320
                            Case "quart(s)"
                                ConversionResults = ConversionNum * 29.91
                            Case "pint(s)"
                                ConversionResults = ConversionNum * 59.83
                            Case "gallon(s)"
                                ' 7.478 gallons per cubic foot, so 10 cubic feet gives 74.78 gal.
                                ConversionResults = ConversionNum * 7.478
                            Case "cup(s)"
                                ' 2 cubic feet * 119.66 gives 239.32 cups.
                                ConversionResults = ConversionNum * 119.66
                            Case "cubic feet"
                                ConversionResults = ConversionNum
                            Case "fluid ounce(s)"
                                ConversionResults = ConversionNum * 957.3
                            Case "cubic inch(es)"
                                ' 1728 cubic inches per cubic foot is 12 * 12 * 12.
                                ConversionResults = ConversionNum * 1728
                            Case Else
                                ConversionResults = -1
                        End Select


                        ' *************************************************************************
                        ' convert fluid ounce(s)
                        ' *************************************************************************

                    Case "fluid ounce(s)"
                        Select Case LCase(ToType)
                            Case "liter(s)", "cubic decimeter(s)"
                                ' The fluid-ounce block uses 0.0295 L and 29.5 mL per fluid ounce.
                                ConversionResults = ConversionNum * 0.0295
                            Case "milliliter(s)", "cubic centimeter(s)"
                                ConversionResults = ConversionNum * 29.5
                            Case "quart(s)"
                                ' 0.03125 is exactly 1/32, the inverse of 32 fluid ounces per
                                ' quart, so 64 fl oz gives 2 qt.
                                ConversionResults = ConversionNum * 0.03125
                            Case "pint(s)"
                                ' 0.0625 is 1/16 and 0.125 below is 1/8, matching 16 fluid ounces
                                ' per pint and 8 per cup.
                                ConversionResults = ConversionNum * 0.0625
                            Case "gallon(s)"
                                ' 0.0078125 is exactly 1/128, the inverse of 128 fluid ounces per
                                ' gallon.
                                ConversionResults = ConversionNum * 0.0078125
                            Case "cup(s)"
                                ConversionResults = ConversionNum * 0.125
                            Case "cubic feet"
                                ConversionResults = ConversionNum * 0.00104
                            Case "fluid ounce(s)"
                                ConversionResults = ConversionNum
                            Case "cubic inch(es)"
                                ' 10 fl oz * 1.775 gives 17.75 cubic inches.
                                ConversionResults = ConversionNum * 1.775
                            Case Else
                                ConversionResults = -1
                        End Select


                        ' *************************************************************************
                        ' convert cubic inches(es)
                        ' *************************************************************************

                    Case "cubic inch(es)"
                        Select Case LCase(ToType)
                            Case "liter(s)", "cubic decimeter(s)"
                                ' The cubic-inch block uses 0.0162 L and 16.2 mL per cubic inch.
                                ConversionResults = ConversionNum * 0.0162
                            Case "milliliter(s)", "cubic centimeter(s)"
                                ConversionResults = ConversionNum * 16.2
                            Case "quart(s)"
                                ConversionResults = ConversionNum * 0.0173
                            Case "pint(s)"
                                ConversionResults = ConversionNum * 0.0346
                            Case "gallon(s)"
                                ConversionResults = ConversionNum * 0.0043
                            Case "cup(s)"
                                ConversionResults = ConversionNum * 0.0692
                            Case "cubic feet"
                                ' 0.000578 is 1/1728 cut to three significant digits, so 1728
                                ' cubic inches give 0.998784 cubic feet.
                                ConversionResults = ConversionNum * 0.000578
                            Case "fluid ounce(s)"
                                ConversionResults = ConversionNum * 0.553
                            Case "cubic inch(es)"
                                ConversionResults = ConversionNum
                            Case Else
                                ConversionResults = -1
                        End Select

                End Select

                ' *************************************************************************
                '
                '   Speed
                '
                ' *************************************************************************

            Case "speed"

                ' Speed has five units, and each source block tests all five as targets, so only a
                ' label outside them reaches an inner Case Else.
                Select Case LCase(FromType)

                        ' *************************************************************************
                        ' kilometers/hour
                        ' *************************************************************************

                    Case "kilometers/hour"
                        Select Case LCase(ToType)
                            Case "kilometers/hour"
                                ConversionResults = ConversionNum
                            Case "miles/hour"
                                ' The length factor 0.6214 carries over unchanged because both
                                ' units are per hour: 100 km/h gives 62.14 mph.
                                ConversionResults = ConversionNum * 0.6214
                            Case "meters/hour"
                                ' 1000 meters per kilometer, so 5 km/h gives 5000 m/h.
                                ConversionResults = ConversionNum * 1000
                            Case "meters/second"
                                ' 0.277 is a cut-down 1/3.6, so 36 km/h gives 9.972 m/s instead of
                                ' 10.
                                ConversionResults = ConversionNum * 0.277
                            Case "feet/hour"
                                ' 3280 feet per kilometer, so 2 km/h gives 6560 ft/h.
                                ConversionResults = ConversionNum * 3280
                            Case Else
                                ConversionResults = -1
                        End Select


                        ' *************************************************************************
                        ' miles/hour
                        ' *************************************************************************

                    Case "miles/hour"
                        Select Case LCase(ToType)
                            Case "kilometers/hour"
                                ' 60 mph * 1.609 gives 96.54 km/h.
                                ConversionResults = ConversionNum * 1.609
                            Case "miles/hour"
                                ConversionResults = ConversionNum
                            Case "meters/hour"
                                ConversionResults = ConversionNum * 1609
                            Case "meters/second"
                                ' 0.447 m/s per mph, so 10 mph gives 4.47 m/s.
                                ConversionResults = ConversionNum * 0.447
                            Case "feet/hour"
                                ' The hour cancels, so feet/hour uses the length factor: 1
                                ' mile/hour is 5280 feet/hour.
                                ConversionResults = ConversionNum * 5280
                            Case Else
                                ConversionResults = -1
                        End Select


                        ' *************************************************************************
                        ' meters/hour
                        ' *************************************************************************

                    Case "meters/hour"
                        Select Case LCase(ToType)
                            Case "kilometers/hour"
                                ' 0.001 is 1/1000, the inverse of the km/h-to-m/h row, so 3000 m/h
                                ' gives 3 km/h.
                                ConversionResults = ConversionNum * 0.001
                            Case "miles/hour"
                                ConversionResults = ConversionNum * 0.0006214
                            Case "meters/hour"
                                ConversionResults = ConversionNum
                            Case "meters/second"
                                ' 0.000277 is the km/h factor 0.277 divided by 1000, because a
                                ' meter per hour is a thousandth of a kilometer per hour.
                                ConversionResults = ConversionNum * 0.000277
                            Case "feet/hour"
                                ' 3.28 feet per meter, so 100 m/h gives 328 ft/h.
                                ConversionResults = ConversionNum * 3.28
                            Case Else
                                ConversionResults = -1
                        End Select


                        ' *************************************************************************
                        ' meters/second
                        ' *************************************************************************

                    Case "meters/second"
                        Select Case LCase(ToType)
                            Case "kilometers/hour"
                                ' 3.6 is 3600 seconds per hour divided by 1000 meters per
                                ' kilometer, so 10 m/s is 36 km/h.
                                ConversionResults = ConversionNum * 3.6
                            Case "miles/hour"
                                ' 2.237 mph per m/s, so 20 m/s gives 44.74 mph.
                                ConversionResults = ConversionNum * 2.237
                            Case "meters/hour"
                                ' 3600 seconds per hour, so 2 m/s gives 7200 m/h.
                                ConversionResults = ConversionNum * 3600
                            Case "meters/second"
                                ConversionResults = ConversionNum
                            Case "feet/hour"
                                ConversionResults = ConversionNum * 11842
                            Case Else
                                ConversionResults = -1
                        End Select


                        ' *************************************************************************
                        ' feet/hour
                        ' *************************************************************************

                    Case "feet/hour"
                        Select Case LCase(ToType)
                            Case "kilometers/hour"
                                ' The feet/hour block is built on 0.305 m per foot: 1000 ft/h
                                ' gives 0.305 km/h, and the meters/hour row gives 305.
                                ConversionResults = ConversionNum * 0.000305
                            Case "miles/hour"
                                ' 0.000189 mph per ft/h is a rounded 1/5280, so 5280 ft/h gives
                                ' 0.99792 mph.
                                ConversionResults = ConversionNum * 0.000189
                            Case "meters/hour"
                                ConversionResults = ConversionNum * 0.305
                            Case "meters/second"
                                ' 0.0000847 is 0.305 m spread over 3600 seconds, rounded, so 36000
                                ' ft/h gives 3.0492 m/s.
                                ConversionResults = ConversionNum * 0.0000847
                            Case "feet/hour"
                                ConversionResults = ConversionNum
                            Case Else
                                ConversionResults = -1
                        End Select

                End Select

                ' *************************************************************************
                '
                '   Power
                '
                ' *************************************************************************

            Case "power"

                ' Power tests four labels, but watts and joules/second share one Case, so each
                ' source block has three target Cases.
                Select Case LCase(FromType)

                        ' *************************************************************************
                        ' horsepower
                        ' *************************************************************************

                    Case "horsepower"
                        Select Case LCase(ToType)
                            Case "horsepower"
                                ConversionResults = ConversionNum
                            Case "kilowatts"
                                ' 0.746 kW per horsepower, so 100 hp gives 74.6 kW.
                                ConversionResults = ConversionNum * 0.746
                            Case "watts", "joules/second"
                                ' Watts and joules/second are the same unit, so they share a Case.
                                ' One horsepower is taken as 746 watts here.
                                ConversionResults = ConversionNum * 746
                            Case Else
                                ConversionResults = -1
                        End Select


                        ' *************************************************************************
                        ' watts and joules/second
                        ' *************************************************************************

                    Case "watts", "joules/second"
                        Select Case LCase(ToType)
                            Case "horsepower"
                                ' 0.00134 hp per watt, so 1000 W gives 1.34 hp, close to the
                                ' kilowatt row's 1.341.
                                ConversionResults = ConversionNum * 0.00134
                            Case "watts", "joules/second"
                                ConversionResults = ConversionNum
                            Case "kilowatts"
                                ' 2500 W * 0.001 gives 2.5 kW.
                                ConversionResults = ConversionNum * 0.001
                            Case Else
                                ConversionResults = -1
                        End Select


                        ' *************************************************************************
                        ' kilowatts
                        ' *************************************************************************

                    Case "kilowatts"
                        Select Case LCase(ToType)
                            Case "horsepower"
                                ' 1.341 hp per kilowatt, so 75 kW gives 100.575 hp.
                                ConversionResults = ConversionNum * 1.341
                            Case "watts", "joules/second"
                                ' Either watts label is reached by multiplying by 1000: 1.5 kW
                                ' gives 1500.
                                ConversionResults = ConversionNum * 1000
                            Case "kilowatts"
                                ConversionResults = ConversionNum
                            Case Else
                                ConversionResults = -1
                        End Select

                End Select

                ' *************************************************************************
                '
                '   Temperature
                '
                ' *************************************************************************

            Case "temperature"

                ' Only centigrade and fahrenheit are tested. Each direction needs its own formula,
                ' because a scale with an offset cannot be converted with a single factor.
                Select Case LCase(FromType)

                        ' *************************************************************************
                        ' Centigrade
                        ' *************************************************************************

                    Case "degrees centigrade"
                        Select Case LCase(ToType)
                            Case "degrees centigrade"
                                ' Identity row: readings pass through unchanged, negative ones
                                ' included.
                                ConversionResults = ConversionNum
                            ' -40 is where the two scales meet: -40 * 1.8 + 32 = -40.
                            Case "degrees fahrenheit"
                                ' 100 degrees centigrade gives 100 * 1.8 + 32 = 212. Because of
                                ' the offset, temperature uses a formula instead of a single
                                ' factor.
                                ConversionResults = (ConversionNum * 1.8) + 32
                            Case Else
                                ' The -1 for an unknown temperature target comes from this inner
                                ' Case Else. The temperature source Select has no fallback of its
                                ' own.
                                ConversionResults = -1
                        End Select


                        ' *************************************************************************
                        ' Fahrenheit
                        ' *************************************************************************

                    Case "degrees fahrenheit"
                        Select Case LCase(ToType)
                            ' Body temperature traces through cleanly: 98.6 gives (98.6 - 32) /
                            ' 1.8 = 37.
                            Case "degrees centigrade"
                                ' This inverts the formula above by removing the offset before
                                ' dividing: 212 gives (212 - 32) / 1.8 = 100.
                                ConversionResults = (ConversionNum - 32) / 1.8
                            Case "degrees fahrenheit"
                                ConversionResults = ConversionNum
                            Case Else
                                ' An unknown target for a fahrenheit source shows -1, the same as
                                ' for a centigrade source.
                                ConversionResults = -1
                        End Select

                End Select

        End Select

        ' Double.ToString uses the current culture and general format, so very small results
        ' switch to exponent form: 1 millimeter to kilometer(s) shows 1E-06. An unmatched target
        ' unit shows -1 here. An unmatched conversion type shows 0, the Double default.
        txtConvertResults.Text = ConversionResults.ToString

        ' Reached whenever all four inputs are present, including when -1 or 0 was shown.
        Return True

    End Function

#End Region

End Class
