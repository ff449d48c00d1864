''' <summary>
''' What Form9 uses and no file held: the resources folder of OK_Geo and the archiving of a WEGIS
''' extract into the Archivio Storico Estratti di Mappa (ASEDM), by the rules of Archivia
''' (ToolStripButton11), and the 1-bit copy of an image.
''' </summary>
Public Module Estratti

    Public ReadOnly Property CartellaOK_GeoRISORSE As String
        Get
            Return CartellaOK_Geo & "\risorse"
        End Get
    End Property

    ''' <summary>
    ''' Copies the EMP and its PNG into CartellaOK_Geo\ASEDM\SS\SS_CCCCs_FOGLIO_YYYYMMDD_NNNNNNN,
    ''' when both exist, the file is not already in ASEDM, and the header is of a WEGIS extract
    ''' (not AUTOALLESTITO, "|PUB|", at least 10 fields, more than 6 lines). An extract already
    ''' archived is left as it is.
    ''' </summary>
    Public Sub ArchiviaWEGIS(FileEMP As String)
        Dim FilePNG As String = System.IO.Path.ChangeExtension(FileEMP, "PNG")
        If InStr(UCase(FileEMP), "\OK_GEO\ASEDM\") > 0 Then Exit Sub
        If Dir(FileEMP, vbNormal) = "" Or Dir(FilePNG, vbNormal) = "" Then Exit Sub

        Dim Righe = Split(My.Computer.FileSystem.ReadAllText(FileEMP), vbCrLf)
        If InStr(Righe(0), "0|AUTOALLESTITO|") > 0 Or InStr(Righe(0), "|PUB|") < 1 Or UBound(Righe) < 6 Then Exit Sub
        Dim Campi = Split(Righe(0), "|")
        If UBound(Campi) < 9 Or Campi(0) <> "0" Then Exit Sub

        Dim Numero = Split(Campi(2), "/")
        Dim Codice3 As String = Campi(6) & "_" & Mid(Campi(3) & "0", 1, 5) & "_" & Campi(4) & "_" & Mid(Campi(1), 5, 4) & Mid(Campi(1), 3, 2) & Mid(Campi(1), 1, 2) & "_" & Mid(Numero(0), 3)
        Dim Cartella As String = CartellaOK_Geo & "\ASEDM\" & Campi(6)
        If Dir(Cartella & "\" & Codice3 & ".EMP", vbNormal) <> "" Then Exit Sub
        System.IO.Directory.CreateDirectory(Cartella)
        FileCopy(FileEMP, Cartella & "\" & Codice3 & ".EMP")
        FileCopy(FilePNG, Cartella & "\" & Codice3 & ".PNG")
    End Sub

    ''' <summary>
    ''' A 1-bit copy of Immagine, as Clone(..., Format1bppIndexed) makes it, which Mono's libgdiplus
    ''' leaves at 32 bit: a pixel is white (palette entry 1) when its brightness is at least half.
    ''' </summary>
    Public Function Clone1bpp(Immagine As Bitmap) As Bitmap
        Dim Area As New Rectangle(0, 0, Immagine.Width, Immagine.Height)
        Dim Sorgente = Immagine.LockBits(Area, Imaging.ImageLockMode.ReadOnly, Imaging.PixelFormat.Format32bppArgb)
        Dim Pixel(Sorgente.Stride * Immagine.Height - 1) As Byte
        System.Runtime.InteropServices.Marshal.Copy(Sorgente.Scan0, Pixel, 0, Pixel.Length)
        Immagine.UnlockBits(Sorgente)
        Dim Nuova As New Bitmap(Immagine.Width, Immagine.Height, Imaging.PixelFormat.Format1bppIndexed)
        Dim Dati = Nuova.LockBits(Area, Imaging.ImageLockMode.WriteOnly, Imaging.PixelFormat.Format1bppIndexed)
        Dim Bit(Dati.Stride * Immagine.Height - 1) As Byte
        For Y As Integer = 0 To Immagine.Height - 1
            For X As Integer = 0 To Immagine.Width - 1
                Dim P As Integer = Y * Sorgente.Stride + X * 4
                If Color.FromArgb(Pixel(P + 2), Pixel(P + 1), Pixel(P)).GetBrightness() >= 0.5 Then Bit(Y * Dati.Stride + X \ 8) = Bit(Y * Dati.Stride + X \ 8) Or CByte(&H80 >> (X Mod 8))
            Next
        Next
        System.Runtime.InteropServices.Marshal.Copy(Bit, 0, Dati.Scan0, Bit.Length)
        Nuova.UnlockBits(Dati)
        Return Nuova
    End Function
End Module
