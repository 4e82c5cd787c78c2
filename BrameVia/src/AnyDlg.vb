''' <summary>
''' One form with fourteen layouts, chosen by DialogType. Set DialogType, DialogMessage,
''' CurrentValue and DialogValues first, then call OpenPage, which reads them once to build the
''' layout.
''' </summary>
Friend NotInheritable Class AnyDlg

    Private _dialogType As Integer = -1
    Private _message As String = ""
    ''' <summary>
    ''' This field serves both ways. Before OpenPage it holds the list data for types 3 to 6, 10, 11
    ''' and 12. For type 9 it holds the chosen picture path, and after validating type 13 it holds
    ''' "start|end".
    ''' </summary>
    Private _returnValues As String = ""
    Private _delimPipe As String = "|"             'Separator of option string RE console
    Private _delimEqual As String = " = "   'Equal sign delimiter used in match/replace

    Private _currentValue As String = ""      'Passed as reference and returned, as well
    Private _dbDialogType As Integer = -1
    ''' <summary>
    ''' Passed to the populate calls for every list except type 5, which always passes True.
    ''' </summary>
    Private _addEmptyListItems As Boolean = True 'Used to inform methods to add empty values to optional lists or not


#Region "  Properties (including entering fields to the dialog)  "

    'Default Property Values:
    Public Overloads Property DialogType()
        Get
            Return _dialogType
        End Get
        Set(ByVal value)
            _dialogType = value
        End Set
    End Property

    Public WriteOnly Property DialogCaption()
        Set(ByVal value)
            Me.Text = value
        End Set
    End Property

    Public WriteOnly Property DialogMessage()
        Set(ByVal value)
            _message = value
        End Set
    End Property


    Public WriteOnly Property CurrentValue()
        Set(ByVal value)
            _currentValue = value
        End Set
    End Property

    Public WriteOnly Property DBDialogType()
        Set(ByVal value)
            _dbDialogType = value
        End Set
    End Property


    ''' <summary>
    ''' The character that masks what is typed in the input box.
    ''' </summary>
    Public WriteOnly Property PasswordChar()
        Set(ByVal value)
            txtInput.PasswordChar = value
        End Set
    End Property

    Public WriteOnly Property AddEmptyListItems() As Boolean
        Set(ByVal value As Boolean)
            _addEmptyListItems = value
        End Set
    End Property

    Public Overloads Property DialogValues()
        Get
            Dim strTemp As String = "0"
            Select Case _dialogType
                Case 1, 2, 14
                    Return txtInput.Text
                Case 3
                    Return cboData.Text
                Case 4
                    Return Any.ListBoxSelectedItem(lstData)
                Case 5
                    Return Any.CheckListBoxSelectedItems(lstChkData)
                Case 6
                    Return GetRadioButtonSelection()
                Case 7
                    ' Returns "user|password". Neither part can hold "|" without shifting the
                    ' parts that SetupInterface splits back out.
                    Return txtUserName.Text + _delimPipe + txtPassword.Text
                Case 8
                    ' Returns "current|new|confirm" in that order.
                    Return txtCurPwd.Text + _delimPipe + txtNewPwd.Text + _delimPipe + txtConfirmPwd.Text
                Case 9, 13
                    ' For type 9 this is the picture path loaded in SetupInterface or chosen with
                    ' Browse; for type 13 the "start|end" that ValidateInput stored.
                    Return _returnValues
                Case 10
                    If chkKeep.Checked Then
                        strTemp = "1"
                    End If
                    ' Example: "Name|=|Smith|1", where the last part is "1" when chkKeep is
                    ' checked and "0" otherwise.
                    Return cboFields.Text + _delimPipe + cboOperator.Text + _delimPipe + txtFindValue.Text + _delimPipe + strTemp
                Case 11
                    If chkReplace.Checked Then
                        strTemp = "1"
                    End If
                    ' Returns field|operator|value|replace field|replacement|flag, where the flag
                    ' is "1" when chkReplace is checked.
                    Return cboFields.Text + _delimPipe + cboOperator.Text + _delimPipe + txtFindValue.Text + _delimPipe + cboFields2.Text + _delimPipe + txtReplace.Text + _delimPipe + strTemp
                Case 12
                    ' Reads lst1, whose paired entries carry " = " between the two values.
                    Return Any.ExtractListBoxItems(lst1)
                Case Else
                    Return ""
            End Select
        End Get
        Set(ByVal value)
            _returnValues = value
        End Set
    End Property

    ''' <summary>
    ''' Returns "" when no option is checked. The later Ifs overwrite the earlier ones, so the
    ''' highest-numbered checked button wins.
    ''' </summary>
    Private Function GetRadioButtonSelection() As String
        Dim strTemp As String = ""

        If RadioButton1.Checked Then strTemp = RadioButton1.Text
        If RadioButton2.Checked Then strTemp = RadioButton2.Text
        If RadioButton3.Checked Then strTemp = RadioButton3.Text
        If RadioButton4.Checked Then strTemp = RadioButton4.Text
        If RadioButton5.Checked Then strTemp = RadioButton5.Text
        If RadioButton6.Checked Then strTemp = RadioButton6.Text
        If RadioButton7.Checked Then strTemp = RadioButton7.Text
        If RadioButton8.Checked Then strTemp = RadioButton8.Text
        If RadioButton9.Checked Then strTemp = RadioButton9.Text
        If RadioButton10.Checked Then strTemp = RadioButton10.Text

        Return strTemp
    End Function


