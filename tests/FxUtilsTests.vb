Imports System.Reflection
Imports BrameVia

''' <summary>
''' The developer utilities as a developer uses them: each entry of fxUtils double-clicked, its
''' file and input dialogs answered.
''' </summary>
Public Class FxUtilsTests
    Implements IDisposable

    ''' <summary>
    ''' Field names and formulas are '|'-separated, and the first formula is empty. Tests compare
    ''' files with this text by string equality, so its trailing vbCrLf must survive each conversion
    ''' too.
    ''' </summary>
    Private Const Design As String = "[[ORDERS]]" & vbCrLf & "fldnames=Qty|Total" & vbCrLf & "fldformulas=|@Number([Qty]*2)" & vbCrLf
    ' One folder for every test: Mono's file dialog reopens in the last one used.
    Private Shared ReadOnly _folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "fxutils-tests")
    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so each test gets its own fxUtils
    ''' window and disposes it in Dispose.
    ''' </summary>
    Private ReadOnly _utils As New fxUtils

    Public Sub New()
        ' Emptying the shared folder before each test means no file left by an earlier test can
        ' pass an assertion. This depends on tests not running in parallel, which the
        ' assembly-wide CollectionBehavior attribute provides.
        If IO.Directory.Exists(_folder) Then IO.Directory.Delete(_folder, True)
        IO.Directory.CreateDirectory(_folder)
        _utils.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _utils.Dispose()
    End Sub

    Private Function PathOf(name As String) As String
        Return IO.Path.Combine(_folder, name)
    End Function

    ''' <summary>Double-clicks the named entry, answering what it opens.</summary>
    Private Function Use(entry As String, ParamArray answers() As Action(Of Form)) As List(Of String)
        ' Named indexes the first search result, so it throws rather than returning Nothing if the
        ' form has no control of that name.
        Dim list = Dialogs.Named(Of ListBox)(_utils, "ListBox1")
        ' The Dialogs object is made before the double-click, so the fxUtils window counts as
        ' already seen. The dialogs that the entry opens modally pump messages, so the timer's
        ' ticks answer them in queue order.
        Using d As New Dialogs(answers)
            list.SelectedItem = entry
            Dialogs.DoubleClick(list)
            ' Dispose only stops the timer, so the returned Messages list stays readable after the
            ' Using block ends.
            Return d.Messages
        End Using
    End Function

    <Fact>
    Public Sub ConvertTextToDesignAndBack()
        IO.File.WriteAllText(PathOf("orders.txt"), Design)
        ' messages(0) is the file dialog's caption and messages(1) is the confirmation box's text.
        Dim messages = Use("Convert Text File To Design File", Dialogs.ChooseFile(PathOf("orders.txt")), Dialogs.Click("OK"))
        Assert.Equal("The file has been converted from " & PathOf("orders.txt") & " to " & PathOf("orders.lsm") & ".", messages(1))
        Dim stored = IO.File.ReadAllText(PathOf("orders.lsm"))
        Assert.DoesNotContain("ORDERS", stored)
        ' The file holds the design text, and running EncryptText on it gives back Design.
        Assert.Equal(Design, Any.EncryptText(stored))

        ' Deleting the text file makes the reverse conversion write it anew, so a left-over file
        ' cannot pass the check below.
        IO.File.Delete(PathOf("orders.txt"))
        Use("Convert Design File To Text File", Dialogs.ChooseFile(PathOf("orders.lsm")), Dialogs.Click("OK"))
        Assert.Equal(Design, IO.File.ReadAllText(PathOf("orders.txt")))
    End Sub

    <Fact>
    Public Sub DesignerOpensEditsAndSavesEncrypted()
        IO.File.WriteAllText(PathOf("orders.lsm"), Any.EncryptText(Design))
        Dim shown As String = Nothing
        ' This answer runs while the designer is open. Its btnOpen click opens a file dialog,
        ' which the next queued answer fills. Setting Text raises no key event, so OnKeyPress is
        ' invoked to present the edit as typed. btnClose then leads to the save prompt (Yes) and
        ' the save dialog.
        Dim messages = Use("Open EVBEZO Designer", Sub(f)
                                                       Dialogs.Named(Of Button)(f, "btnOpen").PerformClick()
                                                       Dim data = Dialogs.Named(Of TextBox)(f, "txtData")
                                                       shown = data.Text
                                                       data.Text &= "fldreqs=1|0" & vbCrLf
                                                       GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(data, {New KeyPressEventArgs("0"c)})
                                                       Dialogs.Named(Of Button)(f, "btnClose").PerformClick()
                                                   End Sub,
                           Dialogs.ChooseFile(PathOf("orders.lsm")), Dialogs.Click("Yes"), Dialogs.ChooseFile(PathOf("edited.lsm")))
        Assert.Equal(Design, shown)
        ' Messages in order are the designer's caption, the open dialog's caption and then this
        ' prompt.
        Assert.Equal("Do you want to save your changes?", messages(2))
        Assert.Equal(Design & "fldreqs=1|0" & vbCrLf, Any.EncryptText(IO.File.ReadAllText(PathOf("edited.lsm"))))
    End Sub

    <Fact>
    Public Sub CreateKeyCodesSavesThemToTheChosenFile()
        ' The dialogs open as: file dialog, application name, number of codes, and the
        ' confirmation, which is messages(3).
        Dim messages = Use("Create Key Codes", Dialogs.ChooseFile(PathOf("keys.txt")), Dialogs.Type("Money Smarts"), Dialogs.Type("3"), Dialogs.Click("OK"))
        Assert.Equal("The keycodes have been saved as " & PathOf("keys.txt") & ".", messages(3))
        Dim codes = IO.File.ReadAllLines(PathOf("keys.txt"))
        Assert.Equal(3, codes.Length)
        ' Each line is the application name in capitals without its space, then a tab, then 32
        ' hexadecimal digits.
        Assert.All(codes, Sub(c) Assert.Matches("^MONEYSMARTS\t[0-9A-F]{32}$", c))
    End Sub

    <Fact>
    Public Sub DatabaseEntryShowsItsNotice()
        ' Comparing whole arrays also proves that exactly one dialog opened.
        Assert.Equal({"Utility not completed!"}, Use("Create Design File From Database Structure", Dialogs.Click("OK")))
    End Sub

End Class
