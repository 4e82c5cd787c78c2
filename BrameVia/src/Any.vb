''' <summary>
''' Shared helpers for messages, files, text and list controls, used throughout the libraries.
''' </summary>
Public Class Any

    Private Const _delimPipe As String = "|"

#Region "Messages"

    ''' <summary>
    ''' Subroutine for notifying user if error message.
    ''' </summary>
    Public Shared Sub ShowErrorMessage(ByVal strMessage As String)
        MessageBox.Show(strMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    ''' <summary>
    ''' Subroutine for notifying user if information message.
    ''' </summary>
    Public Shared Sub ShowInfoMessage(ByVal strMessage As String)
        MessageBox.Show(strMessage, "More Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Uses a messagebox asking the user a yes/no question; true if the user clicks yes.
    ''' </summary>
    Public Shared Function AskUserYesNo(ByVal formCaption As String, ByVal formMessage As String) As Boolean
        Return MessageBox.Show(formMessage, formCaption, MessageBoxButtons.YesNo, _
            MessageBoxIcon.Question) = DialogResult.Yes
    End Function

#End Region

#Region "Dialogs"

    ''' <summary>
    ''' Opens the general dialog of the given type (1 to 14, see AnyDlg) and returns its values
    ''' after OK, or "" when it is cancelled.
    ''' </summary>
    Public Shared Function ShowAnyDialog(ByVal dialogType As Integer, ByVal dialogCaption As String, _
            ByVal dialogMessage As String, ByVal currentValue As String, ByVal listValues As String, _
            Optional ByVal addEmptyListItems As Boolean = True) As String
        Dim results As String = ""

        Using dlg As New AnyDlg
            With dlg
                .DialogType = dialogType
                .DialogCaption = dialogCaption
                .DialogMessage = dialogMessage
                .CurrentValue = currentValue
                .DialogValues = listValues
                .AddEmptyListItems = addEmptyListItems
                .OpenPage()
                If .ShowDialog() = DialogResult.OK Then
                    results = .DialogValues
                End If
            End With
        End Using

        Return results
    End Function

#End Region

#Region "Text"

    ''' <summary>
    ''' Returns a new GUID in upper case without dashes.
    ''' </summary>
    Public Shared Function CreateGuidID() As String
        Return System.Guid.NewGuid.ToString().Replace("-", "").ToUpper()
    End Function

    ''' <summary>
    ''' Rotates the ascii value of each character by 128; calling it again restores the text.
    ''' </summary>
    Public Shared Function EncryptText(ByVal valueText As String) As String
        Dim intChar As Integer = 0
        Dim intAsc As Integer = 0

        For intChar = 1 To valueText.Length
            intAsc = Asc(Mid(valueText, intChar, 1))
            If intAsc < 128 Then
                Mid(valueText, intChar, 1) = Chr(intAsc + 128)
            ElseIf intAsc > 128 Then
                Mid(valueText, intChar, 1) = Chr(intAsc - 128)
            End If
        Next

        Return valueText
    End Function

    ''' <summary>
    ''' Puts the text on the clipboard.
    ''' </summary>
    Public Shared Sub CopyTextToClipboard(ByVal textData As String)
        If textData Is Nothing OrElse textData.Length = 0 Then
            My.Computer.Clipboard.Clear()
        Else
            My.Computer.Clipboard.SetText(textData)
        End If
    End Sub

#End Region

#Region "Files"

    ''' <summary>
    ''' Returns the whole text of a file, or "" when it cannot be read.
    ''' </summary>
    Public Shared Function ReadTextFromFile(ByVal filePath As String) As String
        Try
            Return IO.File.ReadAllText(filePath)
        Catch ex As Exception
            ShowErrorMessage("Unable to read the file " & filePath & "." & vbCrLf & ex.Message)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Writes (or appends) the text to a file; true when it succeeds.
    ''' </summary>
    Public Shared Function SaveTextToFile(ByVal textData As String, ByVal filePath As String, ByVal appendText As Boolean) As Boolean
        Try
            If appendText Then
                IO.File.AppendAllText(filePath, textData)
            Else
                IO.File.WriteAllText(filePath, textData)
            End If
            Return True
        Catch ex As Exception
            ShowErrorMessage("Unable to save the file " & filePath & "." & vbCrLf & ex.Message)
            Return False
        End Try
    End Function

    Public Shared Function FileExists(ByVal filePath As String) As Boolean
        Return IO.File.Exists(filePath)
    End Function

    ''' <summary>
    ''' Asks the user for a file name: mode 1 opens, mode 2 saves. Returns "" when cancelled.
    ''' </summary>
    Public Shared Function GetFileName(ByVal fileTypeDescription As String, ByVal dialogTitle As String, _
            ByVal dialogMode As Integer, ByVal defaultName As String) As String
        Dim dlg As FileDialog
        Dim strFilter As String

        Select Case fileTypeDescription
            Case "Text Document" : strFilter = "*.txt"
            Case "EVBEZO Design File" : strFilter = "*.lsm"
            Case "All Image Files" : strFilter = "*.bmp;*.gif;*.jpg;*.jpeg;*.png;*.tif;*.tiff;*.ico"
            Case Else : strFilter = "*.*"
        End Select

        If dialogMode = 2 Then
            dlg = New SaveFileDialog
        Else
            dlg = New OpenFileDialog
        End If

        Using dlg
            dlg.Title = dialogTitle
            dlg.Filter = fileTypeDescription & " (" & strFilter & ")|" & strFilter & "|All Files (*.*)|*.*"
            dlg.FileName = defaultName
            If dlg.ShowDialog() = DialogResult.OK Then
                Return dlg.FileName
            End If
        End Using

        Return ""
    End Function

#End Region

#Region "Lists"

    ''' <summary>
    ''' Fills a combo box from a pipe-separated list, with an empty first item if asked, and selects
    ''' the item at selectedIndex. True when any item was added.
    ''' </summary>
    Public Shared Function PopulateComboBox(ByVal cbo As ComboBox, ByVal listValues As String, _
            ByVal selectedIndex As Integer, ByVal addEmptyItem As Boolean) As Boolean
        Return PopulateList(cbo, cbo.Items, listValues, selectedIndex, addEmptyItem)
    End Function

    ''' <summary>
    ''' Fills a list box or checked list box as PopulateComboBox fills a combo box.
    ''' </summary>
    Public Shared Function PopulateListBox(ByVal lst As ListBox, ByVal listValues As String, _
            ByVal selectedIndex As Integer, ByVal addEmptyItem As Boolean) As Boolean
        Return PopulateList(lst, lst.Items, listValues, selectedIndex, addEmptyItem)
    End Function

    Private Shared Function PopulateList(ByVal control As ListControl, ByVal items As IList, ByVal listValues As String, _
            ByVal selectedIndex As Integer, ByVal addEmptyItem As Boolean) As Boolean
        items.Clear()
        If addEmptyItem Then items.Add("")
        For Each strItem As String In listValues.Split(_delimPipe)
            If strItem.Length > 0 Then items.Add(strItem)
        Next
        If selectedIndex < items.Count Then control.SelectedIndex = selectedIndex
        Return items.Count > 0
    End Function

    ''' <summary>
    ''' Selects (or clears the selection of) the item whose text is itemValue.
    ''' </summary>
    Public Shared Sub SelectComboBoxItem(ByVal cbo As ComboBox, ByVal itemValue As String, ByVal selectItem As Boolean)
        Dim intIndex As Integer = cbo.FindStringExact(itemValue)
        If itemValue.Length > 0 AndAlso intIndex > -1 Then
            cbo.SelectedIndex = If(selectItem, intIndex, -1)
        End If
    End Sub

    Public Shared Sub SelectListBoxItem(ByVal lst As ListBox, ByVal itemValue As String, ByVal selectItem As Boolean)
        Dim intIndex As Integer = lst.FindStringExact(itemValue)
        If itemValue.Length > 0 AndAlso intIndex > -1 Then lst.SetSelected(intIndex, selectItem)
    End Sub

    ''' <summary>
    ''' Checks (or unchecks) each item named in the pipe-separated itemValues.
    ''' </summary>
    Public Shared Sub SelectCheckedListBoxItems(ByVal lst As CheckedListBox, ByVal itemValues As String, ByVal checkItems As Boolean)
        Dim intIndex As Integer
        For Each strItem As String In itemValues.Split(_delimPipe)
            intIndex = lst.FindStringExact(strItem)
            If strItem.Length > 0 AndAlso intIndex > -1 Then lst.SetItemChecked(intIndex, checkItems)
        Next
    End Sub

    ''' <summary>
    ''' Returns the selected item's text, or "" when nothing is selected.
    ''' </summary>
    Public Shared Function ListBoxSelectedItem(ByVal lst As ListBox) As String
        If lst.SelectedItem Is Nothing Then Return ""
        Return lst.SelectedItem.ToString
    End Function

    ''' <summary>
    ''' Returns the checked items' texts joined by "|", or "" when none is checked.
    ''' </summary>
    Public Shared Function CheckListBoxSelectedItems(ByVal lst As CheckedListBox) As String
        Return JoinItems(lst.CheckedItems)
    End Function

    ''' <summary>
    ''' Returns every item's text joined by "|".
    ''' </summary>
    Public Shared Function ExtractListBoxItems(ByVal lst As ListBox) As String
        Return JoinItems(lst.Items)
    End Function

    Private Shared Function JoinItems(ByVal items As IEnumerable) As String
        Dim strItems As New List(Of String)
        For Each objItem As Object In items
            If objItem.ToString.Length > 0 Then strItems.Add(objItem.ToString)
        Next
        Return String.Join(_delimPipe, strItems.ToArray)
    End Function

#End Region

End Class
