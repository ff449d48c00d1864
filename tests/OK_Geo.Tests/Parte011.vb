' In the program's namespace, so that its forms and modules are named as the program names them.
Namespace Global.OK_GeoVisualizza

''' <summary>OK_GeoVisualizza (011). The jobs run on the program's own Form1 (the default instance
''' that its modules draw on), over t.EMP/t.PNG (a 100 m square parcel 12 with its misurate, survey
''' sketch and proposal, on a 300 px map of 1 m per pixel) copied from dati/011.</summary>
Public Class Parte011
    ''' <summary>
    ''' Casa is the data folder of the current test. Dato and Temp build their paths from it, so
    ''' Visualizza or Prepara must run before either is used.
    ''' </summary>
    Private Casa As String

    ''' <summary>A fresh data folder, the test files in Casa/d, Form1 shown (its Load has run).</summary>
    Private Function Visualizza(Optional ConEstratto As Boolean = True, Optional Scelto As String = Nothing) As Form1
        Casa = Prepara()
        ' The old d folder is deleted first, so files that earlier tests wrote there (q.EMP,
        ' m.DAT, n.EMP) cannot leak into this one.
        If Directory.Exists(Path.Combine(Casa, "d")) Then Directory.Delete(Path.Combine(Casa, "d"), True)
        Directory.CreateDirectory(Path.Combine(Casa, "d"))
        For Each Origine In Directory.GetFiles(Path.Combine(Radice(), "tests", "OK_Geo.Tests", "dati", "011"))
            File.Copy(Origine, Path.Combine(Casa, "d", Path.GetFileName(Origine)))
        Next
        ' m_Form1 is the field behind the default instance: reading it creates no form, unlike the
        ' Form1 property. Disposing the old form makes the next read of Form1 build a new one,
        ' whose Load runs again.
        Dim Vecchia = Global.OK_GeoVisualizza.My.MyProject.Forms.m_Form1
        If Vecchia IsNot Nothing AndAlso Not Vecchia.IsDisposed Then Vecchia.Dispose()
        ' The layer switches take 1 for on and -1 for off (the toggling test flips their sign).
        ' They are set before the form is shown, so Load always starts from the same layers, with
        ' the proposal hidden.
        G.EstrattoSiNo = 1 : G.MisurateSiNo = 1 : G.MappaSino = 1 : G.PropostaSiNo = -1 : Configura.PuntiSiNo = 1
        ' With no argument, Load takes its file from the FileScelti queue, so Scelto must be
        ' queued before the form is shown.
        If Scelto IsNot Nothing Then FileScelti.Enqueue(Dato(Scelto))
        Dim F = Global.OK_GeoVisualizza.My.MyProject.Forms.Form1
        Mostra(F)
        ' Messages raised by Load are cleared, so each test counts only the messages of its own
        ' steps.
        Messaggi.Clear()
        ' With ConEstratto False, the form holds only what Load loaded by itself.
        If ConEstratto Then F.ApriFile(Dato("t.EMP"))
        Return F
    End Function

    Private Function Dato(Nome As String) As String
        Return Path.Combine(Casa, "d", Nome)
    End Function

    Private Function Temp(Nome As String) As String
        Return File.ReadAllText(Path.Combine(Casa, "OK_GEO", "temp", Nome))
    End Function

    ''' <summary>A press of the mouse on the drawing at the world point X (east), Y (north).</summary>
    Private Sub Clic(F As Form1, X As Double, Y As Double, Optional Tasto As MouseButtons = MouseButtons.Left)
        ' The scale and centre are set so that the point always lands at pixel (200, 200). For
        ' example, X = 1500100 gives CentroX = 1500090, and (1500100 - 1500090) * 20 = 200; Y
        ' works the same way with the sign flipped. This leaves G.Scala at 20 after every Clic,
        ' which some tests assert.
        G.Scala = 20 : G.CentroX = X - 10 : G.CentroY = Y + 10
        Dim Evento As New MouseEventArgs(Tasto, 1, CInt((X - G.CentroX) * G.Scala), CInt(-(Y - G.CentroY) * G.Scala), 0)
        ' OnMouseDown is protected in Control, so it is called through reflection on PictureBox1,
        ' which raises MouseDown the way a real press would.
        GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(F.PictureBox1, {Evento})
    End Sub

    Private Sub Evento(Controllo As Control, Nome As String, Argomenti As EventArgs)
        ' Evento does the same for any protected On... method named by Nome, such as key, wheel,
        ' move or drop events.
        GetType(Control).GetMethod(Nome, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Controllo, {Argomenti})
    End Sub

    <Fact>
    Public Sub RigaDiComandoApreLEstrattoNellaCartellaDiLavoro()
        ' Visualizza is used only to make Casa and the data files. The form is disposed, so only
        ' the started process works in that folder.
        Visualizza(False).Dispose()
        Dim Avvio As New ProcessStartInfo("mono", """" & Path.Combine(Radice(), "bin", "OK_GeoVisualizza.exe") & """ """ & Dato("t.EMP") & """") With {.UseShellExecute = False}
        Using Programma As Process = Process.Start(Avvio)
            Dim Copia As String = Nothing
            ' The loop polls for up to 300 × 100 ms for a copy of t.PNG under LavoriAperti, and
            ' stops early if the program exits.
            For Attesa As Integer = 1 To 300
                If Directory.Exists(Path.Combine(Casa, "OK_GEO", "LavoriAperti")) Then Copia = Directory.GetFiles(Path.Combine(Casa, "OK_GEO", "LavoriAperti"), "t.PNG", SearchOption.AllDirectories).FirstOrDefault()
                If Copia IsNot Nothing Or Programma.HasExited Then Exit For
                Threading.Thread.Sleep(100)
            Next
            ' The extra second checks that the program is still running after it has made the
            ' copy; it is then killed, because it would not end on its own.
            Threading.Thread.Sleep(1000)
            Assert.False(Programma.HasExited)
            Programma.Kill()
            Assert.NotNull(Copia)
            ' The EMP copied beside the PNG must equal the source exactly.
            Assert.Equal(File.ReadAllText(Dato("t.EMP")), File.ReadAllText(Path.ChangeExtension(Copia, "EMP")))
        End Using
    End Sub

    <Fact>
    Public Sub EstrattoSullaMappaConPropostaMisurateESchema()
        Dim F = Visualizza()
        ' The georeference comes from t.EMP: one raster with its corner at E 1500000, N 5000300
        ' and a width of 300 px.
        Assert.Equal(1, ArchivioEntita.RasterTot)
        Assert.Equal(1500000, G.PNG(0).XPNG)
        Assert.Equal(5000300, G.PNG(0).YPNG)
        Assert.Equal(300, G.PNG(0).Base)
        Assert.Equal(2, G.NumeroMisurate)
        Assert.Equal(1, G.NumeroSchemA)
        Assert.True(G.NumeroLineeP >= 4)
        ' The Punto array has more slots than it uses; PuntoTot counts the filled ones, hence
        ' Take. The Punti helper does the same.
        Dim Punti = ArchivioEntita.Punto.Take(ArchivioEntita.PuntoTot)
        Assert.Equal("ESTRATTO_PF", Punti.First(Function(P) P.Nome = "PF01").Codice)
        Assert.Equal(4, ArchivioEntita.Linea.Take(ArchivioEntita.LineaTot).Count(Function(L) L.Codice = "ESTRATTO_PA"))
        Assert.Equal(Dato("t.EMP"), F.Text)
        ' The designer's rows (File ... Copia, Zoom ... Interrompi, the zoom buttons) and the right strip upright.
        Assert.Equal({0, 24, 48, 73}, {F.MenuStrip1.Top, F.MenuStrip2.Top, F.ToolStrip1.Top, F.ToolStripContainer1.TopToolStripPanel.Height})
        Assert.True(F.ToolStrip5.Height > F.ToolStrip5.Width)
        ' A proposal whose name field is padded ("| 1|") still draws, with names shortened.
        File.WriteAllText(Dato("q.EMP"), Replace(File.ReadAllText(Dato("t.EMP")), "|R|12|1|A|", "|R|12| 1|A|"))
        G.PropostaSiNo = 1 : G.MostraNomeProposta = 0
        F.ApriFile(Dato("q.EMP"))
        Assert.Equal(Dato("q.EMP"), F.Text)
    End Sub

    <Fact>
    Public Sub SenzaArgomentoNeMosaicoSiSceglieLEstratto()
        Visualizza(False, "t.EMP")
        Assert.Equal(Dato("t.EMP"), G.NomeEstratto)
        Assert.Equal(1, ArchivioEntita.RasterTot)
    End Sub

    <Fact>
    Public Sub PDFDiPregeoDiventaLibrettoConLEstrattoDiPregeo()
        Dim F = Visualizza(False)
        ' A Pregeo PDF becomes m.DAT (a libretto whose header holds T12345). A 15 px placeholder
        ' map is written to Pregeo's estratti folder, and the extract adds 6 points.
        F.ApriFile(Dato("m.PDF"))
        Assert.Contains("Creato Libretto " & vbCrLf & Dato("m.DAT"), Messaggi)
        Assert.StartsWith("0|LIBRETTO|T12345|TEC|" & vbCrLf & "1|10|PF01|" & vbCrLf & "0|AUTOALLESTITO|T12345|", File.ReadAllText(Dato("m.DAT")))
        Dim Mappa = Path.Combine(Casa, "Pregeo", "pregeo", "estratti", "T12345.PNG")
        Using Segnaposto As New Drawing.Bitmap(Mappa)
            Assert.Equal(15, Segnaposto.Width)
        End Using
        Assert.Equal(6, G.PuntoNumero)
        Assert.Contains(ArchivioEntita.Punto.Take(ArchivioEntita.PuntoTot), Function(P) P.Nome = "4")
    End Sub

    <Fact>
    Public Sub JPGDiventaUnaMappaSenzaGeoreferenziazione()
        Dim F = Visualizza(False)
        Using Immagine As New Drawing.Bitmap(40, 20, Drawing.Imaging.PixelFormat.Format24bppRgb)
            Immagine.Save(Dato("i.JPG"), Drawing.Imaging.ImageFormat.Jpeg)
            Immagine.Save(Dato("n.PNG"), Drawing.Imaging.ImageFormat.Png)
        End Using
        F.ApriFile(Dato("i.JPG"))
        ' The JPG is turned into EX_JPG.PNG in the working folder, with no georeference: base 40
        ' px and scale 1.
        Assert.True(File.Exists(Path.Combine(G.CartellaLavoro, "EX_JPG.PNG")))
        Assert.Equal(1, ArchivioEntita.RasterTot)
        Assert.Equal(40, G.PNG(0).Base)
        Assert.Equal(1, G.PNG(0).ScalaPNG)
        ' Two extract points, the first save cancelled: the saved extract holds each once.
        F.DisegnaPuntoToolStripMenuItem.PerformClick()
        Clic(F, 10, -5)
        FileScelti.Enqueue(Dato("i.EMP"))
        Clic(F, 20, -5)
        ' Rows write north before east, so this pattern is the first point (E 10, N -5). It must
        ' appear exactly once in the file saved after the second click.
        Assert.Single(Text.RegularExpressions.Regex.Matches(File.ReadAllText(Dato("i.EMP")), "\|-5.000\|10.000\|"))
        ' A map without EMP opened after an extract: its edits do not take that extract in.
        F.ApriFile(Dato("t.EMP"))
        F.ApriFile(Dato("n.PNG"))
        F.DisegnaPuntoToolStripMenuItem.PerformClick()
        Clic(F, 10, -5)
        ' The extract t.EMP was open before n.PNG, but the EMP written for n.PNG must not contain
        ' its point PF01.
        Assert.DoesNotContain("PF01", File.ReadAllText(Dato("n.EMP")))
    End Sub

    <Fact>
    Public Sub SenzaArgomentoIlMosaicoDiMappeTXT()
        Casa = Prepara()
        Directory.CreateDirectory(Path.Combine(Casa, "OK_GEO", "risorse"))
        Dim Mappa = Path.Combine(Radice(), "tests", "OK_Geo.Tests", "dati", "011", "t.PNG"), Larga = Path.Combine(Casa, "w.PNG")
        Using Immagine As New Drawing.Bitmap(1000, 40)
            Immagine.Save(Larga, Drawing.Imaging.ImageFormat.Png)
        End Using
        ' MAPPE.TXT lists north, east, scale and file. The 1000×40 px picture sits at N 5000300, E
        ' 1500000 at 1 m per pixel; t.PNG sits at N 5000400, E 1501000 at 0.5.
        File.WriteAllText(Path.Combine(Casa, "OK_GEO", "risorse", "MAPPE.TXT"), "6|INQUADRAMENTO|5000300|1500000|1|" & Larga & "|" & vbCrLf & "6|INQUADRAMENTO|5000400|1501000|0.5|" & Mappa & "|" & vbCrLf)
        Dim Vecchia = Global.OK_GeoVisualizza.My.MyProject.Forms.m_Form1
        If Vecchia IsNot Nothing AndAlso Not Vecchia.IsDisposed Then Vecchia.Dispose()
        Dim F = Global.OK_GeoVisualizza.My.MyProject.Forms.Form1
        Mostra(F)
        ' Both maps are loaded, and PF01 appears as well, so the EMP beside t.PNG is read too.
        Assert.Equal(2, ArchivioEntita.RasterTot)
        Assert.Equal(1501000, G.PNG(1).XPNG)
        Assert.Equal(0.5, G.PNG(1).ScalaPNG)
        Assert.Contains(ArchivioEntita.Punto.Take(ArchivioEntita.PuntoTot), Function(P) P.Nome = "PF01")
        ' Zoom Tutto, then zoom to the first map: the drawing (N 5000100..5000400) and the map
        ' (N 5000260..5000300), far wider than the window, fill its width, centred in its height.
        Evento(F, "OnKeyDown", New KeyEventArgs(Keys.NumPad5))
        ' CentroY minus half the window height in metres is the north at the window's middle. For
        ' the drawing (N 5000100 to 5000400) that is 5000250; for the first map, 40 px at 1 m
        ' below N 5000300 (N 5000260 to 5000300), it is 5000280.
        Assert.Equal(5000250, G.CentroY - F.PictureBox1.Height / G.Scala / 2, 3)
        Evento(F, "OnKeyDown", New KeyEventArgs(Keys.NumPad0))
        Assert.Equal(5000280, G.CentroY - F.PictureBox1.Height / G.Scala / 2, 3)
    End Sub

    <Fact>
    Public Sub ZoomEPanDaPulsantiMenuRotellaETasti()
        Dim F = Visualizza()
        Dim Scala = G.Scala, X = G.CentroX, Y = G.CentroY
        F.ToolStripButton1.PerformClick()
        ' ToolStripButton1 multiplies the scale by 1 + 1/FattoreDiZoom; after
        ' ZoomToolStripMenuItem2 and ToolStripButton3 the scale is back where it started.
        Assert.Equal(Scala * (1 + 1 / G.FattoreDiZoom), G.Scala, 6)
        F.ZoomToolStripMenuItem2.PerformClick()
        F.ToolStripButton3.PerformClick()
        Assert.Equal(Scala, G.Scala, 6)
        F.ToolStripButton5.PerformClick()
        Assert.True(G.CentroX < X)
        ' NumPad5 (Zoom Tutto) returns CentroX to the value recorded after Load, undoing the pan
        ' of ToolStripButton5.
        Evento(F, "OnKeyDown", New KeyEventArgs(Keys.NumPad5))
        Assert.Equal(X, G.CentroX, 6)
        Evento(F, "OnKeyDown", New KeyEventArgs(Keys.NumPad8))
        Assert.True(G.CentroY < Y)
        Evento(F.PictureBox1, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 10, 10, 120))
        Assert.True(G.Scala > Scala)
        Dim Prima = G.CentroX
        ' The first move, with no button, records where the pointer is. The second, with the
        ' middle button down, drags it 50 px to the right, so the view moves 50 / Scala metres and
        ' CentroX drops by that amount.
        Evento(F.PictureBox1, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 100, 100, 0))
        Evento(F.PictureBox1, "OnMouseMove", New MouseEventArgs(MouseButtons.Middle, 0, 150, 100, 0))
        Assert.Equal(Prima - 50 / G.Scala, G.CentroX, 3)
        Assert.StartsWith("E = ", F.ToolStripStatusLabel1.Text)
        ' The answer PF01 is used by ToolStripButton14, which centres the view on that point at E
        ' 1500250.
        Risposte.Enqueue("PF01")
        F.ToolStripButton14.PerformClick()
        Assert.Equal(1500250 - F.PictureBox1.Width / G.Scala / 2, G.CentroX, 3)
        F.ToolStripButton19.PerformClick()
        Assert.Equal(1500000, ConfiguraGrafica.Limitex1)
        ' ToolStripButton19 sets the limits to the map's extent: E 1500000 plus 300 px at 1 m.
        Assert.Equal(1500300, ConfiguraGrafica.Limitex2)
    End Sub

    <Fact>
    Public Sub IPulsantiDeiLivelliAccendonoESpengono()
        Dim F = Visualizza()
        Configura.PuntiSiNo = 1
        ' Each of the nine buttons flips one switch. The ±1 switches change sign,
        ' MostraNomeProposta alternates between 0 and 1 (hence 1 - Prima(7)), and PuntiSiNo goes
        ' from 1 to -1.
        Dim Prima = {G.MappaSino, G.EstrattoSiNo, G.MisurateSiNo, G.PropostaSiNo, G.AntiAliasing, G.ContornoMappa, G.IngombroDisegno, G.MostraNomeProposta}
        For Each Pulsante In {F.ToolStripButton35, F.ToolStripButton36, F.ToolStripButton37, F.ToolStripButton38, F.ToolStripButton39, F.ToolStripButton41, F.ToolStripButton42, F.ToolStripButton22, F.ToolStripButton40}
            Pulsante.PerformClick()
        Next
        Assert.Equal(-1, Configura.PuntiSiNo)
        Assert.Equal({-Prima(0), -Prima(1), -Prima(2), -Prima(3), -Prima(4), -Prima(5), -Prima(6), 1 - Prima(7)},
                     {G.MappaSino, G.EstrattoSiNo, G.MisurateSiNo, G.PropostaSiNo, G.AntiAliasing, G.ContornoMappa, G.IngombroDisegno, G.MostraNomeProposta})
    End Sub

    <Fact>
    Public Sub DistanzaAreaEPuntoDaiClic()
        Dim F = Visualizza()
        F.DistanzaToolStripMenuItem1.PerformClick()
        Clic(F, 1500100, 5000100)
        Clic(F, 1500200, 5000200)
        ' Distance from (1500100, 5000100) to (1500200, 5000200): √(100² + 100²) = 141.421. It is
        ' also appended to DISTANZE.txt.
        Assert.Contains("Distanza = 141.421", Messaggi.Single())
        Assert.Contains("Distanza = 141.421", Temp("DISTANZE.txt"))
        F.ElencoDistanzeToolStripMenuItem.PerformClick()
        NotepadApreFileCheEsistono(1)
        Messaggi.Clear()
        F.ToolStripMenuItem24.PerformClick()
        ' A 100 × 100 m square closed by clicking its first vertex again gives an area of 10000.
        Dim Xs() As Double = {1500100, 1500200, 1500200, 1500100, 1500100}, Ys() As Double = {5000100, 5000100, 5000200, 5000200, 5000100}
        For i As Integer = 0 To 4
            Clic(F, Xs(i), Ys(i))
        Next
        Assert.Equal({"10000"}, Messaggi)
        F.InterrompiComandoToolStripMenuItem.PerformClick()
        ' Set before the command, so that any Yes/No question it asks is answered Yes.
        RispostaMessaggio = DialogResult.Yes
        F.PuntoToolStripMenuItem2.PerformClick()
        Clic(F, 1500250, 5000150)
        ' info_punto.TXT writes north before east, with four decimals.
        Assert.Equal("Nome|Nord|Est|" & vbCrLf & "PF01|5000150.0000|1500250.0000|", Temp("info_punto.TXT"))
    End Sub

    <Fact>
    Public Sub ElenchiDiAreeMisuratePuntiEVerifiche()
        Dim F = Visualizza()
        F.ToolStripMenuItem25.PerformClick()
        ' INFO.TXT is rewritten by each list: first the parcel and its area (12, 10000), then the
        ' AREE rows.
        Assert.StartsWith("12" & vbTab & vbTab & "10000" & vbCrLf, Temp("INFO.TXT"))
        F.AreeToolStripMenuItem1.PerformClick()
        Assert.StartsWith("6" & vbTab & "PARTICELLA" & vbTab & "F" & vbTab & "1" & vbTab & "A" & vbTab & "M=12      " & vbTab & "SG=10000  " & vbTab & "0" & vbTab & "M", Temp("INFO.TXT"))
        ' A measurement from PF011, a name that is not a point of the extract, is inserted before
        ' the SCHEMA row. The list for PF01 must not include it: the mean is over the 2
        ' measurements of t.EMP.
        File.WriteAllText(Dato("t.EMP"), Replace(File.ReadAllText(Dato("t.EMP")), "6|SCHEMA", "6|DISTANZA|PF011|3|50.00|0|0|" & vbCrLf & "6|SCHEMA"))
        F.ApriFile(Dato("t.EMP"))
        F.MisurateDaUnPFToolStripMenuItem.PerformClick()
        Clic(F, 1500250, 5000150)
        Assert.Contains("Media = 100.020 2", Temp("INFO.TXT"))
        Assert.DoesNotContain("PF011", Temp("INFO.TXT"))
        F.ElencoPuntiToolStripMenuItem.PerformClick()
        Assert.Contains("PF01" & vbTab & "5000150" & vbTab & "1500250", Temp("INFO_ElencoPunti.TXT"))
        F.PuntiViciniToolStripMenuItem.PerformClick()
        Assert.StartsWith("Ricerca Punti Vicini", Temp("INFO.TXT"))
        F.ParticelleAdiacentiToolStripMenuItem.PerformClick()
        Assert.Contains("Errori: 0", Temp("INFO.TXT"))
        F.VerificaStrutturaEstrattoToolStripMenuItem.PerformClick()
        Assert.Contains("Contorni: 1", Temp("INFO.TXT"))
        Assert.Contains("Errori: 0", Temp("INFO.TXT"))
        ' Seven launches, one for each list opened in this test, each with a file that exists.
        NotepadApreFileCheEsistono(7)
    End Sub

    ''' <summary>Notepad was started Volte times (the stand-in's log), each time with a file that exists.</summary>
    Private Sub NotepadApreFileCheEsistono(Volte As Integer)
        ' Each log line starts with "NOTEPAD.EXE " (12 characters), so Substring(12) is the path
        ' of the file.
        Dim Avvii = ProgrammiAvviati().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Where(Function(R) R.StartsWith("NOTEPAD.EXE "))
        Assert.Equal(Volte, Avvii.Count)
        Assert.All(Avvii, Sub(R) Assert.True(File.Exists(R.Substring(12)), R))
    End Sub

    <Fact>
    Public Sub VerificheTrovanoContorniApertiEVerticiMancanti()
        Dim F = Visualizza()
        ' Contour 7 runs 1-2-3 without returning to 1; contour 5 uses vertex 4, which has no 8
        ' row; point 9 at (0, 5) lies between 1 (0, 0) and 2 (0, 10).
        File.WriteAllText(Dato("v.EMP"), "6|ESTRATTO DI MAPPA|" & vbCrLf & "8|1|0|0|" & vbCrLf & "8|2|0|10|" & vbCrLf & "8|3|10|10|" & vbCrLf & "8|9|0|5|" & vbCrLf &
                          "7|3|1|2|3|NC|7|7|50|" & vbCrLf & "7|4|1|9|2|1|NC|8|8|0|" & vbCrLf & "7|2|3|4|NC|5|5|0|" & vbCrLf)
        F.ApriFile(Dato("v.EMP"))
        F.VerificaStrutturaEstrattoToolStripMenuItem.PerformClick()
        Assert.Contains("Contorno 7 non chiuso (1 ... 3)", Temp("INFO.TXT"))
        Assert.Contains("Contorno 5: vertice 4 non definito", Temp("INFO.TXT"))
        F.ParticelleAdiacentiToolStripMenuItem.PerformClick()
        Assert.Contains("Punto 9 sul lato 1-2 di 7 ma non vertice", Temp("INFO.TXT"))
    End Sub

    <Fact>
    Public Sub RigeneraCopiaInterrompiDesktopTrascinaETorna()
        Dim F = Visualizza()
        ' ToolStripButton15 (Rigenera) writes the added survey point to PuntiELinee.DXC and
        ' reloads it, and the point must not end up twice.
        ArchivioEntita.AggiungiPunto("500", 1500150, 5000150, 0, "Rilievo", "RILIEVO_**", "-1")
        F.ToolStripButton15.PerformClick()
        Assert.Equal("P|500,1500150.000,5000150.000,0.000,Rilievo" & vbCrLf, File.ReadAllText(Path.Combine(G.CartellaLavoro, "PuntiELinee.DXC")))
        Assert.Equal(1, ArchivioEntita.Punto.Take(ArchivioEntita.PuntoTot).Count(Function(P) P.Nome = "500"))
        F.SchermoToolStripMenuItem.PerformClick()
        Assert.Single(Directory.GetFiles(Path.Combine(Casa, "OK_GEO", "temp"), "Foto_*.PNG"))
        ' Schermo saves a Foto_*.PNG itself; GraficaRaster needs a module that is not installed.
        F.GraficaRasterToolStripMenuItem.PerformClick()
        Assert.Equal({"Il modulo OK_SalvaIstantanea.exe non è installato!"}, Messaggi)
        ArchivioEntita.Comando_Disegno = ArchivioEntita.Info_Area
        ' Escape and a right click each cancel a running command, setting Comando_Disegno back to
        ' 0.
        Evento(F, "OnKeyDown", New KeyEventArgs(Keys.Escape))
        Assert.Equal(0, ArchivioEntita.Comando_Disegno)
        ArchivioEntita.Comando_Disegno = ArchivioEntita.Info_Area
        Clic(F, 0, 0, MouseButtons.Right)
        Assert.Equal(0, ArchivioEntita.Comando_Disegno)
        F.ToolStripButton32.PerformClick()
        Assert.Contains("Exec=mono", File.ReadAllText(Path.Combine(Casa, "Desktop", "Anteprima Grafica.desktop")))
        ' Dropping a PDF on the form converts it just as ApriFile does: m.DAT appears.
        Evento(F, "OnDragDrop", New DragEventArgs(New DataObject(DataFormats.FileDrop, {Dato("m.PDF")}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
        Assert.True(File.Exists(Dato("m.DAT")))
        Messaggi.Clear()
        ' ToolStripMenuItem3 closes the form and names OK_GeoMappa.EXE as the module to start.
        F.ToolStripMenuItem3.PerformClick()
        Assert.True(F.IsDisposed)
        Assert.Equal("OK_GeoMappa.EXE", OK_Geo.ModuloDaAttivare)
    End Sub

    Private Function Punti() As IEnumerable(Of ArchivioEntita.A_Punto)
        Return ArchivioEntita.Punto.Take(ArchivioEntita.PuntoTot)
    End Function

    <Fact>
    Public Sub InserisciPuntoAnnullaRipristinaESalvaEMP()
        Dim F = Visualizza()
        F.DisegnaPuntoToolStripMenuItem.PerformClick()
        Clic(F, 1500150, 5000150)
        ' The scale after Clic (20) must survive each undo.
        Dim Scala = G.Scala
        ' Back to the extract as opened, and no further, at the same scale.
        For Each Volta In {1, 2}
            F.AnnullaToolStripMenuItem.PerformClick()
            Assert.Equal(File.ReadAllText(Path.Combine(Radice(), "tests", "OK_Geo.Tests", "dati", "011", "t.EMP")), Pregeo.LibrettoSplit.Estratto)
            Assert.Equal(Scala, G.Scala)
        Next
        ' Rigenera after Annulla keeps the proposal apart from the extract.
        F.ToolStripButton15.PerformClick()
        Assert.DoesNotContain(Punti(), Function(P) P.Nome.EndsWith("=(A)"))
        ' ToolStripMenuItem21 brings back the undone point (it restores the point again at 592).
        ' The point command is still active, so the click adds a second point, and both are
        ' already in t.EMP with the INQUADRAMENTO row kept last.
        F.ToolStripMenuItem21.PerformClick()
        Clic(F, 1500160, 5000150)
        Dim Salvato = File.ReadAllText(Dato("t.EMP"))
        Assert.Contains("|5000150.000|1500150.000|" & vbCrLf, Salvato)
        Assert.Contains("|5000150.000|1500160.000|" & vbCrLf, Salvato)
        Assert.EndsWith("6|INQUADRAMENTO|5000300|1500000|1|0|0|0|" & vbCrLf, Salvato)
        F.AnnullaToolStripMenuItem.PerformClick()
        Assert.DoesNotContain("|1500160.000|", Pregeo.LibrettoSplit.Estratto)
        F.ToolStripMenuItem21.PerformClick()
        Assert.Contains("|1500160.000|", Pregeo.LibrettoSplit.Estratto)
        F.AnnullaToolStripMenuItem.PerformClick()
        ' After undoing the second point, saving writes the extract without it, while the first
        ' point stays with the code ESTRATTO_%%.
        F.SalvaModificheToolStripMenuItem.PerformClick()
        Assert.DoesNotContain("|1500160.000|", File.ReadAllText(Dato("t.EMP")))
        Assert.Contains(Punti(), Function(P) P.X1 = 1500150 And P.Codice = "ESTRATTO_%%")
        ' Opened by its PNG, the extract's changes confirmed at closing go to the EMP beside it.
        F.ApriFile(Dato("t.PNG"))
        F.DisegnaPuntoToolStripMenuItem.PerformClick()
        RispostaMessaggio = DialogResult.Yes
        F.Close()
        Assert.Equal(File.ReadAllBytes(Path.Combine(Radice(), "tests", "OK_Geo.Tests", "dati", "011", "t.PNG")), File.ReadAllBytes(Dato("t.PNG")))
    End Sub

    <Fact>
    Public Sub VettorizzaParticellaDaUnNome()
        Dim F = Visualizza()
        ' The fourth click returns to the first vertex and closes the triangle. Its area is 100 ×
        ' 50 / 2 = 2500, and it is saved as contour 4 (three vertices plus the closure) with the
        ' name 99 typed into Form3.
        F.DisegnaContornoToolStripMenuItem.PerformClick()
        Clic(F, 1500100, 5000100)
        Clic(F, 1500200, 5000100)
        Clic(F, 1500150, 5000050)
        Clic(F, 1500100, 5000100)
        Dim Nome = Global.OK_GeoVisualizza.My.MyProject.Forms.Form3
        Nome.TextBox1.Text = "99"
        Nome.Button1.PerformClick()
        F.SalvaModificheToolStripMenuItem.PerformClick()
        Assert.Matches("7\|4\|1\|2\|[0-9]+%\|1\|NC\|99\|99\|2500\|", File.ReadAllText(Dato("t.EMP")))
        ' Redrawn at the same scale, the proposal's ring (colour A) is not a parcel of the extract.
        Assert.Equal(20, G.Scala)
        Assert.DoesNotContain(Punti(), Function(P) P.Nome.EndsWith("=(A)"))
    End Sub

    <Fact>
    Public Sub PuntoSuContornoSpostaEdEliminaPuntoEstratto()
        Dim F = Visualizza()
        ' The square runs from 1% at (0, 0) to 3% at (10, 10), with rows listing north then east;
        ' 11% at (20, 20) belongs to no contour, and the map is at scale 1.
        File.WriteAllText(Dato("p.EMP"), "6|ESTRATTO DI MAPPA|" & vbCrLf & "8|1%|0|0|" & vbCrLf & "8|2%|0|10|" & vbCrLf & "8|3%|10|10|" & vbCrLf & "8|4%|10|0|" & vbCrLf &
                          "8|11%|20|20|" & vbCrLf & "7|5|1%|2%|3%|4%|1%|NC|5|5|100|" & vbCrLf & "6|INQUADRAMENTO|30|0|1|0|0|0|" & vbCrLf)
        F.ApriFile(Dato("p.EMP"))
        F.ToolStripMenuItem19.PerformClick()
        ' Picking 1% and 2% and then a point between them (E 5, N 0) inserts 12% into the contour
        ' after 1%, so it grows from 5 to 6 entries.
        Clic(F, 0, 0)
        Clic(F, 10, 0)
        Clic(F, 5, 0)
        Assert.Contains("8|12%|0.000|5.000|", Pregeo.LibrettoSplit.Estratto)
        Assert.Contains("7|6|1%|12%|2%|3%|4%|1%|NC|5|5|100|", Pregeo.LibrettoSplit.Estratto)
        F.ToolStripButton15.PerformClick()
        F.InterrompiComandoToolStripMenuItem.PerformClick()
        ' ToolStripMenuItem20 moves 1% from (0, 0) to E -1, N -2, stored as "-2.000|-1.000" (north
        ' first); 11% is untouched.
        F.ToolStripMenuItem20.PerformClick()
        Clic(F, 0, 0)
        Clic(F, -1, -2)
        Assert.Contains("8|1%|-2.000|-1.000|", Pregeo.LibrettoSplit.Estratto)
        Assert.Contains("8|11%|20|20|", Pregeo.LibrettoSplit.Estratto)
        F.ToolStripButton15.PerformClick()
        F.InterrompiComandoToolStripMenuItem.PerformClick()
        RispostaMessaggio = DialogResult.Yes
        ' With Yes answered, ToolStripMenuItem23 deletes 4% (N 10, E 0), and the contour closes
        ' without it.
        F.ToolStripMenuItem23.PerformClick()
        Clic(F, 0, 10)
        Assert.DoesNotContain("|4%|", Pregeo.LibrettoSplit.Estratto)
        Assert.Contains("7|5|1%|12%|2%|3%|1%|NC|5|5|100|", Pregeo.LibrettoSplit.Estratto)
    End Sub

    <Fact>
    Public Sub CostruzioniDiPuntiDalMenuPunto()
        Dim F = Visualizza()
        RispostaFinestra = DialogResult.OK
        ' New points are named from NuovoNomePunto, which goes up by Incrementa each time: 100,
        ' 101 and so on, reaching 105 after the five points below.
        Configura.NuovoNomePunto = "100" : Configura.Incrementa = 1 : Configura.Z = 99
        F.LiberoToolStripMenuItem.PerformClick()
        Clic(F, 1500130, 5000170)
        Assert.Equal("100", Punti().Last().Nome)
        F.MedioToolStripMenuItem.PerformClick()
        Clic(F, 1500100, 5000100)
        Clic(F, 1500200, 5000200)
        Assert.Equal("101", Punti().Last().Nome)
        F.PiedeToolStripMenuItem.PerformClick()
        Clic(F, 1500100, 5000100)
        Clic(F, 1500200, 5000100)
        Clic(F, 1500250, 5000150)
        ' The foot of the perpendicular from (1500250, 5000150) onto the line N 5000100 is
        ' (1500250, 5000100).
        Assert.Equal({1500250.0, 5000100.0}, {Punti().Last().X1, Punti().Last().Y1})
        ' Squadro takes 50 m along the line from its first point and 10 m to its right. Going
        ' east, right is south, so the result is E 1500150, N 5000090, with Z 0.
        Risposte.Enqueue("50") : Risposte.Enqueue("10")
        F.SquadroToolStripMenuItem.PerformClick()
        Clic(F, 1500100, 5000100)
        Clic(F, 1500200, 5000100)
        Assert.Equal({1500150.0, 5000090.0, 0.0}, {Math.Round(Punti().Last().X1, 6), Math.Round(Punti().Last().Y1, 6), Punti().Last().Z1})
        Risposte.Enqueue("30")
        F.PuntoAllineatoToolStripMenuItem1.PerformClick()
        Clic(F, 1500100, 5000100)
        Clic(F, 1500100, 5000200)
        ' The aligned point is 30 m from the first click toward the second (northward): N 5000130.
        Assert.Equal({"104", "1500100", "5000130"}, {Punti().Last().Nome, CStr(Math.Round(Punti().Last().X1, 6)), CStr(Math.Round(Punti().Last().Y1, 6))})
        Assert.Equal("105", Configura.NuovoNomePunto)
    End Sub

    <Fact>
    Public Sub DistanzaRinominaSpostaEdEliminaPunti()
        Dim F = Visualizza()
        RispostaFinestra = DialogResult.OK
        For Each P In {"100", "101", "102"}
            ' Points 100, 101 and 102 sit at E 1500140, 1500141 and 1500142, all at N 5000140.
            ArchivioEntita.AggiungiPunto(P, 1500140 + Val(P) - 100, 5000140, 0, "", "RILIEVO_**", "-1")
        Next
        Risposte.Enqueue("20")
        F.PuntoDistanzaToolStripMenuItem.PerformClick()
        Clic(F, 1500100, 5000100)
        Clic(F, 1500140, 5000140)
        ' Point 100 is moved to 20 m from the first point along the 45° line joining them, so each
        ' coordinate grows by 20/√2 ≈ 14.142.
        Assert.Equal(1500100 + 20 / Math.Sqrt(2), Punti().First(Function(P) P.Nome = "100").X1, 6)
        F.InterrompiComandoToolStripMenuItem.PerformClick()
        Configura.NuovoNomePunto = "200"
        ' ToolStripMenuItem2 renames the clicked point (101) to the current NuovoNomePunto, 200.
        F.ToolStripMenuItem2.PerformClick()
        Clic(F, 1500141, 5000140)
        Assert.Contains(Punti(), Function(P) P.Nome = "200" And P.X1 = 1500141)
        F.SpostaToolStripMenuItem.PerformClick()
        Clic(F, 1500142, 5000140)
        Clic(F, 1500160, 5000160)
        Assert.Contains(Punti(), Function(P) P.Nome = "102" And P.X1 = 1500160)
        ' Point 1 moved away, a free point goes where it was.
        Clic(F, 1500100, 5000100)
        Clic(F, 1500110, 5000110)
        F.LiberoToolStripMenuItem.PerformClick()
        Clic(F, 1500100, 5000100)
        Assert.Contains(Punti(), Function(P) P.X1 = 1500100 And P.Y1 = 5000100)
        F.SingoloToolStripMenuItem.PerformClick()
        Clic(F, 1500141, 5000140)
        ' Deleted points keep their slot, with the code KILL.
        Assert.Equal("KILL", Punti().First(Function(P) P.Nome = "200").Codice)
        Risposte.Enqueue("100") : Risposte.Enqueue("102")
        ' DalAl reads the first and last names from Risposte and deletes 100 to 102, leaving point
        ' 1 as a survey point.
        F.DalAlToolStripMenuItem.PerformClick()
        Assert.Equal("KILL", Punti().First(Function(P) P.Nome = "102").Codice)
        Assert.Equal("RILIEVO_**", Punti().First(Function(P) P.Nome = "1").Codice)
    End Sub

    <Fact>
    Public Sub GeoreferenziazioneDelRaster()
        Dim F = Visualizza()
        F.SelezionaCorniceToolStripMenuItem.PerformClick()
        ' The click inside the raster selects raster 0.
        Clic(F, 1500010, 5000290)
        Assert.Equal(0, G.RasterSelezionato)
        F.ComandoTAG = "SPOSTARASTER2P" : F.EseguiComandoTAG()
        Clic(F, 1500100, 5000100)
        ' SPOSTARASTER2P shifts the raster by the vector between the two clicks, (+10, +5), moving
        ' its corner to E 1500010, N 5000305.
        Clic(F, 1500110, 5000105)
        Assert.Equal({1500010.0, 5000305.0}, {G.PNG(0).XPNG, G.PNG(0).YPNG})
        Risposte.Enqueue("200")
        F.ComandoTAG = "SCALA_GRAFICA2" : F.EseguiComandoTAG()
        Clic(F, 1500010, 5000305)
        ' Two clicks 100 m apart, with 200 given as their true distance, make the scale 200 / 100
        ' = 2.
        Clic(F, 1500110, 5000305)
        Assert.Equal(2, G.PNG(0).ScalaPNG, 6)
        ' North and then east are answered for the clicked corner, which moves the raster there
        ' and rewrites the last row of its EMP.
        Risposte.Enqueue("5000400") : Risposte.Enqueue("1500000")
        F.ComandoTAG = "INFOPUNTO1" : F.EseguiComandoTAG()
        Clic(F, 1500010, 5000305)
        Assert.Equal({1500000.0, 5000400.0}, {G.PNG(0).XPNG, G.PNG(0).YPNG})
        Assert.EndsWith("6|INQUADRAMENTO|5000400|1500000|2|0|0|0|" & vbCrLf, G.PNG(0).EMP)
        F.ComandoTAG = "CORNICE2" : F.EseguiComandoTAG()
        Clic(F, 1500020, 5000380)
        Clic(F, 1500578, 5000000)
        ' At scale 2 from corner E 1500000, N 5000400, the click (1500020, 5000380) falls on pixel
        ' (10, 10), and (1500578, 5000000) on (289, 200): 578 / 2 and 400 / 2.
        Assert.Equal({10, 10, 289, 200}, {G.PNG(0).CorniceW, G.PNG(0).CorniceN, G.PNG(0).CorniceE, G.PNG(0).CorniceS})
        ' SalvaRaster writes the selected raster into MAPPE.TXT with its new north, east and
        ' scale.
        Module2.SalvaRaster()
        Assert.Equal("6|INQUADRAMENTO|5000400|1500000|2|" & G.PNG(0).PNGNome & "|" & vbCrLf, File.ReadAllText(Path.Combine(Casa, "OK_GEO", "risorse", "MAPPE.TXT")))
    End Sub

    <Fact>
    Public Sub StrumentiDeiPixel()
        Dim F = Visualizza()
        ' Each pixel command works on the selected raster, so the selection is set again before
        ' each one.
        G.RasterSelezionato = 0
        F.ComandoTAG = "COLORAPIXEL" : F.EseguiComandoTAG()
        ' At 1 m per pixel from E 1500000, N 5000300, the point (1500050.5, 5000249.5) lies in
        ' pixel (50, 50). The second click is off to the east, outside the picture.
        Clic(F, 1500050.5, 5000249.5)
        Clic(F, 1500300.2, 5000249.5)
        Assert.Equal(Drawing.Color.Black.ToArgb(), G.PNG(0).PNGImmagine.GetPixel(50, 50).ToArgb())
        G.RasterSelezionato = 0
        F.ComandoTAG = "ELIMINAPIXEL" : F.EseguiComandoTAG()
        Clic(F, 1500060.5, 5000249.5)
        Clic(F, 1500300.2, 5000249.5)
        ' Pixel (60, 50) is left fully transparent.
        Assert.Equal(0, G.PNG(0).PNGImmagine.GetPixel(60, 50).A)
        G.RasterSelezionato = 0
        F.ComandoTAG = "MOSTRACOLOREPIXEL" : F.EseguiComandoTAG()
        Clic(F, 1500050.5, 5000249.5)
        Clic(F, 1500050.5, 5000349.5)
        Assert.Equal({"Color [A=255, R=0, G=0, B=0]"}, Messaggi)
        G.RasterSelezionato = 0
        F.ComandoTAG = "SELEZIONAPIXEL" : F.EseguiComandoTAG()
        Clic(F, 1500010, 5000290)
        Clic(F, 1500020, 5000280)
        Assert.Equal(1, ArchivioEntita.SelezionaPixelSiNo)
        Module1.ColoraMappa()
        ' After the selection, ColoraMappa turns the pixel painted black earlier red.
        Assert.Equal(Drawing.Color.Red.ToArgb(), G.PNG(0).PNGImmagine.GetPixel(50, 50).ToArgb())
        F.ToolStripButton3.PerformClick()
    End Sub

    <Fact>
    Public Sub ConfiguraSalvaERileggeIParametri()
        Dim F = Visualizza(False)
        F.CongelaScongelaToolStripMenuItem.PerformClick()
        Dim Finestra = Global.OK_GeoVisualizza.My.MyProject.Forms.Form10
        Finestra.Caselle(0).Checked = False
        ' The first check box is cleared, field 5 is set to 14 and field 1 to 300. Button1 writes
        ' them to GeoVisualizza1.TXT as value_NAME rows, and PUNTISINO comes first.
        Finestra.Testi(5).Text = "14"
        Finestra.Testi(1).Text = "300"
        Finestra.Button1.PerformClick()
        Dim Parametri = File.ReadAllText(Path.Combine(Casa, "OK_GEO", "risorse", "GeoVisualizza1.TXT"))
        Assert.StartsWith("-1_PUNTISINO" & vbCrLf, Parametri)
        Assert.Contains(vbCrLf & "300_NOMENUOVOPUNTO" & vbCrLf, Parametri)
        Assert.Contains(vbCrLf & "14_HFONT" & vbCrLf, Parametri)
        ' The values are changed before CaricaGeo, so the asserts below prove they were read back
        ' from the file.
        ConfiguraGrafica.AltezzaFont = 10 : Configura.PuntiSiNo = 1 : Configura.NuovoNomePunto = "1"
        Module4.CaricaGeo()
        Assert.Equal({14, -1}, {ConfiguraGrafica.AltezzaFont, Configura.PuntiSiNo})
        Assert.Equal("300", Configura.NuovoNomePunto)
    End Sub

    <Fact>
    Public Sub SalvaVeloceERiapriTGFConIPuntiDelRilievo()
        Dim F = Visualizza()
        ArchivioEntita.AggiungiPunto("500", 1500150, 5000160, 1, "Rilievo", "RILIEVO_**", "-1")
        ' The quick save writes t.TGF beside the extract and puts its path first in Riapri.TXT.
        F.ToolStripMenuItem14.PerformClick()
        Assert.True(File.Exists(Dato("t.TGF")))
        Assert.StartsWith(Dato("t.TGF") & vbCrLf, File.ReadAllText(Path.Combine(Casa, "OK_GEO", "risorse", "Riapri.TXT")))
        Dim Prima = G.CartellaLavoro
        ' With the answer 1, ToolStripMenuItem5 reopens that job in a new working folder, bringing
        ' back the map and point 500 with its height and description.
        Risposte.Enqueue("1")
        F.ToolStripMenuItem5.PerformClick()
        Assert.NotEqual(Prima, G.CartellaLavoro)
        Assert.True(File.Exists(Path.Combine(G.CartellaLavoro, "t.PNG")))
        Assert.Equal(1, ArchivioEntita.RasterTot)
        Assert.Contains(Punti(), Function(P) P.Nome = "500" And P.Z1 = 1 And P.Descrizione = "Rilievo")
    End Sub

    <Fact>
    Public Sub SalvaConNomeApriLavoroNuovoLavoroEChiudi()
        Dim F = Visualizza()
        FileScelti.Enqueue(Dato("j.TGF"))
        F.ToolStripMenuItem1.PerformClick()
        Assert.True(File.Exists(Dato("j.TGF")))
        FileScelti.Enqueue(Dato("j.TGF"))
        ' Opening j.TGF unpacks it to OK_GEO/lavori/j, with t.EMP and NomeDelFile.TXT holding the
        ' job's path.
        F.ToolStripMenuItem22.PerformClick()
        Assert.Equal(Path.Combine(Casa, "OK_GEO", "lavori", "j"), Path.GetFullPath(G.CartellaLavoro))
        Assert.True(File.Exists(Path.Combine(G.CartellaLavoro, "t.EMP")))
        Assert.Equal(Dato("j.TGF"), File.ReadAllText(Path.Combine(G.CartellaLavoro, "NomeDelFile.TXT")))
        ' An empty TGF opens as a new job: a message and an empty folder named after the file.
        File.WriteAllText(Dato("e.TGF"), "")
        FileScelti.Enqueue(Dato("e.TGF"))
        F.ToolStripMenuItem22.PerformClick()
        Assert.Contains("Nuovo Lavoro!", Messaggi)
        Assert.True(Directory.Exists(Path.Combine(Casa, "OK_GEO", "lavori", "e")))
        NomeDelFileJ(F)
    End Sub

    Private Sub NomeDelFileJ(F As Form1)
        ' Closing with NomeDelFile set to j.TGF leaves j.TGK beside it and disposes the form.
        G.NomeDelFile = Dato("j.TGF")
        F.ChiudiToolStripMenuItem.PerformClick()
        Assert.True(File.Exists(Dato("j.TGK")))
        Assert.True(F.IsDisposed)
    End Sub

    <Fact>
    Public Sub EsportaDXFPassaLeMappeAPlanimetrie2DXF()
        Dim F = Visualizza()
        ' Exporting into the working folder is refused with a single message.
        FileScelti.Enqueue(Path.Combine(Path.GetFullPath(G.CartellaLavoro), "x.DXF"))
        F.ToolStripMenuItem15.PerformClick()
        Assert.Equal({"Cartella Riservata!" & vbCrLf & vbCrLf & "Operazione non Autorizzata!"}, Messaggi)
        Directory.CreateDirectory(Dato("dxf"))
        FileScelti.Enqueue(Path.Combine(Dato("dxf"), "x.DXF"))
        ' Exporting into d/dxf copies t.EMP and writes MAPPE.TXT; starting the converter then
        ' throws the asserted Win32Exception.
        Dim Errore = Assert.Throws(Of ComponentModel.Win32Exception)(Sub() F.ToolStripMenuItem15.PerformClick())
        Assert.True(File.Exists(Path.Combine(Dato("dxf"), "t.EMP")))
        Dim Elenco = "6|INQUADRAMENTO|5000300|1500000|1|" & Path.GetFullPath(Path.Combine(Dato("dxf"), "t.PNG")) & "|" & vbCrLf
        ' Backslashes are turned into slashes so the path compares whatever separator was written.
        Assert.Equal(Elenco, Replace(File.ReadAllText(Path.Combine(Casa, "OK_GEO", "risorse", "MAPPE.TXT")), "\", "/"))
    End Sub

    <Fact>
    Public Sub ImportaMappePNGSenzaEMPeTIF()
        Dim F = Visualizza(False)
        Using Immagine As New Drawing.Bitmap(40, 20, Drawing.Imaging.PixelFormat.Format24bppRgb)
            Immagine.Save(Dato("n.PNG"), Drawing.Imaging.ImageFormat.Png)
            Immagine.Save(Dato("s.TIF"), Drawing.Imaging.ImageFormat.Tiff)
        End Using
        FileScelti.Enqueue(Dato("n.PNG"))
        F.ToolStripMenuItem7.PerformClick()
        Assert.Equal(1, ArchivioEntita.RasterTot)
        ' DecoMappa's reading of a picture without grid marks: 2000 * 2.54 cm per inch at 96 dpi.
        Assert.Equal({0.0, 10.583, 0.529}, {G.PNG(0).XPNG, G.PNG(0).YPNG, G.PNG(0).ScalaPNG})
        ' The PNG with no EMP gets an n.EMP written beside its copy in the working folder.
        Assert.True(File.Exists(Path.Combine(G.CartellaLavoro, "n.EMP")))
        ' A PDF needs OK_OGM, which is not installed: the user is told, and the other files come in.
        FileScelti.Enqueue("""" & Dato("m.PDF") & """ """ & Dato("s.TIF") & """")
        F.ToolStripMenuItem7.PerformClick()
        Assert.Contains("Il modulo OK_OGM.exe non è installato!", Messaggi)
        Assert.Equal(2, ArchivioEntita.RasterTot)
        Assert.EndsWith("s.TIF", G.PNG(1).PNGNome)
        Assert.Equal(40, G.PNG(1).PNGImmagine.Width)
    End Sub

    <Fact>
    Public Sub ImportaPuntiDaFileEDaAppunti()
        Dim F = Visualizza()
        ' Prova writes a header and one row to p.csv, queues it as the chosen file and runs the
        ' menu item. Each format must still give X east, Y north, Z and description as asserted
        ' below.
        Dim Prova = Sub(Voce As ToolStripMenuItem, Riga As String)
                        File.WriteAllText(Dato("p.csv"), "Nome;Nord;Est" & vbCrLf & Riga & vbCrLf)
                        FileScelti.Enqueue(Dato("p.csv"))
                        Voce.PerformClick()
                    End Sub
        ' North first, separated by semicolons, with decimal commas.
        Prova(F.NEQDCSVToolStripMenuItem, "P1;5000010,5;1500020,25;12,3;Spigolo")
        Prova(F.ENQDCSVToolStripMenuItem, "P2,1500030,5000040,1,Palo")
        Prova(F.DaCopiaInFileDioptraToolStripMenuItem, "P3  5000050  1500060  2")
        Prova(F.CSVDiThoposToolStripMenuItem, "P4;1500070;5000080;3;Muro")
        ' The clipboard row is tab-separated, east first.
        Clipboard.SetText("P5" & vbTab & "1500090" & vbTab & "5000095" & vbTab & "4")
        F.IncollaDaListaThoposToolStripMenuItem.PerformClick()
        Dim Letti = Punti().Where(Function(P) P.Nome.StartsWith("P") And P.Codice = "RILIEVO_**").Select(Function(P) P.Nome & " " & P.X1 & " " & P.Y1 & " " & P.Z1 & " " & P.Descrizione)
        Assert.Equal({"P1 1500020.25 5000010.5 12.3 Spigolo", "P2 1500030 5000040 1 Palo", "P3 1500060 5000050 2 ", "P4 1500070 5000080 3 Muro", "P5 1500090 5000095 4 "}, Letti)
    End Sub

    <Fact>
    Public Sub GeoreferenziaEliminaCartiglioEArchivioASEDM()
        Dim F = Visualizza(False)
        Dim Asedm = Path.Combine(Casa, "OK_GEO", "ASEDM", "RM")
        Directory.CreateDirectory(Asedm)
        ' Four crosses 100 px apart, at pixels (100, 100) to (200, 200), are drawn on a copy of
        ' t.PNG in the ASEDM/RM folder.
        Using Mappa As New Drawing.Bitmap(Dato("t.PNG")), Disegno = Drawing.Graphics.FromImage(Mappa)
            For Each Segno In {New Drawing.Point(100, 100), New Drawing.Point(200, 100), New Drawing.Point(100, 200), New Drawing.Point(200, 200)}
                Disegno.DrawLine(Drawing.Pens.Black, Segno.X - 10, Segno.Y, Segno.X + 10, Segno.Y)
                Disegno.DrawLine(Drawing.Pens.Black, Segno.X, Segno.Y - 10, Segno.X, Segno.Y + 10)
            Next
            Mappa.Save(Path.Combine(Asedm, "t.PNG"), Drawing.Imaging.ImageFormat.Png)
        End Using
        File.Copy(Dato("t.EMP"), Path.Combine(Asedm, "t.EMP"))
        F.ASEDMGraphicsToolStripMenuItem1.PerformClick()
        Assert.Equal(1, ArchivioEntita.RasterTot)
        ' The imported map is copied into the working folder.
        Assert.Equal(Path.GetFullPath(G.CartellaLavoro), Path.GetDirectoryName(Path.GetFullPath(G.PNG(0).PNGNome)))
        Risposte.Enqueue("0")
        ' With the answer 0, EliminaCartiglio sets all four frame margins to 10, writes t_SC.PNG
        ' and t_SC.EMP, and turns the MappaSinoSC layer on.
        F.EliminaCartiglioToolStripMenuItem1.PerformClick()
        Assert.Equal({10, 10, 10, 10}, {DecoMappa.CorX1, DecoMappa.CorY1, DecoMappa.CorX2, DecoMappa.CorY2})
        Assert.True(File.Exists(Path.Combine(G.CartellaLavoro, "t_SC.PNG")))
        Assert.True(File.Exists(Path.Combine(G.CartellaLavoro, "t_SC.EMP")))
        Assert.Equal(1, G.MappaSinoSC)
        F.GeoreferenziaTutteLeMappeToolStripMenuItem.PerformClick()
        Assert.Equal({-200.0, 400.0, 2.0}, {G.PNG(0).XPNG, G.PNG(0).YPNG, G.PNG(0).ScalaPNG})
        ' The expected row is built from the DecoMappa values, with commas replaced by dots so
        ' that the comparison does not depend on the culture's decimal separator.
        Dim Riga = "6|INQUADRAMENTO|" & Replace(DecoMappa.INORD.ToString, ",", ".") & "|" & Replace(DecoMappa.IEST.ToString, ",", ".") & "|" & Replace(DecoMappa.ScalaMappa.ToString, ",", ".") & "|0|0|0|" & vbCrLf
        Assert.EndsWith(Riga, File.ReadAllText(Path.Combine(G.CartellaLavoro, "t.EMP")))
    End Sub
End Class

End Namespace
