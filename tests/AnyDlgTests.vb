Imports BrameVia

''' <summary>
''' The general dialog through Any.ShowAnyDialog, answered as a user would: one test a family of
''' types, then the rules they rest on.
''' </summary>
Public Class AnyDlgTests

    ''' <summary>Opens the dialog, lets the answer fill it, and returns what the caller gets.</summary>
    Private Shared Function Run(dialogType As Integer, current As String, list As String, answer As Action(Of Form), Optional messages As List(Of String) = Nothing, Optional addEmpty As Boolean = True) As String
        ' Runs the dialog with answer as the first handler and three OK clicks after it. Each
        ' check that fails on OK raises a message, and one of those OK clicks closes it so the
        ' test can go on.
        Using d As New Dialogs(answer, Dialogs.Click("OK"), Dialogs.Click("OK"), Dialogs.Click("OK"))
            Dim result = Any.ShowAnyDialog(dialogType, "Caption", "Message", current, list, addEmpty)
            ' messages gets every entry of d.Messages after the first. The tests compare that list
            ' with the texts raised by a failed OK, so an unexpected extra message makes those
            ' asserts fail.
            If messages IsNot Nothing Then messages.AddRange(d.Messages.Skip(1))
            Return result
        End Using
    End Function

    ''' <summary>
    ''' nameValues holds control names and the values to type into them, in pairs. An odd count
    ''' makes nameValues(i + 1) run past the end of the array.
    ''' </summary>
    Private Shared Function Fill(ParamArray nameValues() As String) As Action(Of Form)
        Return Sub(f)
                   ' With four values, i takes 0 and then 2, so two controls are filled before OK
                   ' is clicked.
                   For i = 0 To nameValues.Length - 1 Step 2
                       Dialogs.Named(Of Control)(f, nameValues(i)).Text = nameValues(i + 1)
                   Next
                   ' OK is clicked only after every pair is written, so the dialog's checks see
                   ' all the values at once.
                   Dialogs.Click("OK")(f)
               End Sub
    End Function

    ''' <summary>
    ''' Answers the dialog with first (an OK whose check fails and whose message is answered),
    ''' then, a moment later and only if the dialog is still open, with [next].
    ''' </summary>
    Private Shared Function ThenLater(first As Action(Of Form), [next] As Action(Of Form)) As Action(Of Form)
        ' Nesting ThenLater gives three rounds in turn, as
        ' PasswordChangeChecksSameAndMismatchedPasswords does: each round's OK fails and sets up
        ' the next round.
        Return Sub(f)
                   first(f)
                   Dialogs.Later(300, f, [next])
               End Sub
    End Function

    <Fact>
    Public Sub TextTypesReturnTheTextAndCancelReturnsNothing()
        ' Types 1, 2 and 14 return the typed text as it stands, including the vbCrLf inside the
        ' multi-line answer.
        Assert.Equal("hello", Run(1, "abc", "", Fill("txtInput", "hello")))
        Assert.Equal("line1" & vbCrLf & "line2", Run(2, "", "", Fill("txtInput", "line1" & vbCrLf & "line2")))
        Assert.Equal("secret", Run(14, "", "", Fill("txtInput", "secret")))
        ' Cancel gives an empty string even though the dialog was opened with "abc".
        Assert.Equal("", Run(1, "abc", "", Dialogs.Click("Cancel")))
    End Sub

    <Fact>
    Public Sub ListTypesReturnTheChosenItems()
        ' The current value already selects the item, so a bare OK returns it.
        Assert.Equal("Green", Run(3, "Green", "Red|Green|Blue", Dialogs.Click("OK")))
        Assert.Equal("Blue", Run(4, "Blue", "Red|Green|Blue", Dialogs.Click("OK")))
        ' Type 5 takes several items from a pipe-joined current value and returns them pipe-joined
        ' in the same order.
        Assert.Equal("Red|Blue", Run(5, "Red|Blue", "Red|Green|Blue", Dialogs.Click("OK")))
    End Sub

    <Fact>
    Public Sub AnEmptyRequiredListKeepsTheDialogOpen()
        Dim messages As New List(Of String)
        ' The first OK finds nothing chosen in a required list, so the dialog stays open; the
        ' later round then picks Blue and confirms it.
        Dim result = Run(3, "", "Red|Green|Blue", ThenLater(Dialogs.Click("OK"), Sub(f)
                                                                                     Dialogs.Named(Of ComboBox)(f, "cboData").SelectedItem = "Blue"
                                                                                     Dialogs.Click("OK")(f)
                                                                                 End Sub), messages)
        Assert.Equal({"Please select a value from the list."}, messages)
        Assert.Equal("Blue", result)
        messages.Clear()
        ' Type 5 raises its own wording for an empty choice, and the Cancel that follows makes the
        ' result empty.
        Assert.Equal("", Run(5, "", "Red|Green", Sub(f)
                                                      Dialogs.Click("OK")(f)
                                                      Dialogs.Click("Cancel")(f)
                                                  End Sub, messages))
        Assert.Equal({"Please select at least one value from the list."}, messages)
    End Sub

    <Fact>
    Public Sub OptionsReturnTheCheckedOptionAndYesNoShowsOnlyOK()
        ' Clicking the Large option before OK overrides the empty current value.
        Assert.Equal("Large", Run(6, "", "Small|Medium|Large", Sub(f)
                                                                 Dialogs.Click("Large")(f)
                                                                 Dialogs.Click("OK")(f)
                                                             End Sub))
        Assert.Equal("Medium", Run(6, "Medium", "Small|Medium|Large", Dialogs.Click("OK")))
        ' cancelShown starts True, so if the handler never ran, Assert.False would fail.
        Dim cancelShown As Boolean = True
        ' With the list Yes|No, btnCancel is hidden; the test reads Visible before it clicks
        ' anything.
        Assert.Equal("No", Run(6, "", "Yes|No", Sub(f)
                                                      cancelShown = Dialogs.Named(Of Button)(f, "btnCancel").Visible
                                                      Dialogs.Click("No")(f)
                                                      Dialogs.Click("OK")(f)
                                                  End Sub))
        Assert.False(cancelShown)
    End Sub

    <Fact>
    Public Sub LoginReturnsUserAndPasswordAndRequiresBoth()
        Assert.Equal("bob|pw", Run(7, "", "", Fill("txtUserName", "bob", "txtPassword", "pw")))
        Dim messages As New List(Of String)
        ' Passing "bob" as the current value fills the user name, so only the missing password is
        ' reported.
        Run(7, "bob", "", Sub(f)
                              Dialogs.Click("OK")(f)
                              Dialogs.Click("Cancel")(f)
                          End Sub, messages)
        Assert.Equal({"Please enter your Password."}, messages)
    End Sub

    <Fact>
    Public Sub PasswordChangeChecksSameAndMismatchedPasswords()
        ' The result is the current, new and confirm passwords joined by pipes.
        Assert.Equal("old|new|new", Run(8, "", "", Fill("txtCurPwd", "old", "txtNewPwd", "new", "txtConfirmPwd", "new")))

        Dim messages As New List(Of String)
        Dim cleared As String = Nothing
        ' In round one the new password equals the current one. In round two the new and confirm
        ' passwords differ, which should empty both boxes. Round three succeeds.
        Dim result = Run(8, "", "", ThenLater(Fill("txtCurPwd", "old", "txtNewPwd", "old", "txtConfirmPwd", "old"),
                                              ThenLater(Sub(f)
                                                            Fill("txtNewPwd", "new", "txtConfirmPwd", "other")(f)
                                                            ' This is read after Fill has clicked OK, so it sees
                                                            ' the boxes as the mismatch check left them.
                                                            cleared = Dialogs.Named(Of TextBox)(f, "txtNewPwd").Text & Dialogs.Named(Of TextBox)(f, "txtConfirmPwd").Text
                                                        End Sub, Fill("txtNewPwd", "new", "txtConfirmPwd", "new"))), messages)
        Assert.Equal("old|new|new", result)
        Assert.StartsWith("These passwords are the same.", messages(0))
        Assert.Equal("The passwords are not the same; please re-enter your password.", messages(1))
        Assert.Equal("", cleared)
    End Sub

    <Fact>
    Public Sub PictureIsChosenWithBrowseAndScaledToFit()
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), "anydlg-picture.png")
        ' The picture is 1100 by 330 pixels; the test expects it to be shown at half size.
        Using picture As New Bitmap(1100, 330)
            picture.Save(path, Imaging.ImageFormat.Png)
        End Using
        Dim size As Size
        ' The second handler answers the file dialog that Browse opens, choosing the saved
        ' picture.
        Using d As New Dialogs(Sub(f)
                                   Dialogs.Click("Browse")(f)
                                   size = Dialogs.Named(Of PictureBox)(f, "pixBox").Size
                                   Dialogs.Click("OK")(f)
                               End Sub, Dialogs.ChooseFile(path))
            Assert.Equal(path, Any.ShowAnyDialog(9, "Picture", "Choose a picture", "", ""))
        End Using
        ' Both sides are halved, from 1100x330 to 550x165, so the 10:3 ratio is kept.
        Assert.Equal(New Size(550, 165), size)

        Dim messages As New List(Of String)
        Run(9, "", "", Sub(f)
                           ' OK with no picture raises the message, and Cancel then closes the
                           ' dialog.
                           Dialogs.Click("OK")(f)
                           Dialogs.Click("Cancel")(f)
                       End Sub, messages)
        Assert.StartsWith("There is no picture selected;", messages(0))
    End Sub

    <Fact>
    Public Sub FindAndReplaceReturnTheirParts()
        ' Find returns field, operator and value, followed by 1.
        Assert.Equal("Name|=|Smith|1", Run(10, "", "Name|City", Fill("cboFields", "Name", "cboOperator", "=", "txtFindValue", "Smith")))
        ' Replace adds the second field and the replacement value before the trailing 1.
        Assert.Equal("Name|Contains|Sm|City|Paris|1", Run(11, "", "Name|City", Fill("cboFields", "Name", "cboOperator", "Contains", "txtFindValue", "Sm", "cboFields2", "City", "txtReplace", "Paris")))
        Dim messages As New List(Of String)
        Run(11, "", "Name|City", Sub(f)
                                     ' The find part is filled but no replace field is chosen, so
                                     ' only that check fails.
                                     Fill("cboFields", "Name", "cboOperator", "=")(f)
                                     Dialogs.Click("Cancel")(f)
                                 End Sub, messages)
        Assert.Equal({"Please choose the field to replace."}, messages)
    End Sub

    <Fact>
    Public Sub MatchPairsConnectsUndoesAndClears()
        Dim steps As New List(Of String)
        ' The steps show lst1 holding Name, City and Zip, and lst2 holding name and Town. addEmpty
        ' is False for this dialog.
        Dim result = Run(12, "", "Mine%Name|City|Zip#Theirs%name|Town", Sub(f)
                                                                              Dim lst1 = Dialogs.Named(Of ListBox)(f, "lst1")
                                                                              Dim lst2 = Dialogs.Named(Of ListBox)(f, "lst2")
                                                                              Dim items = Function() String.Join("|", lst1.Items.Cast(Of Object))
                                                                              ' No pair is connected yet, and the dialog is still
                                                                              ' open for the steps below; messages is Nothing, so
                                                                              ' any message raised here is not checked.
                                                                              Dialogs.Click("OK")(f)
                                                                              ' Auto pairs Name with name despite the different
                                                                              ' case, as the first step shows.
                                                                              Dialogs.Named(Of Button)(f, "btnAuto").PerformClick()
                                                                              steps.Add(items())
                                                                              lst1.SelectedIndex = 1 : lst2.SelectedIndex = 1
                                                                              Dialogs.Named(Of Button)(f, "btnConnect").PerformClick()
                                                                              steps.Add(items())
                                                                              lst1.SelectedIndex = 0
                                                                              ' Double-clicking a paired item undoes only that
                                                                              ' pair; City = Town stays.
                                                                              Dialogs.DoubleClick(lst1)
                                                                              steps.Add(items())
                                                                              Dialogs.Named(Of Button)(f, "btnClear").PerformClick()
                                                                              steps.Add(items())
                                                                              ' After Clear, Zip at index 2 is paired with name at
                                                                              ' index 0. That pair is the only one in the returned
                                                                              ' result.
                                                                              lst1.SelectedIndex = 2 : lst2.SelectedIndex = 0
                                                                              Dialogs.Named(Of Button)(f, "btnConnect").PerformClick()
                                                                              Dialogs.Click("OK")(f)
                                                                          End Sub, Nothing, False)
        Assert.Equal({"Name = name|City|Zip", "Name = name|City = Town|Zip", "Name|City = Town|Zip", "Name|City|Zip"}, steps)
        Assert.Equal("Name|City|Zip = name", result)
    End Sub

    <Fact>
    Public Sub RangeReturnsStartAndEndAndRequiresBoth()
        ' The start value's surrounding spaces are trimmed, and the typed values replace the
        ' current 1|2.
        Assert.Equal("10|20", Run(13, "1|2", "", Fill("txtRangeStart", " 10 ", "txtRangeEnd", "20")))
        For Each blank In {"Start", "End"}
            Dim messages As New List(Of String)
            ' Each pass empties one of the two boxes in the first round, then refills both in the
            ' later round. The result still comes back as 10|20.
            Assert.Equal("10|20", Run(13, "", "", ThenLater(Fill("txtRangeStart", "10", "txtRangeEnd", "20", "txtRange" & blank, ""),
                                                            Fill("txtRangeStart", "10", "txtRangeEnd", "20")), messages))
            Assert.Equal({"Please enter the " & blank & " Range value."}, messages)
        Next
    End Sub

End Class
