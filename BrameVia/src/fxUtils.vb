' Presents a list of developer tools and runs the one the user double-clicks. On load, the
' pipe-delimited _allUtils string is split into list entries; a double-click matches the selected
' text against the same literal names and calls the matching private routine. The two conversion
' routines and the designer form all pass file text through Any.EncryptText, while Any also
' supplies the file dialogs, file reading and writing, and message boxes. Each utility routine
' catches its own exceptions and shows them in an error box instead of letting them leave the
' event handler.
Option Explicit On

Imports BrameVia.Any
Imports BrameVia.AnyLicense

Public Class fxUtils

    '//*****************************************************
    '//  Form: Development Utilities
    '//      Purpose: This form allows the developer access 
    '//                  to various utilities that are used
    '//                  during the development cycle.
    '//  Inherited Events: 
    '//      Form Load
    '//*****************************************************

    Private Const _delimPipe As String = "|"
    ''' <summary>
    ''' Used with IO.Path.ChangeExtension, so the converted file keeps the source file's folder and
    ''' base name and only the extension changes.
    ''' </summary>
    Private Const _textFileExt As String = ".txt"
    Private Const _designFileExt As String = ".lsm"
    ''' <summary>
    ''' Each name here must match a Case literal in ListBox1_DoubleClick character for character, or
    ''' double-clicking it does nothing. The order here is the order shown in the list, and no name
    ''' may contain the pipe separator.
    ''' </summary>
    Private Const _allUtils As String = "Open EVBEZO Designer|" & _
            "Convert Text File To Design File|" & _
            "Convert Design File To Text File|" & _
            "Create Key Codes|" & _
            "Create Design File From Database Structure"


    Private Sub ListBox1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.DoubleClick

        ' A double-click on empty list space leaves SelectedItem as Nothing, and calling ToString
        ' on it would throw.
        If ListBox1.SelectedItem Is Nothing Then
            Exit Sub
        End If

        Dim thisValue As String = ListBox1.SelectedItem.ToString()

        ' Text that matches no Case falls through silently.
        Select Case thisValue
            Case "Open EVBEZO Designer"
                OpenDesigner()
            Case "Convert Text File To Design File"
                ConvertTextToDesign()
            Case "Convert Design File To Text File"
                ConvertDesignToText()
            Case "Create Key Codes"
                CreateKeyCodes()
            Case "Create Design File From Database Structure"
                CreateDesignFromDatabase()
        End Select

    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click

        Me.Close()

    End Sub

    Private Sub Main_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        SetupInterface()

    End Sub


    Private Sub SetupInterface()

        ' Char.Parse needs _delimPipe to be exactly one character; any other length throws a
        ' FormatException.
        Dim arUtils() As String = _allUtils.Split(Char.Parse(_delimPipe))
        Dim i As Integer = 0

        With ListBox1
            .Items.Clear()

            For i = 0 To arUtils.GetUpperBound(0)
                ' Empty pieces, such as those a trailing or doubled pipe would produce, are
                ' skipped so no blank rows appear.
                If arUtils(i).Length > 0 Then
                    .Items.Add(arUtils(i))
                End If
            Next

        End With

        Erase arUtils

    End Sub

    Private Sub OpenDesigner()

        Try
            Dim frmD As New fxUtilsDesigner()
            ' ShowDialog blocks until the designer closes. A form shown modally is not disposed on
            ' close, so it is disposed explicitly afterwards.
            frmD.ShowDialog()
            frmD.Dispose()
            frmD = Nothing

        Catch ex As Exception
            Any.ShowErrorMessage("Error! " & ex.Message() & ControlChars.CrLf & ControlChars.CrLf & ex.ToString())

        End Try

    End Sub

    Private Sub ConvertTextToDesign()
        Try

            Dim filePath As String = Any.GetFileName("Text Document", "Select the text file to convert to a Design file", 1, "")

            ' An empty path from GetFileName is treated as a cancelled dialog, and nothing is
            ' touched.
            If filePath.Length > 0 Then
                ' For example, C:\work\menu.txt becomes C:\work\menu.lsm.
                Dim fileDestination As String = IO.Path.ChangeExtension(filePath, _designFileExt)

                ' The old destination is deleted before the source is read, so an error in a later
                ' step leaves no destination file at all.
                If IO.File.Exists(fileDestination) Then
                    IO.File.Delete(fileDestination)
                End If

                Dim textData As String = Any.ReadTextFromFile(filePath)

                ' An empty source skips EncryptText and still writes an empty destination file.
                If textData.Length > 0 Then
                    textData = Any.EncryptText(textData)
                End If

                If Any.SaveTextToFile(textData, fileDestination, False) Then
                    Any.ShowInfoMessage("The file has been converted from " & filePath & " to " & fileDestination & ".")
                Else
                    Any.ShowErrorMessage("Error! An unknown error has occurred. Please check both files to determine what happened.")
                End If

            End If

        Catch ex As Exception
            Any.ShowErrorMessage("Error! " & ex.Message() & ControlChars.CrLf & ControlChars.CrLf & ex.ToString())

        End Try

    End Sub

    Private Sub ConvertDesignToText()
        Try

            Dim filePath As String = Any.GetFileName("EVBEZO Design File", "Select the design file to convert to a text file", 1, "")
            Dim fileDestination As String = ""

            If filePath.Length > 0 Then
                ' For example, C:\work\menu.lsm becomes C:\work\menu.txt.
                fileDestination = IO.Path.ChangeExtension(filePath, _textFileExt)

                If IO.File.Exists(fileDestination) Then
                    IO.File.Delete(fileDestination)
                End If

                Dim textData As String = Any.ReadTextFromFile(filePath)

                If textData.Length > 0 Then
                    ' This is the same Any.EncryptText call that ConvertTextToDesign makes. The
                    ' text file receives whatever that routine returns for the design file's
                    ' content.
                    textData = Any.EncryptText(textData)
                End If

                If Any.SaveTextToFile(textData, fileDestination, False) Then
                    Any.ShowInfoMessage("The file has been converted from " & filePath & " to " & fileDestination & ".")
                Else
                    Any.ShowErrorMessage("Error! An unknown error has occurred. Please check both files to determine what happened.")
                End If

            End If

        Catch ex As Exception
            Any.ShowErrorMessage("Error! " & ex.Message() & ControlChars.CrLf & ControlChars.CrLf & ex.ToString())

        End Try

    End Sub


    Private Sub CreateKeyCodes()
        Try
            Dim keyCodeFile As String = ""
            Dim keyCodes As String = ""

            ' The output path is requested first; cancelling here means no key codes are
            ' generated.
            keyCodeFile = Any.GetFileName("Text Document", "Save KeyCodes File As....", 2, "")

            If keyCodeFile.Length > 0 Then
                ' The codes are not returned by the call; they are read from the clipboard
                ' afterwards, so whatever text the clipboard holds at that moment is what gets
                ' saved. If the call returns False, nothing is written and no message is shown.
                If AnyLicense.GenerateKeyCodes(False) Then
                    keyCodes = My.Computer.Clipboard.GetText()

                    If Any.SaveTextToFile(keyCodes, keyCodeFile, False) Then
                        Any.ShowInfoMessage("The keycodes have been saved as " & keyCodeFile & ".")
                    Else
                        Any.ShowErrorMessage("Error! An error has occurred; please verify the file by opening it in Notepad.")
                    End If

                End If

            End If

        Catch ex As Exception
            Any.ShowErrorMessage("Error! " & ex.Message() & ControlChars.CrLf & ControlChars.CrLf & ex.ToString())

        End Try

    End Sub

    Private Sub CreateDesignFromDatabase()
        Try
            Any.ShowInfoMessage("Utility not completed!")

        Catch ex As Exception
            Any.ShowErrorMessage("Error! " & ex.Message() & ControlChars.CrLf & ControlChars.CrLf & ex.ToString())

        End Try

    End Sub


End Class
