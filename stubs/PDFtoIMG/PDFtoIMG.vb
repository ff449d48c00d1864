''' <summary>
''' Stand-in for PDFtoIMG.exe, which Estratti2DXF starts from its own folder with no arguments:
''' the PDF OK_pdftopng.PDF of the folder OK_GEO\docs (in the Documents folder) becomes the pictures
''' Immagine1.PNG, Immagine2.PNG, ... beside it, one a page. It hands the work on to Debian's
''' pdftoppm (poppler-utils), at 200 dpi.
''' </summary>
Module PDFtoIMG
    Function Main() As Integer
        Dim Cartella As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "OK_GEO", "docs")
        Dim Avvio As New ProcessStartInfo("pdftoppm", "-png -r 200 """ & IO.Path.Combine(Cartella, "OK_pdftopng.PDF") & """ """ & IO.Path.Combine(Cartella, "Immagine") & """") With {.UseShellExecute = False}
        Using Pdftoppm As Process = Process.Start(Avvio)
            Pdftoppm.WaitForExit()
            If Pdftoppm.ExitCode <> 0 Then Return Pdftoppm.ExitCode
        End Using
        ' pdftoppm names them Immagine-1.png (Immagine-01.png from 10 pages on).
        For Each Pagina As String In IO.Directory.GetFiles(Cartella, "Immagine-*.png")
            Dim Numero As Integer = CInt(IO.Path.GetFileNameWithoutExtension(Pagina).Substring(9))
            IO.File.Move(Pagina, IO.Path.Combine(Cartella, "Immagine" & Numero & ".PNG"))
        Next
        Return 0
    End Function
End Module
