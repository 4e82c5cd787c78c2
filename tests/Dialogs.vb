Imports System.Reflection

''' <summary>
''' Answers, in order, the modal dialogs that open while it is in use, as a user would, and keeps
''' each dialog's message (a message box's text, else the dialog's caption).
''' </summary>
Public NotInheritable Class Dialogs
    Implements IDisposable

    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly _answers As New Queue(Of Action(Of Form))
    Private ReadOnly _seen As New HashSet(Of Form)
    Private WithEvents _timer As New Timer With {.Interval = 100}

    Public Sub New(ParamArray answers() As Action(Of Form))
        For Each answer In answers
            _answers.Enqueue(answer)
        Next
        _seen.UnionWith(Application.OpenForms.Cast(Of Form))
        _timer.Start()
    End Sub

    Private Sub Tick(sender As Object, e As EventArgs) Handles _timer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If _seen.Contains(f) OrElse Not f.Visible OrElse Not f.Modal Then Continue For
            _seen.Add(f)
            Dim field = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            Messages.Add(If(field Is Nothing, f.Text, CStr(field.GetValue(f))))
            ' An unexpected dialog is cancelled, so a test never hangs on it.
            Dim answer As Action(Of Form) = If(_answers.Count > 0, _answers.Dequeue(), Sub(d) d.DialogResult = DialogResult.Cancel)
            f.BeginInvoke(answer, f)
        Next
    End Sub

    ''' <summary>Clicks the visible button whose text is given (a message box's OK, Yes or No).</summary>
    Public Shared Function Click(buttonText As String) As Action(Of Form)
        Return Sub(f) CObj(Find(Of ButtonBase)(f, Function(b) b.Visible AndAlso b.Text.Replace("&", "") = buttonText)).PerformClick()
    End Function

    ''' <summary>Types into the dialog's first text box (an input box) and clicks OK.</summary>
    Public Shared Function Type(text As String) As Action(Of Form)
        Return Sub(f)
                   Find(Of TextBox)(f, Function(t) True).Text = text
                   Click("OK")(f)
               End Sub
    End Function

    ''' <summary>Enters a path in an open or save file dialog and clicks Open or Save.</summary>
    Public Shared Function ChooseFile(path As String) As Action(Of Form)
        Return Sub(f)
                   Find(Of ComboBox)(f, Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                   Find(Of Button)(f, Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
                   ' Mono's file dialog can miss a click while it still fills its view: click again.
                   If f.Visible Then Later(200, f, ChooseFile(path))
               End Sub
    End Function

    ''' <summary>Answers the dialog again after the given milliseconds, if it is still open then.</summary>
    Public Shared Sub Later(milliseconds As Integer, f As Form, answer As Action(Of Form))
        Dim timer As New Timer With {.Interval = milliseconds}
        AddHandler timer.Tick, Sub()
                                   timer.Dispose()
                                   If f.Visible Then answer(f)
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>Double-clicks a control, as a user's double-click raises it.</summary>
    Public Shared Sub DoubleClick(target As Control)
        GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {EventArgs.Empty})
    End Sub

    Public Shared Function Find(Of T As Control)(parent As Control, match As Func(Of T, Boolean)) As T
        For Each c As Control In parent.Controls
            Dim hit = TryCast(c, T)
            If hit IsNot Nothing AndAlso match(hit) Then Return hit
            hit = Find(c, match)
            If hit IsNot Nothing Then Return hit
        Next
        Return Nothing
    End Function

    ''' <summary>The named control of a form, as the program's designer made it.</summary>
    Public Shared Function Named(Of T As Control)(parent As Control, name As String) As T
        Return DirectCast(parent.Controls.Find(name, True)(0), T)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        _timer.Stop()
        _timer.Dispose()
    End Sub
End Class
