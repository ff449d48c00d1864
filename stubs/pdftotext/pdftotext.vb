''' <summary>
''' Stand-in for pdftotext.exe, which OK_GeoArchivio starts from its own folder with the path of a
''' PDF: the text of the PDF goes into a .txt beside it. It hands its arguments on, with "\" turned
''' into "/", to Debian's pdftotext (poppler-utils), and returns its exit code.
''' </summary>
Module PdfToText
    Function Main(Argomenti As String()) As Integer
        Dim Avvio As New ProcessStartInfo("pdftotext") With {.UseShellExecute = False}
        Avvio.Arguments = String.Join(" ", Argomenti.Select(Function(A) """" & A.Replace("\", "/") & """"))
        Using Poppler As Process = Process.Start(Avvio)
            Poppler.WaitForExit()
            Return Poppler.ExitCode
        End Using
    End Function
End Module