#End Region

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Sub OpenPage()
        SetupInterface()
    End Sub


    ''' <summary>
    ''' Hides every group, then shows and fills only the one for _dialogType. Any error, or an
    ''' unknown type, shows a message and clicks Cancel.
    ''' </summary>
    Private Sub SetupInterface()

        Dim strTemp As String = ""      'Temp string message
        Dim strTemp2 As String = ""     'Temp string message  -- Both cleared to use by each case
        Dim intLoop1 As Integer = 0     'Used for looping through returnValues array, if present
        Dim intLoop2 As Integer = 0     'Separately used for manipulating option array
        Dim strValues(0) As String      'Used by forms that have return values


        Try

            'Initialize all groups to hide:
            grpInput.Visible = False
            grpList.Visible = False
            grpOptions.Visible = False
            grpLogin.Visible = False
            grpPassword.Visible = False
            grpPicture.Visible = False
            grpFind.Visible = False
            grpMatch.Visible = False
            grpRange.Visible = False

            'Make selections based on the dialog type being designated:
            Select Case _dialogType
                Case 1
                    'grpInput
                    'Requires: message (=grpInput.text=message); optional: return_value
                    With txtInput
                        .Width = 564                'Set basic dimensions for the type of control to be displayed
                        .Multiline = False
                        .TabIndex = 0
                    End With
                    btnOK.TabIndex = 1
                    btnCancel.TabIndex = 2

                    With grpInput
                        .Width = 607                'Set the size of the group box
                        .Height = 79
                        .Visible = True             'Show the selected control
                        .Text = _message
                    End With

                    SetButtonLocation(grpInput)

                    txtInput.Text = _currentValue
                    txtInput.Select()

                Case 2
                    'grpInput
                    'Requires: message (=grpInput.text=message); optional: return_value
                    With txtInput
                        .Width = 564                'Set basic dimensions for the type of control to be displayed
                        .Multiline = True
                        .Height = 176
                        .TabIndex = 0
                    End With
                    btnOK.TabIndex = 1
                    btnCancel.TabIndex = 2

                    With grpInput
                        .Width = 607                'Set the size of the group box
                        .Height = 223
                        .Visible = True             'Show the selected control
                        .Text = _message
                    End With

                    SetButtonLocation(grpInput)

                    txtInput.Text = _currentValue
                    txtInput.Select()

                Case 3
                    'grpList, cboData
                    'Requires: message (=grpList.text=message), listdata (=cboData.values=listdata); optional: return_value

                    'Set control properties common to all list selections:
                    lstData.Visible = False
                    lstChkData.Visible = False
                    cboData.Visible = True       'Set the specific type of control selected
                    cboData.TabIndex = 0

                    btnOK.TabIndex = 1
                    btnCancel.TabIndex = 2

                    With grpList
                        .Visible = True             'Show the list group box
                        .Height = 95
                        .Text = _message
                    End With

                    SetButtonLocation(grpList)

                    ' The current value is preselected only if the combo box was filled.
                    If Any.PopulateComboBox(cboData, _returnValues, 0, _addEmptyListItems) Then Any.SelectComboBoxItem(cboData, _currentValue, True)
                    cboData.Select()

                Case 4
                    'grpList, lstData
                    'Requires: message (=grpList.text=message), listdata (=lstData.values=listdata); optional: return_value

                    'Set control properties common to all list selections:
                    lstData.Visible = True          'Set the specific type of control selected
                    lstChkData.Visible = False
                    cboData.Visible = False
                    lstData.TabIndex = 0

                    btnOK.TabIndex = 1
                    btnCancel.TabIndex = 2

                    With grpList
                        .Height = 233
                        .Visible = True         'Show the list group box
                        .Text = _message
                    End With

                    SetButtonLocation(grpList)

                    If Any.PopulateListBox(lstData, _returnValues, 0, _addEmptyListItems) Then Any.SelectListBoxItem(lstData, _currentValue, True)

                Case 5
                    'grpList, lstChkData
                    'Requires: message (=grpList.text=message), listdata (=lstChkData.values=listdata); optional: return_value
                    'Set control properties common to all list selections:
                    lstData.Visible = False
                    lstChkData.Visible = True       'Set the specific type of control selected
                    cboData.Visible = False
                    lstChkData.TabIndex = 0

                    btnOK.TabIndex = 1
                    btnCancel.TabIndex = 2

                    With grpList
                        .Visible = True             'Show the list group box
                        .Text = _message
                    End With

                    SetButtonLocation(grpList)

                    If Any.PopulateListBox(lstChkData, _returnValues, 0, True) Then Any.SelectCheckedListBoxItems(lstChkData, _currentValue, True)

                Case 6
                    'grpOptions
                    'Requires: message (=grpOptions.text=message), listdata (=each of controls.values=return_values); optional: return_value
                    'Have the group box come visible first, which has the message and return values
                    With grpOptions
                        .Left = 25                  'Place the header group box up to allow options to be placed where we want them
                        .Height = 223
                        .Visible = True             'Show the options group box
                        .Text = _message
                    End With

                    'Now, find out what return_values we have and assign
                    'each value to the each radio button in sequence
                    'Result: non-indexed array containing all values that will be assigned to buttons; No empty values should result)
                    RadioButton1.Select()
                    '(Note: Place any item marked as 'checked' as the 1st in the list)
                    strValues = _returnValues.Split("|")
                    intLoop2 = 0
                    ' Empty entries are skipped, so "A||B" fills only two buttons. Entries past
                    ' the tenth non-empty one get no button, because the Select Case has no branch
                    ' for them.
                    For intLoop1 = 0 To strValues.GetUpperBound(0)
                        If strValues(intLoop1).Length > 0 Then
                            Select Case intLoop2
                                Case 0
                                    RadioButton1.Text = strValues(intLoop1)
                                    ' Each shown option can widen the group to the button width
                                    ' plus twice its left margin. A 300-wide button at Left 40
                                    ' needs a group 380 wide.
                                    If RadioButton1.Width + RadioButton1.Left * 2 > grpOptions.Width Then grpOptions.Width = RadioButton1.Width + RadioButton1.Left * 2
                                    RadioButton1.Visible = True
                                    RadioButton1.TabIndex = intLoop2
                                    ' The group is sized to end at the bottom of the next, still
                                    ' hidden, button. After the first option this gives 58 + 17 =
                                    ' 75.
                                    grpOptions.Height = RadioButton2.Top + RadioButton2.Height
                                    'If current value is present and matches, select it
                                    If strValues(intLoop1) = _currentValue Then RadioButton1.Checked = True
                                Case 1
                                    RadioButton2.Text = strValues(intLoop1)
                                    If RadioButton2.Width + RadioButton2.Left * 2 > grpOptions.Width Then grpOptions.Width = RadioButton2.Width + RadioButton2.Left * 2
                                    RadioButton2.Visible = True
                                    RadioButton2.TabIndex = intLoop2
                                    grpOptions.Height = RadioButton3.Top + RadioButton3.Height
                                    'If current value is present and matches, select it
                                    If strValues(intLoop1) = _currentValue Then RadioButton2.Checked = True
                                Case 2
                                    If RadioButton3.Width + RadioButton3.Left * 2 > grpOptions.Width Then grpOptions.Width = RadioButton3.Width + RadioButton3.Left * 2
                                    RadioButton3.Text = strValues(intLoop1)
                                    RadioButton3.Visible = True
                                    RadioButton3.TabIndex = intLoop2
                                    grpOptions.Height = RadioButton4.Top + RadioButton4.Height
                                    'If current value is present and matches, select it
                                    If strValues(intLoop1) = _currentValue Then RadioButton3.Checked = True
                                Case 3
                                    RadioButton4.Text = strValues(intLoop1)
                                    If RadioButton4.Width + RadioButton4.Left * 2 > grpOptions.Width Then grpOptions.Width = RadioButton4.Width + RadioButton4.Left * 2
                                    RadioButton4.Visible = True
                                    RadioButton4.TabIndex = intLoop2
                                    grpOptions.Height = RadioButton5.Top + RadioButton5.Height
                                    'If current value is present and matches, select it
                                    If strValues(intLoop1) = _currentValue Then RadioButton4.Checked = True
                                Case 4
                                    RadioButton5.Text = strValues(intLoop1)
                                    If RadioButton5.Width + RadioButton5.Left * 2 > grpOptions.Width Then grpOptions.Width = RadioButton5.Width + RadioButton5.Left * 2
                                    RadioButton5.Visible = True
                                    RadioButton5.TabIndex = intLoop2
                                    grpOptions.Height = RadioButton6.Top + RadioButton6.Height
                                    'If current value is present and matches, select it
                                    If strValues(intLoop1) = _currentValue Then RadioButton5.Checked = True
                                Case 5
                                    RadioButton6.Text = strValues(intLoop1)
                                    If RadioButton6.Width + RadioButton6.Left * 2 > grpOptions.Width Then grpOptions.Width = RadioButton6.Width + RadioButton6.Left * 2
                                    RadioButton6.Visible = True
                                    RadioButton6.TabIndex = intLoop2
                                    grpOptions.Height = RadioButton7.Top + RadioButton7.Height
                                    'If current value is present and matches, select it
                                    If strValues(intLoop1) = _currentValue Then RadioButton6.Checked = True
                                Case 6
                                    RadioButton7.Text = strValues(intLoop1)
                                    If RadioButton7.Width + RadioButton7.Left * 2 > grpOptions.Width Then grpOptions.Width = RadioButton7.Width + RadioButton7.Left * 2
                                    RadioButton7.Visible = True
                                    RadioButton7.TabIndex = intLoop2
                                    grpOptions.Height = RadioButton8.Top + RadioButton8.Height
                                    'If current value is present and matches, select it
                                    If strValues(intLoop1) = _currentValue Then RadioButton7.Checked = True
                                Case 7
                                    RadioButton8.Text = strValues(intLoop1)
                                    If RadioButton8.Width + RadioButton8.Left * 2 > grpOptions.Width Then grpOptions.Width = RadioButton8.Width + RadioButton8.Left * 2
                                    RadioButton8.Visible = True
                                    RadioButton8.TabIndex = intLoop2
                                    grpOptions.Height = RadioButton9.Top + RadioButton9.Height
                                    'If current value is present and matches, select it
                                    If strValues(intLoop1) = _currentValue Then RadioButton8.Checked = True
                                Case 8
                                    RadioButton9.Text = strValues(intLoop1)
                                    If RadioButton9.Width + RadioButton9.Left * 2 > grpOptions.Width Then grpOptions.Width = RadioButton9.Width + RadioButton9.Left * 2
                                    RadioButton9.Visible = True
                                    RadioButton9.TabIndex = intLoop2
                                    grpOptions.Height = RadioButton10.Top + RadioButton10.Height
                                    'If current value is present and matches, select it
                                    If strValues(intLoop1) = _currentValue Then RadioButton9.Checked = True
                                Case 9
                                    RadioButton10.Text = strValues(intLoop1)
                                    If RadioButton10.Width + RadioButton10.Left * 2 > grpOptions.Width Then grpOptions.Width = RadioButton10.Width + RadioButton10.Left * 2
                                    RadioButton10.Visible = True
                                    RadioButton10.TabIndex = intLoop2
                                    ' No eleventh button exists, so two button heights are added
                                    ' instead: 242 + 34 = 276.
                                    grpOptions.Height = RadioButton10.Top + (RadioButton10.Height * 2)
                                    'If current value is present and matches, select it
                                    If strValues(intLoop1) = _currentValue Then RadioButton10.Checked = True
                            End Select
                            intLoop2 += 1
                        End If
                    Next

                    'Set the buttons after options, so they have the appropriate tab order:
                    btnOK.TabIndex = intLoop2 + 1
                    btnCancel.TabIndex = intLoop2 + 2

                    SetButtonLocation(grpOptions)

                    'A plain Yes/No choice needs only the OK button:
                    If _returnValues.ToLower = "yes|no" Then
                        btnOK.Left = btnCancel.Left
                        btnCancel.Visible = False
                    End If

                Case 7
                    'grpLogin
                    'Requires: message (=grpLogin.text=message); optional: return_value

                    'Populate values, if not empty:
                    If _currentValue.Length > 0 Then
                        ' Only the first two parts are used. A value with no "|" fills only the
                        ' user name.
                        strValues = _currentValue.Split("|")
                        txtUserName.Text = strValues(0)
                        If strValues.GetUpperBound(0) > 0 Then txtPassword.Text = strValues(1)
                    End If

                    txtUserName.TabIndex = 0
                    txtPassword.TabIndex = 1
                    btnOK.TabIndex = 2
                    btnCancel.TabIndex = 3

                    With grpLogin
                        .Visible = True
                        .Text = _message
                    End With

                    SetButtonLocation(grpLogin)

                    'Set the cursor on the first of the two input controls:
                    txtUserName.Select()

                Case 8
                    'grpPassword
                    'Requires: message (=grpPassword.text=message); optional: return_value

                    'Populate values, if not empty:
                    If _currentValue.Length > 0 Then
                        ' Up to three parts fill current, new and confirm in that order. Missing
                        ' parts leave their boxes as they were.
                        strValues = _currentValue.Split("|")
                        txtCurPwd.Text = strValues(0)
                        If strValues.GetUpperBound(0) > 0 Then
                            txtNewPwd.Text = strValues(1)
                            If strValues.GetUpperBound(0) > 1 Then txtConfirmPwd.Text = strValues(2)
                        End If
                    End If

                    txtCurPwd.TabIndex = 0
                    txtNewPwd.TabIndex = 1
                    txtConfirmPwd.TabIndex = 2
                    btnOK.TabIndex = 3
                    btnCancel.TabIndex = 4

                    With grpPassword
                        .Visible = True
                        .Text = _message
                    End With

                    SetButtonLocation(grpPassword)

                    txtCurPwd.Select()

                Case 9
                    'grpPicture
                    'Requires: message (=grpPicture.text=message); optional: return_value (to show an optional image for display)
                    _returnValues = _currentValue
                    LoadSelectedImage()

                    btnBrowse.TabIndex = 0
                    btnOK.TabIndex = 1
                    btnCancel.TabIndex = 2

                    With grpPicture
                        .Visible = True
                        .Text = _message
                    End With

                    SetButtonLocation(grpPicture)

                    btnBrowse.Select()

                Case 10
                    'grpFind - cboFields, cboOperator, txtFindVal, chkKeep (cboFields2, txtReplace are hidden for this dialog type)
                    If _returnValues.Length > 0 Then
                        Any.PopulateComboBox(cboFields, _returnValues, 0, _addEmptyListItems)
                    End If
                    ' Operators are listed in this fixed order, and the chosen text is returned as
                    ' is.
                    Any.PopulateComboBox(cboOperator, "=|>|<|>=|<=|<>|Contains|Does Not Contain", 0, _addEmptyListItems)

                    cboFields.TabIndex = 0
                    cboOperator.TabIndex = 1
                    ' TabIndex 2 is skipped here and in type 11, since no control in the group
                    ' takes it.
                    txtFindValue.TabIndex = 3
                    chkKeep.TabIndex = 4
                    ' The dialog opens with keep checked, so the default result ends in "1".
                    chkKeep.Checked = True
                    btnOK.TabIndex = 5
                    btnCancel.TabIndex = 6

                    With grpFind
                        .Visible = True
                        .Text = _message
                    End With

                    SetButtonLocation(grpFind)

                    Label9.Visible = False
                    Label10.Visible = False
                    cboFields2.Visible = False  'Replacement field and value
                    txtReplace.Visible = False
                    chkReplace.Visible = False

                    cboFields.Select()

                Case 11
                    'grpFind - cboFields, cboOperator, txtFindVal, chkReplace, cboFields2, txtReplace (chkKeep is hidden for this dialog type)
                    If _returnValues.Length > 0 Then
                        ' cboFields2 is filled only when cboFields was filled from the same list.
                        If Any.PopulateComboBox(cboFields, _returnValues, 0, _addEmptyListItems) Then
                            Any.PopulateComboBox(cboFields2, _returnValues, 0, _addEmptyListItems)
                        End If
                    End If
                    Any.PopulateComboBox(cboOperator, "=|>|<|>=|<=|<>|Contains|Does Not Contain", 0, _addEmptyListItems)

                    cboFields.TabIndex = 0
                    cboOperator.TabIndex = 1
                    txtFindValue.TabIndex = 3
                    cboFields2.TabIndex = 4
                    txtReplace.TabIndex = 5
                    chkReplace.TabIndex = 6
                    btnOK.TabIndex = 7
                    btnCancel.TabIndex = 8

                    chkKeep.Visible = False

                    With grpFind
                        .Visible = True
                        .Text = _message
                    End With

                    SetButtonLocation(grpFind)

                    cboFields.Select()

                Case 12
                    'grpMatch - txt1, txt2, lst1, lst2 (The command buttons are always displayed by default)
                    'Break up the values into lists and placed in the txt1 and txt2 boxes first (as arrays)
                    '  Format: id%table#id%table
                    Dim strLists() As String
                    If _returnValues.Length > 0 Then
                        ' Expected layout is "caption%list#caption%list". A side with no "%" makes
                        ' strValues(1) fail, and the Catch then shows the error and cancels the
                        ' dialog.
                        strLists = _returnValues.Split("#")
                        If strLists(0).Length > 0 Then
                            strValues = strLists(0).Split("%")
                            txt1.Text = strValues(0)
                            Any.PopulateListBox(lst1, strValues(1), -1, _addEmptyListItems)
                        End If
                        ' The second side is optional, so "caption%list" alone fills only txt1 and
                        ' lst1.
                        If strLists.GetUpperBound(0) > 0 AndAlso strLists(1).Length > 0 Then
                            strValues = strLists(1).Split("%")
                            txt2.Text = strValues(0)
                            Any.PopulateListBox(lst2, strValues(1), -1, _addEmptyListItems)
                        End If
                    End If
                    btnConnect.TabIndex = 0
                    btnAuto.TabIndex = 1
                    btnClear.TabIndex = 2
                    btnOK.TabIndex = 3
                    btnCancel.TabIndex = 4

                    With grpMatch
                        .Visible = True
                        .Text = _message
                    End With

                    SetButtonLocation(grpMatch)

                    btnConnect.Select()

                Case 13
                    'grpRange - txtRangeStart/txtRangeEnd (The command buttons are always displayed by default)
                    'Retrieve the values for start and end range, parse them into 2 fields:
                    txtRangeStart.TabIndex = 0
                    txtRangeEnd.TabIndex = 1
                    btnOK.TabIndex = 2
                    btnCancel.TabIndex = 3

                    With grpRange
                        .Visible = True
                        .Text = _message
                    End With

                    SetButtonLocation(grpRange)

                    'If the initial values are set, then parse them for display in the two text boxes:
                    If _currentValue.Length > 0 And _currentValue.Contains(_delimPipe) Then
                        ' Only the first two parts are used, so "a|b|c" shows start "a" and end
                        ' "b".
                        strValues = _currentValue.Split(_delimPipe)
                        txtRangeStart.Text = strValues(0)
                        txtRangeEnd.Text = strValues(1)
                    End If

                    txtRangeStart.Select()

                Case 14
                    'grpInput
                    'A modified version of Case 1 (free text) that displays all characters as the PasswordChar:
                    With txtInput
                        ' Stays in effect for the life of this form instance once type 14 has been
                        ' shown.
                        .PasswordChar = "*"
                        .Width = 250                'Set basic dimensions for the type of control to be displayed
                        .Multiline = False
                        .TabIndex = 0
                    End With
                    btnOK.TabIndex = 1
                    btnCancel.TabIndex = 2

                    With grpInput
                        .Width = 300                'Set the size of the group box
                        .Height = 79
                        .Visible = True             'Show the selected control
                        .Text = _message
                    End With

                    SetButtonLocation(grpInput)

                    txtInput.Text = _currentValue
                    txtInput.Select()

                Case Else
                    'Unknown dialog type entered:
                    Any.ShowErrorMessage("Unable to determine dialog type.")
                    ' The Cancel handler then sets DialogResult to Abort.
                    btnCancel.PerformClick()
            End Select
        Catch ex As Exception
            Any.ShowErrorMessage(ex.ToString)
            btnCancel.PerformClick()
        Finally
            strValues = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' The group's size must already be final, because the buttons and the form are placed from it.
    ''' Example for grpLogin (607 x 121): Cancel Top = 25 + 121 + 10 = 156 and Left = 25 + 607 - 75
    ''' = 557. OK Left = 557 - 75 - 7 = 475, form Height = 156 + 23 + 50 = 229, and Width = 662.
    ''' </summary>
    Private Sub SetButtonLocation(ByRef grpBox As System.Windows.Forms.GroupBox)
        Try
            'Resize height and width of screen:
            grpBox.Top = 25     'Start at the default location
            grpBox.Left = 25

            'Locate and size the form to fit the group box and buttons:
            btnCancel.Top = grpBox.Top + grpBox.Height + 10
            btnCancel.Left = grpBox.Left + grpBox.Width - btnCancel.Width
            btnOK.Top = btnCancel.Top
            btnOK.Left = btnCancel.Left - btnOK.Width - 7
            
            'Resize height and width of screen:
            Me.Height = btnOK.Top + btnOK.Height + 50
            ' Any error here is swallowed, so the form keeps whatever size it had reached.
            Me.Width = grpBox.Width + 55
        Catch ex As Exception
            'Continue without letting an error interrupt the flow caused,
            'primarily, by the Me.Height statement.
        End Try
    End Sub

    ''' <summary>
    ''' pixMeasure is loaded at natural size to read the image's proportions. pixBox is then sized
    ''' to fit 550 x 330 at the same ratio and stretches the image into it.
    ''' </summary>
    Private Sub LoadSelectedImage()
        Dim dblPercent As Single = 1.0

        'Set these to automatically resize according to height/width:
        pixMeasure.SizeMode = PictureBoxSizeMode.AutoSize
        pixMeasure.SizeMode = PictureBoxSizeMode.AutoSize
        pixBox.SizeMode = PictureBoxSizeMode.StretchImage

        Try
            'Get picture size and compare to target size:
            If _returnValues.Length > 0 AndAlso Any.FileExists(_returnValues) Then
                With pixMeasure
                    .Width = 550
                    .Height = 330
                    .ImageLocation = _returnValues
                    .Load()
                    ' Mono applies AutoSize only at layout, so the natural size is set here too.
                    .Size = .Image.Size
                    ' Switching to StretchImage after Load stops AutoSize from restoring the
                    ' natural size when Width and Height are changed below.
                    .SizeMode = PictureBoxSizeMode.StretchImage
                End With

                'Find out the proportion by which to resize the picture control:
                With pixBox
                    .Width = 550
                    .Height = 330
                    If pixMeasure.Width > .Width Then
                        'Width is the key dimension to measure; the width of image must be scaled to fit:
                        dblPercent = .Width / pixMeasure.Width
                        pixMeasure.Width = pixBox.Width
                        pixMeasure.Height = CInt(pixMeasure.Height * dblPercent)    'Height is proportional reduction of picture height
                    End If

                    If pixMeasure.Height > .Height Then
                        'Height is the key dimension to measure; the height of image must be scaled to fit:
                        dblPercent = .Height / pixMeasure.Height
                        pixMeasure.Height = .Height
                        pixMeasure.Width = CInt(pixMeasure.Width * dblPercent)    'Width is proportional reduction of picture width
                    End If

                    'Resize stuff:
                    .Width = pixMeasure.Width
                    .Height = pixMeasure.Height

                    'Load the picture again (will be auto-resized to the dimensions set above):
                    .ImageLocation = _returnValues
                    .Load()
                End With
            End If
        Catch ex As Exception
            Any.ShowErrorMessage(ex.ToString + ": Unable to show picture from " + _returnValues + ".")
        End Try
    End Sub


    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' This handler runs after the button's own DialogResult is applied, so it overrides
        ' Cancel. Callers see Abort after Cancel is clicked, and also after SetupInterface cancels
        ' on an error.
        Me.DialogResult = DialogResult.Abort
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        'Confirm data in fields, where required, then continue:
        If ValidateInput() = False Then
            ' Setting None keeps the modal dialog open, so the user can correct the field that
            ' ValidateInput just focused. OK has no DialogResult of its own, which Mono would
            ' apply, closing the dialog, before this handler runs.
            Me.DialogResult = DialogResult.None
        Else
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub lstData_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstData.DoubleClick
        ' Double-clicking submits through OK, so the selection is still validated.
        btnOK.PerformClick()
    End Sub

    ''' <summary>
    ''' txtUserName, txtCurPwd and txtNewPwd are not hooked, so Enter does not submit from them. In
    ''' the multiline type 2 box, Enter submits instead of starting a new line.
    ''' </summary>
    Private Sub UserHitReturn(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtInput.KeyDown, lstData.KeyDown, _
     lstChkData.KeyDown, txtPassword.KeyDown, txtConfirmPwd.KeyDown
        'If user selects the <ENTER> key, execute btnOK.PerformClick
        If e.KeyCode = Keys.Enter Then btnOK.PerformClick()
    End Sub
    
    Private Sub btnBrowse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim strTemp As String = ""

        Try
            'Find the name of the picture file and assign it to a string value:
            strTemp = Any.GetFileName("All Image Files", "Select Image File", 1, "")
            ' An empty name keeps both the current path and the picture already shown.
            If strTemp.Length > 0 Then
                _returnValues = strTemp
                LoadSelectedImage()
            End If
        Catch ex As Exception
            Any.ShowErrorMessage("Unable to read picture file.")
        End Try
    End Sub

    ''' <summary>
    ''' Returns True for types with no required fields and for any type not listed. Any exception
    ''' returns False, which keeps the dialog open.
    ''' </summary>
    Private Function ValidateInput() As Boolean
        'Validates that required entry fields have been completed.
        Dim lngLoop As Integer = 0     'Loop for ranges
        Dim strTemp As String = ""
        Dim strTemp2 As String = ""     'Temp string message  -- Both cleared to use by each case
        Dim blnFoundOne As Boolean = False

        Try
            Select Case _dialogType
                Case 1, 2, 14
                    '-= No Required Fields =-
                Case 3
                    '-= Required Fields: cboData =-
                    If cboData.Text.Length = 0 Then
                        Any.ShowErrorMessage("Please select a value from the list.")
                        Return False
                    End If

                Case 4
                    '-= Required Fields: lstData =-
                    Dim strChecked As String = Any.ListBoxSelectedItem(lstData)
                    strTemp = strChecked
                    If strTemp.Length = 0 Then
                        Any.ShowErrorMessage("Please select a value from the list.")
                        Return False
                    End If

                Case 5
                    '-= Required Fields: lstChkData =-
                    Dim strChecked As String = Any.CheckListBoxSelectedItems(lstChkData)
                    strTemp = strChecked
                    If strTemp.Length = 0 Then
                        Any.ShowErrorMessage("Please select at least one value from the list.")
                        Return False
                    End If
                Case 6
                    '-= No Required Fields =-
                Case 7
                    '-= Required Fields: txtUsername, txtPassword =-
                    If txtUserName.Text.Length = 0 Then
                        Any.ShowErrorMessage("Please enter your User Name.")
                        txtUserName.Select()
                        Return False
                    End If
                    If txtPassword.Text.Length = 0 Then
                        Any.ShowErrorMessage("Please enter your Password.")
                        txtPassword.Select()
                        Return False
                    End If

                Case 8
                    '-= Required Fields: txtCurPwd, txtNewPwd, txtConfirmPwd =-
                    If txtCurPwd.Text.Length = 0 Then
                        Any.ShowErrorMessage("Please enter your current Password.")
                        txtCurPwd.Select()
                        Return False
                    End If
                    If txtNewPwd.Text.Length = 0 Then
                        Any.ShowErrorMessage("Please enter your new Password.")
                        txtNewPwd.Select()
                        Return False
                    End If
                    ' This runs before the confirm check, so reusing the current password is
                    ' reported even when the confirm box is empty.
                    If txtCurPwd.Text = txtNewPwd.Text Then
                        Any.ShowErrorMessage("These passwords are the same. Please enter a new password or click 'Cancel' to cancel changing your password.")
                        txtCurPwd.Select()
                        Return False
                    End If
                    If txtConfirmPwd.Text.Length = 0 Then
                        Any.ShowErrorMessage("Please confirm your Password.")
                        txtConfirmPwd.Select()
                        Return False
                    End If
                    If txtNewPwd.Text <> txtConfirmPwd.Text Then
                        Any.ShowErrorMessage("The passwords are not the same; please re-enter your password.")
                        ' Both new-password boxes are cleared so the pair is entered again
                        ' together.
                        txtConfirmPwd.Text = ""
                        txtNewPwd.Text = ""
                        txtNewPwd.Select()
                        Return False
                    End If
                Case 9
                    '-= Required Fields: picture file =-
                    If _returnValues.Length = 0 Then
                        Any.ShowErrorMessage("There is no picture selected; click the 'Browse' button to choose a picture file.")
                        btnBrowse.Select()
                        Return False
                    End If

                Case 10
                    '-= Required Fields: cboFields, cboOperator, txtFindVal, chkKeep =-
                    If cboFields.Text.Length = 0 Then
                        Any.ShowErrorMessage("Please choose the field to search on.")
                        Return False
                    End If
                    If cboOperator.Text.Length = 0 Then
                        Any.ShowErrorMessage("Please choose the operator.")
                        Return False
                    End If

                Case 11
                    '-= Required Fields: cboFields, cboOperator, txtFindVal, cboFields2, txtReplace, ChkReplace =-
                    If cboFields.Text.Length = 0 Then
                        Any.ShowErrorMessage("Please choose the field to search on.")
                        Return False
                    End If
                    If cboOperator.Text.Length = 0 Then
                        Any.ShowErrorMessage("Please choose the operator.")
                        Return False
                    End If
                    If cboFields2.Text.Length = 0 Then
                        Any.ShowErrorMessage("Please choose the field to replace.")
                        Return False
                    End If

                Case 12
                    'Ensure that at least 1 connection has been made between fields:
                    With lst1
                        ' At least one lst1 entry must contain " = ", whether it was paired by
                        ' Connect or by Auto Match.
                        blnFoundOne = False
                        For lngLoop = 0 To .Items.Count - 1
                            strTemp = .Items(lngLoop).ToString
                            If strTemp.Contains(_delimEqual) Then
                                blnFoundOne = True
                                Exit For
                            End If
                        Next
                    End With

                    'Required Field Check: Check that at least part of the field match has been done:
                    If blnFoundOne = False Then
                        Any.ShowErrorMessage("Please match at least one pair of values.")
                        Return False
                    End If

                Case 13
                    '-= Required Fields: txtRangeStart, txtRangeEnd =-
                    txtRangeStart.Text = txtRangeStart.Text.Trim
                    If txtRangeStart.Text.Length = 0 Then
                        Any.ShowErrorMessage("Please enter the Start Range value.")
                        txtRangeStart.Select()
                        Return False
                    End If
                    txtRangeEnd.Text = txtRangeEnd.Text.Trim
                    If txtRangeEnd.Text.Length = 0 Then
                        Any.ShowErrorMessage("Please enter the End Range value.")
                        txtRangeEnd.Select()
                        Return False
                    End If
                    ' Example: start " 10 " and end "20" store "10|20".
                    _returnValues = txtRangeStart.Text + _delimPipe + txtRangeEnd.Text
            End Select
        Catch ex As Exception
            Any.ShowErrorMessage(ex.ToString)
            Return False
        End Try

        Return True
    End Function

#Region "  Sub handles for controls and fields  "

    ''' <summary>
    ''' Runs on Click and LostFocus only, so a change made by keyboard is caught when the box loses
    ''' focus.
    ''' </summary>
    Private Sub CheckColumnChange(ByVal sender As Object, ByVal e As System.EventArgs) _
     Handles cboFields.Click, cboFields.LostFocus, cboFields2.Click, cboFields2.LostFocus
        ' Purpose:Monitors changes between field combo boxes, and if a change occurs that is different,
        '   the value of the replace field automatically changes to the same field.
        On Error Resume Next
        ' Re-enabled on every call and locked again only while both fields differ. It keeps the
        ' checked state it had when they become equal.
        chkReplace.Enabled = True
        If cboFields.Text.Length > 0 And cboFields2.Text.Length > 0 Then
            If cboFields.Text <> cboFields2.Text Then
                chkReplace.Checked = True
                chkReplace.Enabled = False
            End If
        End If
    End Sub

#Region "  Subs for Match group  "
    Private Sub btnConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnect.Click
        'Purpose:Connect items that have been selected in both list boxes.
        ' Changes to connected values (without table names) and resets Items when done.
        Dim strValue1 As String = ""
        Dim strValue2 As String = ""

        'If value has already been matched, undo that before connecting again:
        Try
            ' Nothing happens unless an item is selected in both lists. Only lst1 entries change,
            ' so one lst2 value can be paired with several lst1 values.
            If lst1.SelectedIndex > -1 AndAlso lst2.SelectedIndex > -1 Then
                strValue1 = lst1.SelectedItem.ToString
                strValue2 = lst2.SelectedItem.ToString

                'Now, display connection:
                'If list item has been previously connected, then
                '  remove the connection and restore the item to original state:
                If strValue1.Contains(_delimEqual) Then
                    ' InStr is 1-based, so this cut keeps one character past the end of the first
                    ' value, which is the leading space of " = ". For "Name = FullName", InStr
                    ' gives 5, Remove(5) leaves "Name " and Trim gives "Name".
                    strValue1 = strValue1.Remove(InStr(strValue1, _delimEqual, CompareMethod.Text))
                    strValue1 = strValue1.Trim
                End If

                ' Example: "Name = FullName" with "Title" selected in lst2 becomes "Name = Title".
                strValue1 += _delimEqual + strValue2
                lst1.Items.Item(lst1.SelectedIndex) = strValue1
            End If
        Catch ex As Exception
            'Do nothing more - lets user go their merry way...
        End Try
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        'Purpose:Un-connects all values that have been connected, then resets TopIndex to 0
        Dim lngLoopD As Integer = 0
        Dim strValue As String = ""

        Try
            'Step through the Items collection; if the item contains an equals sign,
            '  then it has been previously connected and should be cleared by resetting
            '  the original item value:
            With lst1
                For lngLoopD = 0 To .Items.Count - 1
                    strValue = .Items(lngLoopD).ToString
                    If strValue.Contains(_delimEqual) Then
                        ' Same cut as in btnConnect: Remove plus Trim leaves only the first value.
                        strValue = strValue.Remove(InStr(strValue, _delimEqual, CompareMethod.Text))
                        strValue = strValue.Trim
                        .Items.Item(lngLoopD) = strValue
                    End If
                Next
                'Set list top index to 0. This causes the list to re-fresh the display:
                .TopIndex = 0
            End With
        Catch ex As Exception
            'Do nothing more - lets user go their merry way...
        End Try
    End Sub

    Private Sub btnAuto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAuto.Click
        Dim lngLoopC As Integer = 0
        Dim lngLoopL2 As Integer = 0
        Dim strValue1 As String = ""
        Dim strValue2 As String = ""

        Try
            'Step through the smaller of 2 lists and find a matching field name in the second list.
            '  For each match, make a connection in list 1
            '  The following loops look into lst1 (record values from db #1) and lst2 (record values from db #2).
            For lngLoopC = 0 To lst1.Items.Count - 1
                strValue1 = lst1.Items(lngLoopC).ToString
                For lngLoopL2 = 0 To lst2.Items.Count - 1
                    strValue2 = lst2.Items(lngLoopL2).ToString
                    ' The comparison ignores case. "CustID" and "custid" give "CustID = custid",
                    ' and only the first matching lst2 entry is used.
                    If strValue1.ToLower = strValue2.ToLower Then
                        ' The full item text is compared, so an entry already paired matches only
                        ' a lst2 entry with that same full text.
                        lst1.Items.Item(lngLoopC) = strValue1 + _delimEqual + strValue2
                        Exit For
                    End If
                Next
            Next
        Catch ex As Exception
            'Do nothing more - lets user go their merry way...
        End Try
    End Sub

    Private Sub lst1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lst1.DoubleClick
        Dim strValue As String = ""
        Try
            'Remove any connection made to this value - resets Items String to original state:
            If lst1.SelectedIndex > -1 Then
                strValue = lst1.SelectedItem.ToString
                'If list item has been previously connected, then
                '  remove the connection and restore the item to original state:
                If strValue.Contains(_delimEqual) Then
                    strValue = strValue.Remove(InStr(strValue, _delimEqual, CompareMethod.Text))
                    strValue = strValue.Trim
                End If
                ' The item is written back even when it had no pairing, which leaves its text the
                ' same.
                lst1.Items.Item(lst1.SelectedIndex) = strValue  'Make change and re-set
            End If
        Catch ex As Exception
            'Do nothing more - lets user go their merry way...
        End Try
    End Sub
#End Region

#End Region


End Class
