''' <summary>
''' The analysis of a scanned map extract (005 Estratti2DXF, 011 OK_GeoVisualizza): the picture,
''' its grid marks, scale and top-left corner (INORD north, IEST east, ScalaMappa metres per
''' pixel), and the words of its cartouche. NomeFilePNG is the file the programs work on (005: the
''' PDF of the extract; 010: the path whose DXF is written).
''' </summary>
Public Module DecoMappa
    Public NomeFilePNG As String
    Public Immagine As System.Drawing.Bitmap
    Public ImmagineTot As System.Drawing.Bitmap
    Public ImmagineComune As System.Drawing.Bitmap
    Public ImmagineFOGLIO As System.Drawing.Bitmap
    Public ParolaData As String
    Public ParolaComune As String
    Public ParolaFoglio As String
    Public EMP As String
    Public MosaicatoSiNo As Integer
    Public NuparX As Integer
    Public NuparY As Integer
    Public INORD As Double
    Public IEST As Double
    Public ScalaMappa As Double
    ' 1 = every word read from the cartouche is shown to the user to confirm or correct.
    Public VerificaCarattere As Integer
    ' 005: the scale of the cadastral sheets (1:2000); their grid marks stand 10 cm apart on the
    ' paper, that is ScalaFoglio / 10 metres on the ground.
    Public ScalaFoglio As Integer = 2000

    ''' <summary>005: MosaicatoSiNo = the files in the folder (the PDF and the pictures drawn from
    ''' it: more than 2 is a mosaic of several pictures).</summary>
    Public Sub NumeroFileInCartella(Cartella As String)
        MosaicatoSiNo = System.IO.Directory.GetFiles(Cartella).Length
    End Sub

    ''' <summary>005: the picture FileRemoto with its white made transparent, saved as the PNG
    ''' FileLocale.</summary>
    Public Sub MakeTrasparent()
        Using Foto As New System.Drawing.Bitmap(Replace(FileRemoto, "\", "/"))
            Foto.MakeTransparent(System.Drawing.Color.White)
            Foto.Save(Replace(FileLocale, "\", "/"), System.Drawing.Imaging.ImageFormat.Png)
        End Using
    End Sub

    ''' <summary>
    ''' 005: finds the grid marks (small "+" crosses whose four arms are alike and end in white) on
    ''' the picture, which is kept in ImmagineTot. NuparX/NuparY = the columns and rows of marks;
    ''' their smallest distance is 10 cm of paper, which gives ScalaMappa (metres per pixel); with
    ''' fewer than two columns and two rows the picture's resolution gives it. The corner: the lowest
    ''' left mark (or the lower left corner of the picture) is taken as north 0, east 0, and INORD,
    ''' IEST are the north and east of the picture's top left corner.
    ''' </summary>
    Public Sub ScalaAutomatica(Foto As System.Drawing.Bitmap)
        ImmagineTot = Foto
        Dim L As Integer = Foto.Width, H As Integer = Foto.Height
        Dim Dati As System.Drawing.Imaging.BitmapData = Foto.LockBits(New System.Drawing.Rectangle(0, 0, L, H), System.Drawing.Imaging.ImageLockMode.ReadOnly, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        Dim Pixel(L * H - 1) As Integer
        For y As Integer = 0 To H - 1
            System.Runtime.InteropServices.Marshal.Copy(Dati.Scan0 + y * Dati.Stride, Pixel, y * L, L)
        Next
        Foto.UnlockBits(Dati)
        ' Sx/Dx/Su/Giu: dark pixels in a row up to this one, going right, left, down and up.
        Dim Sx(L * H - 1), Dx(L * H - 1), Su(L * H - 1), Giu(L * H - 1) As Short
        For y As Integer = 0 To H - 1
            For x As Integer = 0 To L - 1
                Dim c As Integer = Pixel(y * L + x)
                If ((c >> 24) And 255) > 127 AndAlso ((c >> 16) And 255) + ((c >> 8) And 255) + (c And 255) < 384 Then
                    Sx(y * L + x) = If(x > 0, Sx(y * L + x - 1), 0) + 1
                    Su(y * L + x) = If(y > 0, Su(y * L + x - L), 0) + 1
                End If
            Next
        Next
        For y As Integer = H - 1 To 0 Step -1
            For x As Integer = L - 1 To 0 Step -1
                If Sx(y * L + x) > 0 Then
                    Dx(y * L + x) = If(x < L - 1, Dx(y * L + x + 1), 0) + 1
                    Giu(y * L + x) = If(y < H - 1, Giu(y * L + x + L), 0) + 1
                End If
            Next
        Next
        Dim Segni As New List(Of System.Drawing.Point)
        For y As Integer = 1 To H - 2
            For x As Integer = 1 To L - 2
                Dim i As Integer = y * L + x
                If Sx(i) = 0 Then Continue For
                Dim a1 As Integer = Sx(i) - 1, a2 As Integer = Dx(i) - 1, b1 As Integer = Su(i) - 1, b2 As Integer = Giu(i) - 1
                If Math.Min(Math.Min(a1, a2), Math.Min(b1, b2)) < 5 Or Math.Max(Math.Max(a1, a2), Math.Max(b1, b2)) > 60 Then Continue For
                If Math.Abs(a1 - a2) > 2 Or Math.Abs(b1 - b2) > 2 Or Math.Abs(a1 - b1) > 3 Then Continue For
                ' Thin arms: across each arm, halfway, the dark run is short.
                Dim j As Integer = i + a2 \ 2
                If Su(j) + Giu(j) - 1 > a2 \ 3 Then Continue For
                j = i + (b2 \ 2) * L
                If Sx(j) + Dx(j) - 1 > b2 \ 3 Then Continue For
                If Not Segni.Exists(Function(p) Math.Abs(p.X - x) < 8 And Math.Abs(p.Y - y) < 8) Then Segni.Add(New System.Drawing.Point(x, y))
            Next
        Next
        Dim Colonne As List(Of Integer) = Gruppi(Segni.ConvertAll(Function(p) p.X))
        Dim Righe As List(Of Integer) = Gruppi(Segni.ConvertAll(Function(p) p.Y))
        NuparX = Colonne.Count
        NuparY = Righe.Count
        Dim Passo As Integer = 0
        For Each Elenco As List(Of Integer) In {Colonne, Righe}
            For k As Integer = 1 To Elenco.Count - 1
                If Passo = 0 Or Elenco(k) - Elenco(k - 1) < Passo Then Passo = Elenco(k) - Elenco(k - 1)
            Next
        Next
        If Passo > 0 Then
            ScalaMappa = ScalaFoglio / 10 / Passo
        Else
            ScalaMappa = ScalaFoglio * 0.0254 / Foto.HorizontalResolution
        End If
        If Segni.Count > 0 Then
            IEST = -Colonne(0) * ScalaMappa
            INORD = Righe(Righe.Count - 1) * ScalaMappa
        Else
            IEST = 0
            INORD = H * ScalaMappa
        End If
    End Sub

    ' The distinct positions (those less than 8 px apart are one), in order.
    Private Function Gruppi(Posizioni As List(Of Integer)) As List(Of Integer)
        Posizioni.Sort()
        Dim Elenco As New List(Of Integer)
        For Each p As Integer In Posizioni
            If Elenco.Count = 0 OrElse p - Elenco(Elenco.Count - 1) >= 8 Then Elenco.Add(p)
        Next
        Return Elenco
    End Function

    ''' <summary>
    ''' 005: reads the cartouche (the bottom seventh of the upright ImmagineTot) with Debian's
    ''' tesseract-ocr: the words after COMUNE [DI] up to the next key word (joined) give
    ''' ParolaComune, the word after FOGLIO ParolaFoglio, the word after DATA ParolaData (which
    ''' otherwise keeps the date it has); ImmagineComune and ImmagineFOGLIO are the pieces of the
    ''' cartouche that hold them. With VerificaCarattere = 1 the user confirms or corrects each.
    ''' </summary>
    Public Sub Leggiscritte()
        Dim Pagina As New System.Drawing.Bitmap(ImmagineTot.Width, ImmagineTot.Height)
        Using G As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(Pagina)
            G.Clear(System.Drawing.Color.White)
            G.DrawImage(ImmagineTot, 0, 0, Pagina.Width, Pagina.Height)
        End Using
        If Pagina.Height < Pagina.Width Then Pagina.RotateFlip(System.Drawing.RotateFlipType.Rotate90FlipNone)
        Dim Cartiglio As System.Drawing.Bitmap = Pagina.Clone(New System.Drawing.Rectangle(0, Pagina.Height \ 7 * 6, Pagina.Width, Pagina.Height - Pagina.Height \ 7 * 6), Pagina.PixelFormat)
        Pagina.Dispose()
        Dim NomeCartiglio As String = Replace(CartellaOK_Geo & "\temp\Cartiglio", "\", "/")
        Cartiglio.Save(NomeCartiglio & ".PNG", System.Drawing.Imaging.ImageFormat.Png)
        Dim Ocr As Process = Process.Start(New ProcessStartInfo("tesseract", """" & NomeCartiglio & ".PNG"" """ & NomeCartiglio & """ tsv") With {.UseShellExecute = False, .RedirectStandardError = True})
        Ocr.StandardError.ReadToEnd()
        Ocr.WaitForExit()
        Dim Parole As New List(Of String), Riquadri As New List(Of System.Drawing.Rectangle), Righe As New List(Of String)
        For Each Riga As String In System.IO.File.ReadAllLines(NomeCartiglio & ".tsv")
            Dim Campi() As String = Riga.Split(ControlChars.Tab)
            If Campi.Length < 12 OrElse Campi(0) <> "5" OrElse Trim(Campi(11)) = "" Then Continue For
            Parole.Add(UCase(Trim(Campi(11))))
            Riquadri.Add(New System.Drawing.Rectangle(Val(Campi(6)), Val(Campi(7)), Val(Campi(8)), Val(Campi(9))))
            Righe.Add(Campi(2) & "|" & Campi(3) & "|" & Campi(4))
        Next
        Dim Chiavi() As String = {"COMUNE", "FOGLIO", "DATA", "SCALA", "SEZIONE", "ALLEGATO", "PARTICELLA"}
        ParolaComune = ""
        ParolaFoglio = ""
        ImmagineComune = Nothing
        ImmagineFOGLIO = Nothing
        For k As Integer = 0 To Parole.Count - 2
            Dim Fine As Integer = k + 1
            Select Case Parole(k)
                Case "COMUNE"
                    If Parole(Fine) = "DI" Then Fine += 1
                    Do While Fine < Parole.Count AndAlso Righe(Fine) = Righe(k) AndAlso Array.IndexOf(Chiavi, Parole(Fine)) < 0
                        ParolaComune = ParolaComune & Parole(Fine)
                        Fine += 1
                    Loop
                    ImmagineComune = Ritaglio(Cartiglio, Riquadri(k), Riquadri(Fine - 1))
                Case "FOGLIO"
                    ParolaFoglio = Parole(Fine)
                    ImmagineFOGLIO = Ritaglio(Cartiglio, Riquadri(k), Riquadri(Fine))
                Case "DATA"
                    ParolaData = Parole(Fine)
            End Select
        Next
        Cartiglio.Dispose()
        If VerificaCarattere = 1 Then
            ParolaComune = InputBox("Verifica Carattere: il Comune letto è", "Verifica Carattere", ParolaComune)
            ParolaFoglio = InputBox("Verifica Carattere: il Foglio letto è", "Verifica Carattere", ParolaFoglio)
            ParolaData = InputBox("Verifica Carattere: la Data letta è", "Verifica Carattere", ParolaData)
        End If
    End Sub

    ' The piece of the picture from the first box to the last, with a margin of 10 px.
    Private Function Ritaglio(Foto As System.Drawing.Bitmap, Primo As System.Drawing.Rectangle, Ultimo As System.Drawing.Rectangle) As System.Drawing.Bitmap
        Dim Riquadro As System.Drawing.Rectangle = System.Drawing.Rectangle.Union(Primo, Ultimo)
        Riquadro.Inflate(10, 10)
        Riquadro.Intersect(New System.Drawing.Rectangle(0, 0, Foto.Width, Foto.Height))
        Return Foto.Clone(Riquadro, Foto.PixelFormat)
    End Function

    ' 011: the map frame found by CaricaCartiglio on the 1-bit Immagine: CorX1/CorY1 the left and top
    ' offsets of the frame, CorX2/CorY2 the right and bottom margins, LarghezzaImmagine/AltezzaImmagine
    ' the picture's size (px).
    Public CorX1, CorY1, CorX2, CorY2, LarghezzaImmagine, AltezzaImmagine As Integer
    Public NomePNG As String

    ''' <summary>
    ''' Finds the frame of the map on Immagine: from each side inwards (up to a quarter of the
    ''' picture), the first column or row whose pixels are dark for more than half its length.
    ''' A side without such a line keeps margin 0.
    ''' </summary>
    Public Sub CaricaCartiglio()
        LarghezzaImmagine = Immagine.Width
        AltezzaImmagine = Immagine.Height
        CorX1 = 0 : CorY1 = 0 : CorX2 = 0 : CorY2 = 0
        For i As Integer = 0 To LarghezzaImmagine \ 4
            If LineaScura(i, True) Then CorX1 = i : Exit For
        Next
        For i As Integer = 0 To LarghezzaImmagine \ 4
            If LineaScura(LarghezzaImmagine - 1 - i, True) Then CorX2 = i : Exit For
        Next
        For i As Integer = 0 To AltezzaImmagine \ 4
            If LineaScura(i, False) Then CorY1 = i : Exit For
        Next
        For i As Integer = 0 To AltezzaImmagine \ 4
            If LineaScura(AltezzaImmagine - 1 - i, False) Then CorY2 = i : Exit For
        Next
    End Sub

    Private Function LineaScura(Posizione As Integer, Colonna As Boolean) As Boolean
        Dim Lunghezza As Integer = If(Colonna, AltezzaImmagine, LarghezzaImmagine)
        Dim Scuri As Integer = 0
        For k As Integer = 0 To Lunghezza - 1
            Dim Colore As System.Drawing.Color = If(Colonna, Immagine.GetPixel(Posizione, k), Immagine.GetPixel(k, Posizione))
            If Colore.A > 0 AndAlso Colore.GetBrightness() < 0.5 Then Scuri += 1
        Next
        Return Scuri > Lunghezza / 2
    End Function
End Module
