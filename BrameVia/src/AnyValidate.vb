Imports System.Windows.Forms

''' <summary>
''' Validates records held in three shapes: an Object(,) of rows by fields, a DataGridView, or one
''' pipe-delimited record. Each method takes parallel per-field arrays indexed by column. Any
''' exception is caught and returned as False, with no message shown. Without isSilent, the first
''' problem is shown through Any.ShowErrorMessage and the method returns False. With isSilent, the
''' value is replaced and checking continues.
''' </summary>
Public NotInheritable Class AnyValidate

#Region "Private Class-Level Items"
   ''' <summary>
   ''' Separates fields in record text and also separates the minimum from the maximum in range
   ''' entries.
   ''' </summary>
   Private Shared _delimPipe As String = "|"
#End Region

#Region "Public Constants"
   ''' <summary>
   ''' Every method compares these names against upper-cased field types, so they must stay upper
   ''' case. BINARY and IMAGE are not treated as numeric.
   ''' </summary>
   Public Const TinyIntType As String = "TINYINT"
   Public Const BigIntType As String = "BIGINT"
   Public Const IntType As String = "INT"
   Public Const BinaryType As String = "BINARY"
   Public Const NumericType As String = "NUMERIC"
   Public Const FloatType As String = "FLOAT"
   Public Const MoneyType As String = "MONEY"
   Public Const CharType As String = "CHAR"
   Public Const VarCharType As String = "VARCHAR"
   Public Const ASCIITextType As String = "TEXT"
   Public Const NCharType As String = "NCHAR"
   Public Const NVarCharType As String = "NVARCHAR"
   Public Const NTextType As String = "NTEXT"
   Public Const DateTimeType As String = "DATETIME"
   Public Const ImageType As String = "IMAGE"
#End Region

#Region "Publicly Shared (Type) Methods"
   ''' <summary>
   ''' Determines whether the field type is numeric
   ''' </summary>
   ''' <param name="fieldType">The field type</param>
   ''' <returns>True or False</returns>
   Public Shared Function IsFieldTypeNumeric(ByVal fieldType As String) As Boolean
      Dim isNumeric As Boolean = False
      ' Matching ignores case because the argument is upper-cased. A Nothing argument throws,
      ' since this method has no Try.
      Select Case fieldType.ToUpper
         Case TinyIntType, BigIntType, IntType, NumericType, FloatType, MoneyType
            isNumeric = True
         Case Else
            isNumeric = False
      End Select

      Return isNumeric
   End Function

   ''' <summary>
   ''' Determines whether the field type is a date
   ''' </summary>
   ''' <param name="fieldType">The field type</param>
   ''' <returns>True or False</returns>
   Public Shared Function IsFieldTypeDate(ByVal fieldType As String) As Boolean
      Dim isDate As Boolean = False
      ' Only DATETIME counts as a date type.
      Select Case fieldType.ToUpper
         Case DateTimeType
            isDate = True
         Case Else
            isDate = False
      End Select

      Return isDate
   End Function

   ''' <summary>
   ''' Validates whether the value for a field has a default value
   ''' </summary>
   ''' <param name="recordAry">A reference to a record array</param>
   ''' <param name="fldDefaultAry">A reference to the default value array</param>
   ''' <param name="fldTypeAry">A reference to the type array</param>
   ''' <returns>True or False</returns>
   Public Shared Function ValidateDefaultValues(ByRef recordAry As Object(,), ByRef fldDefaultAry As String(), ByRef fldTypeAry As String()) As Boolean
      Dim isSuccessful As Boolean = True
      Dim rowNum As Integer = 0
      Dim fldNum As Integer = 0

      Try
         For rowNum = 0 To recordAry.GetUpperBound(0)
            For fldNum = 0 To fldDefaultAry.GetUpperBound(0)
               ' fldDefaultAry drives the field loop, so recordAry's second dimension and
               ' fldTypeAry must be at least that long. A Nothing element throws on ToString and
               ' the method returns False. DBNull.Value converts to an empty string and receives
               ' the default.
               If fldDefaultAry(fldNum).Length > 0 AndAlso recordAry(rowNum, fldNum).ToString.Length = 0 Then
                  Select Case fldTypeAry(fldNum).ToUpper
                     Case TinyIntType, BigIntType, IntType, NumericType, FloatType, MoneyType
                        ' Numeric defaults are stored as Double, so an INT default "5" goes in as
                        ' 5.0 rather than as the string. A default that does not parse throws and
                        ' ends the whole pass with False.
                        recordAry(rowNum, fldNum) = Double.Parse(fldDefaultAry(fldNum))
                     Case DateTimeType
                        ' DateValue keeps only the date part, so a default that includes a time of
                        ' day is stored at midnight.
                        recordAry(rowNum, fldNum) = DateValue(fldDefaultAry(fldNum))
                     Case Else
                        recordAry(rowNum, fldNum) = fldDefaultAry(fldNum)
                  End Select
               End If
            Next
         Next
      Catch ex As Exception
         isSuccessful = False
      End Try

      Return isSuccessful
   End Function

   ''' <summary>
   ''' Validates whether the value for a field has a default value
   ''' </summary>
   ''' <param name="dataGrid">The datagrid</param>
   ''' <param name="fldDefaultAry">A reference to the default value array</param>
   ''' <param name="fldTypeAry">A reference to the type array</param>
   ''' <returns>True or False</returns>
   Public Shared Function ValidateDefaultValues(ByRef dataGrid As DataGridView, ByRef fldDefaultAry As String(), ByRef fldTypeAry As String()) As Boolean
      Dim isSuccessful As Boolean = True
      Dim rowNum As Integer = 0
      Dim fldNum As Integer = 0

      Try
         ' Row RowCount - 1 is never visited. With 5 grid rows rows 0 to 3 get defaults, and with
         ' 1 row or fewer the loop body does not run.
         For rowNum = 0 To dataGrid.RowCount - 2
            For fldNum = 0 To fldDefaultAry.GetUpperBound(0)
               ' A cell whose Value is Nothing counts as empty and gets its default.
               If fldDefaultAry(fldNum).Length > 0 AndAlso Convert.ToString(dataGrid.Rows(rowNum).Cells(fldNum).Value).Length = 0 Then
                  Select Case fldTypeAry(fldNum).ToUpper
                     Case TinyIntType, BigIntType, IntType, NumericType, FloatType, MoneyType
                        dataGrid.Rows(rowNum).Cells(fldNum).Value = Double.Parse(fldDefaultAry(fldNum))
                     Case DateTimeType
                        dataGrid.Rows(rowNum).Cells(fldNum).Value = DateValue(fldDefaultAry(fldNum))
                     Case Else
                        dataGrid.Rows(rowNum).Cells(fldNum).Value = fldDefaultAry(fldNum)
                  End Select
               End If
            Next
         Next
      Catch ex As Exception
         isSuccessful = False
      End Try

      Return isSuccessful
   End Function

   ''' <summary>
   ''' Validates whether the value for a field has a default value
   ''' </summary>
   ''' <param name="dataString">A reference to the data text</param>
   ''' <param name="fldDefaultAry">A reference to the default value array</param>
   ''' <returns>True or False</returns>
   Public Shared Function ValidateDefaultValues(ByRef dataString As String, ByRef fldDefaultAry As String()) As Boolean
      Dim isSuccessful As Boolean = True
      ' The text is split on the pipe, so a value containing a pipe becomes two fields. "a||c"
      ' yields three fields with an empty middle one.
      Dim delimRecAry As String() = dataString.Split(_delimPipe)
      Dim number As Integer = 0

      Try
         ' The loop runs over the record's fields, so fldDefaultAry needs at least as many entries
         ' as the text has fields. A shorter array throws, and dataString stays unchanged because
         ' the Join never runs.
         For number = 0 To delimRecAry.GetUpperBound(0)
            If delimRecAry(number).Length = 0 AndAlso fldDefaultAry(number).Length > 0 Then
               delimRecAry(number) = fldDefaultAry(number)
            End If
         Next

         ' The caller's string is rewritten only after every field has been handled.
         dataString = Join(delimRecAry, _delimPipe)
      Catch ex As Exception
         isSuccessful = False
      Finally
         delimRecAry = Nothing
      End Try

      Return isSuccessful
   End Function

   ''' <summary>
   ''' Validates each field in a record whether it has a value based on a required flag (1 or 0)
   ''' </summary>
   ''' <param name="recordAry">A reference to the record array</param>
   ''' <param name="fldReqAry">A reference to the required flag array</param>
   ''' <param name="fldNameAry">A reference to the name array</param>
   ''' <param name="isSilent">Flag for silent validation or not</param>
   ''' <returns>True or False</returns>
   Public Shared Function ValidateRequiredFields(ByRef recordAry As Object(,), ByRef fldReqAry As String(), ByRef fldNameAry As String(), Optional ByVal isSilent As Boolean = False) As Boolean
      Dim isSuccessful As Boolean = True
      Dim rowNum As Integer = 0
      Dim fldNum As Integer = 0

      ' Corrections are made in place as the loop runs. A row that triggers a report or an
      ' exception leaves the earlier rows already changed.
      Try
         For rowNum = 0 To recordAry.GetUpperBound(0)
            For fldNum = 0 To fldReqAry.GetUpperBound(0)
               If fldReqAry(fldNum) = "1" AndAlso recordAry(rowNum, fldNum).ToString.Length = 0 Then
                  If Not isSilent Then
                     Any.ShowErrorMessage("The field, '" & fldNameAry(fldNum) & ", is a required field; please enter a value.")
                     isSuccessful = False
                     Exit Function
                  Else
                     ' Silent mode writes a placeholder instead of reporting, so an empty "Code"
                     ' in row 0 becomes "Code#1". Values written before a later exception stay
                     ' changed.
                     recordAry(rowNum, fldNum) = fldNameAry(fldNum) & "#" & (rowNum + 1).ToString
                  End If
               End If
            Next
         Next
      Catch ex As Exception
         isSuccessful = False
      End Try

      Return isSuccessful
   End Function

   ''' <summary>
   ''' Validates each field in a datagrid whether it has a value based on a required flag (1 or 0)
   ''' </summary>
   ''' <param name="dataGrid">The datagrid</param>
   ''' <param name="fldReqAry">A reference to the required flag array</param>
   ''' <param name="fldNameAry">A reference to the name array</param>
   ''' <param name="isSilent">Flag for silent validation or not</param>
   ''' <returns>True or False</returns>
   Public Shared Function ValidateRequiredFields(ByRef dataGrid As DataGridView, ByRef fldReqAry As String(), ByRef fldNameAry As String(), Optional ByVal isSilent As Boolean = False) As Boolean
      Dim isSuccessful As Boolean = True
      Dim rowNum As Integer = 0
      Dim fldNum As Integer = 0

      Try
         ' Same row window as the grid default pass, rows 0 to Rows.Count - 2. The silent
         ' placeholder uses rowNum + 1, so the first row checked gets "#1".
         For rowNum = 0 To dataGrid.Rows.Count - 2
            For fldNum = 0 To fldReqAry.GetUpperBound(0)
               If fldReqAry(fldNum) = "1" AndAlso Convert.ToString(dataGrid.Rows(rowNum).Cells(fldNum).Value).Length = 0 Then
                  If Not isSilent Then
                     Any.ShowErrorMessage("The field, '" & fldNameAry(fldNum) & ", is a required field; please enter a value.")
                     isSuccessful = False
                     Exit Function
                  Else
                     dataGrid.Rows(rowNum).Cells(fldNum).Value = fldNameAry(fldNum) & "#" & (rowNum + 1).ToString
                  End If
               End If
            Next
         Next
      Catch ex As Exception
         isSuccessful = False
      End Try

      Return isSuccessful
   End Function

   ''' <summary>
   ''' Validates each field in a string whether it has a value based on a required flag (1 or 0)
   ''' </summary>
   ''' <param name="recordText">The record text</param>
   ''' <param name="fldReqAry">A reference to the required flag array</param>
   ''' <param name="fldNameAry">A reference to the name array</param>
   ''' <param name="isSilent">Flag for silent validation or not</param>
   ''' <returns>True or False</returns>
   Public Shared Function ValidateRequiredFields(ByRef recordText As String, ByRef fldReqAry As String(), ByRef fldNameAry As String(), Optional ByVal isSilent As Boolean = False) As Boolean
      Dim isSuccessful As Boolean = True
      Dim delimRecAry As String() = recordText.Split(_delimPipe)
      Dim number As Integer = 0

      Try
         ' The loop runs over fldReqAry, so the text must have at least that many fields. Fields
         ' beyond that count are kept untouched by the Join.
         For number = 0 To fldReqAry.GetUpperBound(0)
            If fldReqAry(number) = "1" AndAlso delimRecAry(number).Length = 0 Then
               If Not isSilent Then
                  Any.ShowErrorMessage("The field, '" & fldNameAry(number) & ", is a required field; please enter a value.")
                  isSuccessful = False
                  ' Exit Try skips the Join, so recordText stays exactly as passed in when a
                  ' problem is reported; the Finally still runs.
                  Exit Try
               Else
                  ' The suffix is the 1-based field position, not a row number, because the text
                  ' holds one record. An empty third field named "Code" becomes "Code#3".
                  delimRecAry(number) = fldNameAry(number) & "#" & (number + 1).ToString
               End If
            End If
         Next

         recordText = String.Join(_delimPipe, delimRecAry)
      Catch ex As Exception
         isSuccessful = False
      Finally
         delimRecAry = Nothing
      End Try

      Return isSuccessful
   End Function

   ''' <summary>
   ''' Validates each field in a record based on the field type
   ''' </summary>
   ''' <param name="recordAry">A reference to the record array</param>
   ''' <param name="fldTypeAry">A reference to the type array</param>
   ''' <param name="fldFormulaAry">A reference to the formula array</param>
   ''' <param name="isSilent">Flag for silent validation or not</param>
   ''' <returns>True or False</returns>
   Public Shared Function ValidateDataTypes(ByRef recordAry As Object(,), ByRef fldTypeAry As String(), ByRef fldFormulaAry As String(), Optional ByVal isSilent As Boolean = False) As Boolean
      Dim isSuccessful As Boolean = True
      Dim rowNum As Integer = 0
      Dim fldNum As Integer = 0

      Try
         For rowNum = 0 To recordAry.GetUpperBound(0)
            For fldNum = 0 To fldTypeAry.GetUpperBound(0)
               ' Fields with a formula are never type-checked, and empty values are skipped, so an
               ' empty numeric field passes this check.
               If fldFormulaAry(fldNum).Length = 0 AndAlso recordAry(rowNum, fldNum).ToString.Length > 0 Then
                  Select Case fldTypeAry(fldNum).ToUpper
                     Case TinyIntType, BigIntType, IntType, NumericType, FloatType, MoneyType
                        If Not IsNumeric(recordAry(rowNum, fldNum)) Then
                           If Not isSilent Then
                              Any.ShowErrorMessage(recordAry(rowNum, fldNum).ToString & " is not a number.")
                              isSuccessful = False
                              Exit Function
                           Else
                              ' Silent correction replaces a non-number with 0 and a non-date with
                              ' today's date. Without isSilent, the first bad value stops the
                              ' whole pass.
                              recordAry(rowNum, fldNum) = 0
                           End If
                        End If
                     Case DateTimeType
                        If Not IsDate(recordAry(rowNum, fldNum)) Then
                           If Not isSilent Then
                              Any.ShowErrorMessage(recordAry(rowNum, fldNum).ToString & " is not a date.")
                              isSuccessful = False
                              Exit Function
                           Else
                              recordAry(rowNum, fldNum) = Date.Today
                           End If
                        End If
                     ' Character, text, binary and image fields pass without any check.
                     Case Else
                  End Select
               End If
            Next
         Next
      Catch ex As Exception
         isSuccessful = False
      End Try

      Return isSuccessful
   End Function

   ''' <summary>
   ''' Validates each field in a datagrid based on the field type
   ''' </summary>
   ''' <param name="dataGrid">The datagrid</param>
   ''' <param name="fldTypeAry">A reference to the type array</param>
   ''' <param name="fldFormulaAry">A reference to the formula array</param>
   ''' <param name="isSilent">Flag for silent validation or not</param>
   ''' <returns>True or False</returns>
   Public Shared Function ValidateDataTypes(ByRef dataGrid As DataGridView, ByRef fldTypeAry As String(), ByRef fldFormulaAry As String(), Optional ByVal isSilent As Boolean = False) As Boolean
      Dim isSuccessful As Boolean = True
      Dim cellValue As String = ""
      Dim rowNum As Integer = 0
      Dim fldNum As Integer = 0

      Try
         ' Same row window as the other grid overloads: rows 0 to Rows.Count - 2.
         For rowNum = 0 To dataGrid.Rows.Count - 2
            For fldNum = 0 To fldTypeAry.GetUpperBound(0)
               If fldFormulaAry(fldNum).Length = 0 Then
                  ' Assign cell value to variable since cast limited to primatives
                  cellValue = Convert.ToString(dataGrid.Rows(rowNum).Cells(fldNum).Value)

                  If cellValue.Length > 0 Then
                     Select Case fldTypeAry(fldNum).ToUpper
                        Case TinyIntType, BigIntType, IntType, NumericType, FloatType, MoneyType
                           If Not IsNumeric(cellValue) Then
                              If Not isSilent Then
                                 Any.ShowErrorMessage(cellValue & " is not a number.")
                                 isSuccessful = False
                                 Exit Function
                              Else
                                 dataGrid.Rows(rowNum).Cells(fldNum).Value = 0
                              End If
                           End If
                        Case DateTimeType
                           If Not IsDate(cellValue) Then
                              If Not isSilent Then
                                 Any.ShowErrorMessage(cellValue & " is not a date.")
                                 isSuccessful = False
                                 Exit Function
                              Else
                                 dataGrid.Rows(rowNum).Cells(fldNum).Value = Date.Today
                              End If
                           End If
                        Case Else
                     End Select
                  End If
               End If
            Next
         Next
      Catch ex As Exception
         isSuccessful = False
      End Try

      Return isSuccessful
   End Function

   ''' <summary>
   ''' Validates each field in a string based on the field type
   ''' </summary>
   ''' <param name="recordText">The record text</param>
   ''' <param name="fldTypeAry">A reference to the type array</param>
   ''' <param name="fldFormulaAry">A reference to the formula array</param>
   ''' <param name="isSilent">Flag for silent validation or not</param>
   ''' <returns>True or False</returns>
   Public Shared Function ValidateDataTypes(ByRef recordText As String, ByRef fldTypeAry As String(), ByRef fldFormulaAry As String(), Optional ByVal isSilent As Boolean = False) As Boolean
      Dim isSuccessful As Boolean = True
      Dim delimRecAry As String() = recordText.Split(_delimPipe)
      Dim fldNum As Integer = 0

      Try
         ' The loop runs over fldTypeAry, so the text needs at least that many fields. Fewer
         ' fields throw, and recordText is left as passed in.
         For fldNum = 0 To fldTypeAry.GetUpperBound(0)
            ' And does not short-circuit, so fldFormulaAry needs an entry for every index even
            ' where the field is empty.
            If delimRecAry(fldNum).Length > 0 And fldFormulaAry(fldNum).Length = 0 Then
               Select Case fldTypeAry(fldNum).ToUpper
                  Case TinyIntType, BigIntType, IntType, NumericType, FloatType, MoneyType
                     If Not IsNumeric(delimRecAry(fldNum)) Then
                        If Not isSilent Then
                           Any.ShowErrorMessage(delimRecAry(fldNum) & " is not a number.")
                           isSuccessful = False
                           Exit Try
                        Else
                           delimRecAry(fldNum) = "0"
                        End If
                     End If
                  Case DateTimeType
                     If Not IsDate(delimRecAry(fldNum)) Then
                        If Not isSilent Then
                           Any.ShowErrorMessage(delimRecAry(fldNum) & " is not a date.")
                           isSuccessful = False
                           Exit Try
                        Else
                           ' The date is stored as text, so it is written in the current culture's
                           ' date format.
                           delimRecAry(fldNum) = Date.Today.ToString
                        End If
                     End If
                  Case Else
               End Select
            End If
         Next

         recordText = String.Join(_delimPipe, delimRecAry)
      Catch ex As Exception
         isSuccessful = False
      Finally
         delimRecAry = Nothing
      End Try

      Return isSuccessful
   End Function

   ''' <summary>
   ''' Validates each field in a record based on the range
   ''' </summary>
   ''' <param name="recordAry">A reference to the record array</param>
   ''' <param name="fldRangeAry">A reference to the range array</param>
   ''' <param name="fldTypeAry">A reference to the type array</param>
   ''' <param name="fldFormulaAry">A reference to the formula array</param>
   ''' <param name="isSilent">Flag for silent validation or not</param>
   ''' <returns>True or False</returns>
   Public Shared Function ValidateRangeValues(ByRef recordAry As Object(,), ByRef fldRangeAry As String(), ByRef fldTypeAry As String(), ByRef fldFormulaAry As String(), Optional ByVal isSilent As Boolean = False) As Boolean
      Dim isSuccessful As Boolean = True
      Dim rangeAry As String() = Nothing
      Dim isError As Boolean = False
      Dim rowNum As Integer = 0
      Dim fldNum As Integer = 0

      Try
         For rowNum = 0 To recordAry.GetUpperBound(0)
            For fldNum = 0 To fldRangeAry.GetUpperBound(0)
               ' And does not short-circuit, so fldFormulaAry must be at least as long as
               ' fldRangeAry. Fields with a formula or with no range entry are skipped.
               If fldRangeAry(fldNum).Length > 0 And fldFormulaAry(fldNum).Length = 0 Then
                  ' A range entry holds "min|max" split on the same pipe as record text, so "1|10"
                  ' gives rangeAry(0) = "1" and rangeAry(1) = "10". An entry without a second part
                  ' throws at rangeAry(1), and the Catch turns that into False.
                  rangeAry = fldRangeAry(fldNum).Split(_delimPipe)
                  isError = False

                  Select Case fldTypeAry(fldNum).ToUpper
                     Case TinyIntType, BigIntType, IntType, NumericType, FloatType, MoneyType
                        ' And evaluates both operands, so IsNumeric runs even on an empty value.
                        ' An empty value counts as out of range here, whereas ValidateDataTypes
                        ' lets it pass.
                        If recordAry(rowNum, fldNum).ToString.Length > 0 And IsNumeric(recordAry(rowNum, fldNum)) Then
                           If Double.Parse(recordAry(rowNum, fldNum).ToString) < Double.Parse(rangeAry(0)) Or Double.Parse(recordAry(rowNum, fldNum).ToString) > Double.Parse(rangeAry(1)) Then
                              isError = True
                           End If
                        Else
                           isError = True
                        End If

                        If isError Then
                           If Not isSilent Then
                              Any.ShowErrorMessage("The value, '" & recordAry(rowNum, fldNum).ToString & " must be a number equal to or greater than " & rangeAry(0) & " and equal to or less than " & rangeAry(1) & ".")
                              isSuccessful = False
                              Exit Function
                           Else
                              ' A value below the minimum becomes the minimum, and anything else
                              ' flagged becomes the maximum. With range "1|10", -3 becomes 1 and
                              ' 15 becomes 10. An empty or non-numeric value becomes the minimum.
                              If Not IsNumeric(recordAry(rowNum, fldNum)) OrElse Double.Parse(recordAry(rowNum, fldNum).ToString) < Double.Parse(rangeAry(0)) Then
                                 recordAry(rowNum, fldNum) = Double.Parse(rangeAry(0))
                              Else
                                 recordAry(rowNum, fldNum) = Double.Parse(rangeAry(1))
                              End If
                           End If
                        End If
                     Case DateTimeType
                        If recordAry(rowNum, fldNum).ToString.Length > 0 And IsDate(recordAry(rowNum, fldNum)) Then
                           If DateValue(recordAry(rowNum, fldNum).ToString) < DateValue(rangeAry(0)) Or DateValue(recordAry(rowNum, fldNum).ToString) > DateValue(rangeAry(1)) Then
                              isError = True
                           End If
                        Else
                           isError = True
                        End If

                        If isError Then
                           If Not isSilent Then
                              Any.ShowErrorMessage("The value, '" & recordAry(rowNum, fldNum).ToString & " must be a date equal to or greater than " & rangeAry(0) & " and equal to or less than " & rangeAry(1) & ".")
                              isSuccessful = False
                              Exit Function
                           Else
                              ' An empty or non-date value becomes the minimum.
                              If Not IsDate(recordAry(rowNum, fldNum)) OrElse DateValue(recordAry(rowNum, fldNum).ToString) < DateValue(rangeAry(0)) Then
                                 recordAry(rowNum, fldNum) = DateValue(rangeAry(0))
                              Else
                                 recordAry(rowNum, fldNum) = DateValue(rangeAry(1))
                              End If
                           End If
                        End If
                     Case Else
                        If recordAry(rowNum, fldNum).ToString.Length > 0 Then
                           ' Case Else compares strings, not numbers. With range "1|10" the value
                           ' "9" sorts after "10", so it is flagged and, when silent, replaced by
                           ' "10".
                           If recordAry(rowNum, fldNum).ToString < rangeAry(0) Or recordAry(rowNum, fldNum).ToString > rangeAry(1) Then
                              isError = True
                           End If
                        Else
                           isError = True
                        End If

                        If isError Then
                           If Not isSilent Then
                              Any.ShowErrorMessage("The value, '" & recordAry(rowNum, fldNum).ToString & " must be equal to or greater than " & rangeAry(0) & " and equal to or less than " & rangeAry(1) & ".")
                              isSuccessful = False
                              Exit Function
                           Else
                              ' An empty value sorts before any non-empty minimum, so with range
                              ' "A|M" an empty field becomes "A".
                              If recordAry(rowNum, fldNum).ToString < rangeAry(0) Then
                                 recordAry(rowNum, fldNum) = rangeAry(0)
                              Else
                                 recordAry(rowNum, fldNum) = rangeAry(1)
                              End If
                           End If
                        End If
                  End Select
               End If
            Next
         Next
      Catch ex As Exception
         isSuccessful = False
      Finally
         rangeAry = Nothing
      End Try

      Return isSuccessful
   End Function

   ''' <summary>
   ''' Validates each field in a datagrid based on the range
   ''' </summary>
   ''' <param name="dataGrid">The datagrid</param>
   ''' <param name="fldRangeAry">A reference to the range array</param>
   ''' <param name="fldTypeAry">A reference to the type array</param>
   ''' <param name="fldFormulaAry">A reference to the formula array</param>
   ''' <param name="isSilent">Flag for silent validation or not</param>
   ''' <returns>True or False</returns>
   Public Shared Function ValidateRangeValues(ByRef dataGrid As DataGridView, ByRef fldRangeAry As String(), ByRef fldTypeAry As String(), ByRef fldFormulaAry As String(), Optional ByVal isSilent As Boolean = False) As Boolean
      Dim isSuccessful As Boolean = True
      Dim rangeAry As String() = Nothing
      Dim isError As Boolean = False
      Dim cellValue As String = ""
      Dim rowNum As Integer = 0
      Dim fldNum As Integer = 0

      Try
         ' Same row window as the other grid overloads: rows 0 to Rows.Count - 2.
         For rowNum = 0 To dataGrid.Rows.Count - 2
            For fldNum = 0 To fldRangeAry.GetUpperBound(0)
               If fldRangeAry(fldNum).Length > 0 And fldFormulaAry(fldNum).Length = 0 Then
                  ' Assign cell value to variable since cast limited to primatives
                  rangeAry = fldRangeAry(fldNum).Split(_delimPipe)
                  isError = False
                  cellValue = Convert.ToString(dataGrid.Rows(rowNum).Cells(fldNum).Value)

                  Select Case fldTypeAry(fldNum).ToUpper
                     Case TinyIntType, BigIntType, IntType, NumericType, FloatType, MoneyType
                        If cellValue.Length > 0 And IsNumeric(cellValue) Then
                           If Double.Parse(cellValue) < Double.Parse(rangeAry(0)) Or Double.Parse(cellValue) > Double.Parse(rangeAry(1)) Then
                              isError = True
                           End If
                        Else
                           isError = True
                        End If

                        If isError Then
                           If Not isSilent Then
                              Any.ShowErrorMessage("The value, '" & cellValue & " must be a number equal to or greater than " & rangeAry(0) & " and equal to or less than " & rangeAry(1) & ".")
                              isSuccessful = False
                              Exit Function
                           Else
                              ' An empty or non-numeric cell becomes the minimum.
                              If Not IsNumeric(cellValue) OrElse Double.Parse(cellValue) < Double.Parse(rangeAry(0)) Then
                                 dataGrid.Rows(rowNum).Cells(fldNum).Value = Double.Parse(rangeAry(0))
                              Else
                                 dataGrid.Rows(rowNum).Cells(fldNum).Value = Double.Parse(rangeAry(1))
                              End If
                           End If
                        End If
                     Case DateTimeType
                        If cellValue.Length > 0 And IsDate(cellValue) Then
                           If DateValue(cellValue) < DateValue(rangeAry(0)) Or DateValue(cellValue) > DateValue(rangeAry(1)) Then
                              isError = True
                           End If
                        Else
                           isError = True
                        End If

                        If isError Then
                           If Not isSilent Then
                              Any.ShowErrorMessage("The value, '" & cellValue & " must be a date equal to or greater than " & rangeAry(0) & " and equal to or less than " & rangeAry(1) & ".")
                              isSuccessful = False
                              Exit Function
                           Else
                              ' An empty or non-date cell becomes the minimum.
                              If Not IsDate(cellValue) OrElse DateValue(cellValue) < DateValue(rangeAry(0)) Then
                                 dataGrid.Rows(rowNum).Cells(fldNum).Value = DateValue(rangeAry(0))
                              Else
                                 dataGrid.Rows(rowNum).Cells(fldNum).Value = DateValue(rangeAry(1))
                              End If
                           End If
                        End If
                     Case Else
                        If cellValue.Length > 0 Then
                           If cellValue < rangeAry(0) Or cellValue > rangeAry(1) Then
                              isError = True
                           End If
                        Else
                           isError = True
                        End If

                        If isError Then
                           If Not isSilent Then
                              Any.ShowErrorMessage("The value, '" & cellValue & " must be equal to or greater than " & rangeAry(0) & " and equal to or less than " & rangeAry(1) & ".")
                              isSuccessful = False
                              Exit Function
                           Else
                              ' With range "A|M" an empty cell sorts first and becomes "A"; "Z"
                              ' becomes "M".
                              If cellValue < rangeAry(0) Then
                                 dataGrid.Rows(rowNum).Cells(fldNum).Value = rangeAry(0)
                              Else
                                 dataGrid.Rows(rowNum).Cells(fldNum).Value = rangeAry(1)
                              End If
                           End If
                        End If
                  End Select
               End If
            Next
         Next
      Catch ex As Exception
         isSuccessful = False
      Finally
         rangeAry = Nothing
      End Try

      Return isSuccessful
   End Function

   ''' <summary>
   ''' Validates each field in a string based on the range
   ''' </summary>
   ''' <param name="recordText">The record text</param>
   ''' <param name="fldRangeAry">A reference to the range array</param>
   ''' <param name="fldTypeAry">A reference to the type array</param>
   ''' <param name="fldFormulaAry">A reference to the formula array</param>
   ''' <param name="isSilent">Flag for silent validation or not</param>
   ''' <returns>True or False</returns>
   Public Shared Function ValidateRangeValues(ByRef recordText As String, ByRef fldRangeAry As String(), ByRef fldTypeAry As String(), ByRef fldFormulaAry As String(), Optional ByVal isSilent As Boolean = False) As Boolean
      Dim isSuccessful As Boolean = True
      Dim delimRecAry As String() = recordText.Split(_delimPipe)
      Dim rangeAry As String() = Nothing
      Dim isError As Boolean = False
      Dim fldNum As Integer = 0

      Try
         ' fldRangeAry drives the loop, so fldTypeAry, fldFormulaAry and the split text must all
         ' be at least that long.
         For fldNum = 0 To fldRangeAry.GetUpperBound(0)
            If fldRangeAry(fldNum).Length > 0 And fldFormulaAry(fldNum).Length = 0 Then
               rangeAry = fldRangeAry(fldNum).Split(_delimPipe)
               isError = False

               Select Case fldTypeAry(fldNum).ToUpper
                  Case TinyIntType, BigIntType, IntType, NumericType, FloatType, MoneyType
                     If delimRecAry(fldNum).Length > 0 And IsNumeric(delimRecAry(fldNum)) Then
                        If Double.Parse(delimRecAry(fldNum).ToString) < Double.Parse(rangeAry(0)) Or Double.Parse(delimRecAry(fldNum).ToString) > Double.Parse(rangeAry(1)) Then
                           isError = True
                        End If
                     Else
                        isError = True
                     End If

                     If isError Then
                        If Not isSilent Then
                           Any.ShowErrorMessage("The value, '" & delimRecAry(fldNum).ToString & " must be a number equal to or greater than " & rangeAry(0) & " and equal to or less than " & rangeAry(1) & ".")
                           isSuccessful = False
                           Exit Try
                        Else
                           If Not IsNumeric(delimRecAry(fldNum)) OrElse Double.Parse(delimRecAry(fldNum).ToString) < Double.Parse(rangeAry(0)) Then
                              ' Unlike the array and grid overloads, the bound is written back as
                              ' the range text itself, not as a parsed Double.
                              delimRecAry(fldNum) = rangeAry(0)
                           Else
                              delimRecAry(fldNum) = rangeAry(1)
                           End If
                        End If
                     End If
                  Case DateTimeType
                     If delimRecAry(fldNum).Length > 0 And IsDate(delimRecAry(fldNum)) Then
                        If DateValue(delimRecAry(fldNum).ToString) < DateValue(rangeAry(0)) Or DateValue(delimRecAry(fldNum).ToString) > DateValue(rangeAry(1)) Then
                           isError = True
                        End If
                     Else
                        isError = True
                     End If

                     If isError Then
                        If Not isSilent Then
                           Any.ShowErrorMessage("The value, '" & delimRecAry(fldNum).ToString & " must be a date equal to or greater than " & rangeAry(0) & " and equal to or less than " & rangeAry(1) & ".")
                           isSuccessful = False
                           Exit Try
                        Else
                           ' An empty or non-date value becomes the minimum.
                           If Not IsDate(delimRecAry(fldNum)) OrElse DateValue(delimRecAry(fldNum).ToString) < DateValue(rangeAry(0)) Then
                              delimRecAry(fldNum) = rangeAry(0)
                           Else
                              delimRecAry(fldNum) = rangeAry(1)
                           End If
                        End If
                     End If
                  Case Else
                     If delimRecAry(fldNum).Length > 0 Then
                        If delimRecAry(fldNum).ToString < rangeAry(0) Or delimRecAry(fldNum).ToString > rangeAry(1) Then
                           isError = True
                        End If
                     Else
                        isError = True
                     End If

                     If isError Then
                        If Not isSilent Then
                           Any.ShowErrorMessage("The value, '" & delimRecAry(fldNum).ToString & " must be equal to or greater than " & rangeAry(0) & " and equal to or less than " & rangeAry(1) & ".")
                           isSuccessful = False
                           Exit Try
                        Else
                           If delimRecAry(fldNum).ToString < rangeAry(0) Then
                              delimRecAry(fldNum) = rangeAry(0)
                           Else
                              delimRecAry(fldNum) = rangeAry(1)
                           End If
                        End If
                     End If
               End Select
            End If
         Next

         ' Reached only when every field was handled, so a reported problem or an exception leaves
         ' recordText as passed in.
         recordText = String.Join(_delimPipe, delimRecAry)
      Catch ex As Exception
         isSuccessful = False
      Finally
         rangeAry = Nothing
         delimRecAry = Nothing
      End Try

      Return isSuccessful
   End Function
#End Region

End Class
