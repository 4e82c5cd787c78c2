Option Explicit On 
Imports BrameVia
Imports System.Windows.Forms

''' <summary>
''' Shows the product name and version from the application's assembly info and closes on OK;
''' double-clicking lblBackDoor asks for a password and, only when it matches, calls
''' BrameVia.AnyLicense.GenerateKeyCodes(True).
''' </summary>
Public NotInheritable Class fAbout
    Private Sub fAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "About " & My.Application.Info.ProductName.ToString

        ' The product label reuses the title built just above, so it reads "About " plus the
        ' product name.
        Me.LabelProductName.Text = Me.Text
        Me.LabelVersion.Text = System.String.Format("Version {0}", My.Application.Info.Version.ToString)
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

    Private Sub lblBackDoor_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblBackDoor.DoubleClick
        Dim sAnswer As String = InputBox("What is the password?", "Enter Admin Password")
        ' ToLower makes the match case-insensitive. InputBox returns an empty string on Cancel,
        ' which lands in the wrong-password branch.
        If sAnswer.ToLower <> "what do you want?" Then
            MessageBox.Show("Nope...that ain't it!", "Wrong Password")
        Else
            BrameVia.AnyLicense.GenerateKeyCodes(True)
        End If
    End Sub
End Class
