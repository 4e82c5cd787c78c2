''' <summary>
''' Reads what a print job sent to the stand-in PDF printer: the text of the new PDF that the
''' cups-pdf queue writes to ~/PDF.
''' </summary>
Public NotInheritable Class Printed

    Public Shared ReadOnly Folder As String = IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")

    ''' <summary>Runs the print job and returns the text of each page it printed, or with boxes
    ''' each page's words with their places in points, as pdftotext -bbox gives them.</summary>
    Public Shared Function Pages(job As Action, Optional boxes As Boolean = False) As String()
        IO.Directory.CreateDirectory(Folder)
        Dim before As New HashSet(Of String)(IO.Directory.GetFiles(Folder, "*.pdf"))
        job()
        Dim deadline = Date.Now.AddSeconds(60)
        Do
            Threading.Thread.Sleep(500)
            Application.DoEvents()
            For Each file In IO.Directory.GetFiles(Folder, "*.pdf").Where(Function(f) Not before.Contains(f))
                Dim text = PdfToText(file, If(boxes, "-bbox", "-layout"))
                If text IsNot Nothing Then Return If(boxes, Split(text, "</page>"), text.Split(ChrW(12)))
            Next
        Loop While Date.Now < deadline
        Throw New TimeoutException("No PDF was printed to " & Folder)
    End Function

    ''' <summary>The PDF's text, or Nothing while the printer is still writing it.</summary>
    Private Shared Function PdfToText(file As String, mode As String) As String
        Dim start As New ProcessStartInfo("pdftotext", mode & " """ & file & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        Using p = Process.Start(start)
            Dim text = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return If(p.ExitCode = 0, text, Nothing)
        End Using
    End Function
End Class
