''' <summary>
''' Reads what a print job sent to the stand-in PDF printer: the text of the new PDF that the
''' cups-pdf queue writes to ~/PDF.
''' </summary>
Public NotInheritable Class Printed

    Public Shared ReadOnly Folder As String = IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")

    ''' <summary>Runs the print job and returns the text of each page it printed.</summary>
    Public Shared Function Pages(job As Action) As String()
        IO.Directory.CreateDirectory(Folder)
        Dim before As New HashSet(Of String)(IO.Directory.GetFiles(Folder, "*.pdf"))
        job()
        Dim deadline = Date.Now.AddSeconds(60)
        Do
            Threading.Thread.Sleep(500)
            Application.DoEvents()
            For Each file In IO.Directory.GetFiles(Folder, "*.pdf").Where(Function(f) Not before.Contains(f))
                Dim text = PdfToText(file)
                If text IsNot Nothing Then Return text.Split(ChrW(12))
            Next
        Loop While Date.Now < deadline
        Throw New TimeoutException("No PDF was printed to " & Folder)
    End Function

    ''' <summary>The PDF's text, or Nothing while the printer is still writing it.</summary>
    Private Shared Function PdfToText(file As String) As String
        Dim start As New ProcessStartInfo("pdftotext", "-layout """ & file & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        Using p = Process.Start(start)
            Dim text = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return If(p.ExitCode = 0, text, Nothing)
        End Using
    End Function
End Class
