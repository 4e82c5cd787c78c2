' Builds the amortization report text and handles the unit-conversion controls of the dialog.
' SaveAmortization takes a two-dimensional array of payment rows and the loan fields and totals
' already held by the form, and lays them out as fixed-width text in strDataValue. Changing the
' measurement type refills both unit lists from the same value set and clears the old input and
' result. The Convert button hands all the work to CalculateConversion.
Imports System

Partial Friend NotInheritable Class AnyToolsDlg
    Inherits System.Windows.Forms.Form


    Private Sub SaveAmortization(ByRef dAry(,) As Object)
        Dim utilAry() As Integer
        Dim i, j As Long
        Dim k As Integer
        Dim strDataline As String
        Dim strSpacerLine As String
        Dim strLine As String
        Dim arHdr() As String

        Try
            'Format the data section:
            Dim MyOutHeader As String = _
            "         Loan Amount: |Annual Interest Rate: " & _
            "|     Number of Years: |       Term (Months): |" & _
            "      Total Payments: |      Total Interest: |" & _
            "     Monthly Payment: |      Ending Balance: "
            ' arHdr(0) through arHdr(7) are filled next, so splitting on _Delim must give at least
            ' eight labels, each padded so values line up after them.
            arHdr = MyOutHeader.Split(_Delim)
            arHdr(0) += txtLoanAmt.Text
            arHdr(1) += txtIntRate.Text
            arHdr(2) += txtYears.Text
            arHdr(3) += CStr(intNumPayments)
            arHdr(4) += FormatNumber(dblTotPrincipal + dblTotInterest, 2)
            arHdr(5) += FormatNumber(dblTotInterest, 2)
            arHdr(6) += FormatNumber(dblPayment, 2)
            ' The ending balance is always written as 0.00, not read from the table.
            arHdr(7) += FormatNumber(0, 2)
            strDataline = String.Join(vbCrLf, arHdr)
            ' Len gives 21, and 21 / 2 is 10.5, so 19.5 is passed to Space and rounds to 20
            ' leading spaces, which roughly centres the title on a 60-character width.
            strDataline = Space(30 - Len("Amortization Schedule") / 2) _
                & "Amortization Schedule" + vbCrLf + vbCrLf _
                & strDataline + vbCrLf

            'Determine size of each column (by scanning all data)
            Dim arHeader As String = "#|Payment|Principal|Interest|Loan Balance"
            arHdr = arHeader.Split(_Delim)
            ' One width slot per header, so dAry must have at least five columns and stores row
            ' values in its second index.
            ReDim utilAry(arHdr.GetUpperBound(0))
            For i = 0 To utilAry.GetUpperBound(0)
                If arHdr(i).Length > utilAry(i) Then
                    utilAry(i) = arHdr(i).Length
                End If
            Next
            For i = 0 To UBound(utilAry)
                For j = 0 To UBound(dAry)
                    If dAry(j, i) IsNot Nothing Then
                        ' A width grows to the longest cell text, e.g. "Loan Balance" is 12, so a
                        ' longest balance of "100,000.00" (10) leaves 12, then 16 after padding.
                        If dAry(j, i).ToString.Length > utilAry(i) Then
                            utilAry(i) = Len(CStr(dAry(j, i)))
                        End If
                    End If
                Next
            Next

            'Pad columns with 4 characters:
            For i = 0 To utilAry.GetUpperBound(0)
                utilAry(i) += 4
            Next

            'Build Column Headers:
            strSpacerLine = ""
            For i = 0 To arHdr.GetUpperBound(0)
                k = utilAry(i) - arHdr(i).Length
                ' The first column (#) is left-aligned with trailing spaces; every other column is
                ' right-aligned with leading spaces.
                If i = 0 Then
                    strSpacerLine += arHdr(i) + Space(k)
                Else
                    strSpacerLine += Space(k) & arHdr(i)
                End If
            Next
            ' The rule is one character longer than the header line.
            strLine = Space(strSpacerLine.Length + 1)
            strLine = strLine.Replace(" ", "-")
            strDataline += strLine + vbCrLf
            strDataline += strSpacerLine + vbCrLf
            strDataline += strLine + vbCrLf
            ' The same-length rule turns to '=' for framing the final row.
            strLine = strLine.Replace("-", "=")


            'Build Data:
            For i = 0 To dAry.GetUpperBound(0)
                strSpacerLine = ""
                For j = 0 To utilAry.GetUpperBound(0)
                    If dAry(i, j) IsNot Nothing Then
                        k = utilAry(j) - dAry(i, j).ToString.Length
                        If j = 0 Then
                            strSpacerLine += dAry(i, j).ToString + Space(k)
                        Else
                            strSpacerLine += Space(k) & dAry(i, j).ToString
                        End If
                    Else
                        ' An empty cell becomes blanks of the full column width, keeping later
                        ' columns aligned.
                        strSpacerLine += Space(utilAry(j))
                    End If
                Next
                ' Only the last row is framed by the '=' rules above and below it.
                If i < dAry.GetUpperBound(0) Then
                    strDataline += strSpacerLine + vbCrLf
                Else
                    'Last Entry:
                    strDataline += strLine + vbCrLf
                    strDataline += strSpacerLine + vbCrLf
                    strDataline += strLine + vbCrLf
                End If
            Next
            strDataValue = strDataline
        Catch ex As Exception
            ' On an exception the message is shown and strDataValue keeps its previous text.
            ShowErrorMessage(ex.ToString)
        Finally
            arHdr = Nothing
            utilAry = Nothing
        End Try
    End Sub

    Private Sub cboType_TextChanged(sender As Object, e As System.EventArgs) Handles cboType.TextChanged
        UpdateMeasurementValues()
    End Sub

    Private Sub UpdateMeasurementValues()
        ' Any error in the refill is skipped so the type change never raises.
        On Error Resume Next
        Dim sVal As String
        sVal = cboType.Text
        ' Empty text does nothing, so the boxes are cleared only when a type is present.
        If sVal.Length > 0 Then
            ' Matching is case-insensitive; a type not listed leaves both lists as they were but
            ' still clears the boxes below.
            Select Case sVal.ToLower
                Case "length" : Call PopulateComboBox(cboFrom, LENGTH_VALUES, 0, True) : Call PopulateComboBox(cboTo, LENGTH_VALUES, 0, True)
                Case "area" : Call PopulateComboBox(cboFrom, AREA_VALUES, 0, True) : Call PopulateComboBox(cboTo, AREA_VALUES, 0, True)
                Case "mass" : Call PopulateComboBox(cboFrom, MASS_VALUES, 0, True) : Call PopulateComboBox(cboTo, MASS_VALUES, 0, True)
                Case "volume" : Call PopulateComboBox(cboFrom, VOLUME_VALUES, 0, True) : Call PopulateComboBox(cboTo, VOLUME_VALUES, 0, True)
                Case "speed" : Call PopulateComboBox(cboFrom, SPEED_VALUES, 0, True) : Call PopulateComboBox(cboTo, SPEED_VALUES, 0, True)
                Case "power" : Call PopulateComboBox(cboFrom, POWER_VALUES, 0, True) : Call PopulateComboBox(cboTo, POWER_VALUES, 0, True)
                Case "temperature" : Call PopulateComboBox(cboFrom, TEMPERATURE_VALUES, 0, True) : Call PopulateComboBox(cboTo, TEMPERATURE_VALUES, 0, True)
            End Select
            txtConvertNum.Text = ""
            txtConvertResults.Text = ""
        End If
    End Sub

    Private Sub btnConvertCalc_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles btnConvertCalc.Click
        Call CalculateConversion()
    End Sub

End Class
