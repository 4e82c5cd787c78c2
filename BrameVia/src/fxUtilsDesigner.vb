' Edits a design file's text in a plain text box, opening and saving through the same
' Any.EncryptText call that the conversion utilities use. Opening reads the chosen file, passes it
' through EncryptText and shows the result; saving passes the box contents through EncryptText
' before writing. The isChanged flag is set by typing and cleared by a save, and Close uses it to
' decide whether to offer a save first.
Option Explicit On

Imports BrameVia.Any
Imports BrameVia.AnyLicense

Public Class fxUtilsDesigner

    Dim isChanged As Boolean = False


    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        SetupInterface()

    End Sub

    Private Sub SetupInterface()
        txtFilePath.Text = ""
        txtData.Text = ""
    End Sub

    Private Sub UpdateFile()
        Dim thisFile As String = txtFilePath.Text
        Dim thisData As String = txtData.Text

        ' The current path is passed as the default, so the save dialog suggests the file last
        ' opened or saved.
        thisFile = Any.GetFileName("EVBEZO Design File", "Save Design File As...", 2, thisFile)

        If thisFile.Length > 0 Then
            txtFilePath.Text = thisFile
            thisData = Any.EncryptText(thisData)
            Any.SaveTextToFile(thisData, thisFile, False)

            isChanged = False
        End If

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        ' With no typing since the last save, the form closes without asking.
        If Not isChanged Then
            Me.Close()
            Exit Sub
        End If

        If Any.AskUserYesNo("Save Changes?", "Do you want to save your changes?") Then
            UpdateFile()
        End If

        Me.Close()

    End Sub

    Private Sub btnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.Click

        Dim filePath As String = Any.GetFileName("EVBEZO Design File", "Open Design File", 1, "")
        Dim textData As String = ""

        If filePath.Length > 0 Then
            textData = Any.ReadTextFromFile(filePath)
            textData = Any.EncryptText(textData)
            txtData.Text = textData
            txtFilePath.Text = filePath
        End If

    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        UpdateFile()

    End Sub


    Private Sub txtData_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtData.KeyPress

        isChanged = True

    End Sub

End Class
