Imports OK_GeoVisualizza
Imports G = OK_GeoVisualizza.Module1

''' <summary>OK_GeoVisualizza (011). The jobs run on the program's own Form1 (the default instance
''' that its modules draw on), over t.EMP/t.PNG (a 100 m square parcel 12 with its misurate, survey
''' sketch and proposal, on a 300 px map of 1 m per pixel) copied from dati/011.</summary>
Public Class Parte011
    Private Casa As String

    ''' <summary>A fresh data folder, the test files in Casa/d, Form1 shown (its Load has run).</summary>
    Private Function Visualizza(Optional ConEstratto As Boolean = True) As Form1
        Casa = Prepara()
        If Directory.Exists(Path.Combine(Casa, "d")) Then Directory.Delete(Path.Combine(Casa, "d"), True)
        Directory.CreateDirectory(Path.Combine(Casa, "d"))
        For Each Origine In Directory.GetFiles(Path.Combine(Radice(), "tests", "OK_Geo.Tests", "dati", "011"))
            File.Copy(Origine, Path.Combine(Casa, "d", Path.GetFileName(Origine)))
        Next
        Dim Vecchia = Global.OK_GeoVisualizza.My.MyProject.Forms.m_Form1
        If Vecchia IsNot Nothing AndAlso Not Vecchia.IsDisposed Then Vecchia.Dispose()
        G.EstrattoSiNo = 1 : G.MisurateSiNo = 1 : G.MappaSino = 1 : G.PropostaSiNo = -1 : Configura.PuntiSiNo = 1
        Dim F = Global.OK_GeoVisualizza.My.MyProject.Forms.Form1
        Mostra(F)
        Messaggi.Clear()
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
        G.Scala = 20
        Dim Evento As New MouseEventArgs(Tasto, 1, CInt((X - G.CentroX) * G.Scala), CInt(-(Y - G.CentroY) * G.Scala), 0)
        GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(F.PictureBox1, {Evento})
    End Sub

    Private Sub Evento(Controllo As Control, Nome As String, Argomenti As EventArgs)
        GetType(Control).GetMethod(Nome, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Controllo, {Argomenti})
    End Sub

    <Fact>
    Public Sub RigaDiComandoApreLEstrattoNellaCartellaDiLavoro()
        Visualizza(False).Dispose()
        Dim Avvio As New ProcessStartInfo("mono", """" & Path.Combine(Radice(), "bin", "OK_GeoVisualizza.exe") & """ """ & Dato("t.EMP") & """") With {.UseShellExecute = False}
        Using Programma As Process = Process.Start(Avvio)
            Dim Copia As String = Nothing
            For Attesa As Integer = 1 To 300
                If Directory.Exists(Path.Combine(Casa, "OK_GEO", "LavoriAperti")) Then Copia = Directory.GetFiles(Path.Combine(Casa, "OK_GEO", "LavoriAperti"), "t.PNG", SearchOption.AllDirectories).FirstOrDefault()
                If Copia IsNot Nothing Or Programma.HasExited Then Exit For
                Threading.Thread.Sleep(100)
            Next
            Threading.Thread.Sleep(1000)
            Assert.False(Programma.HasExited)
            Programma.Kill()
            Assert.NotNull(Copia)
            Assert.Equal(File.ReadAllText(Dato("t.EMP")), File.ReadAllText(Path.ChangeExtension(Copia, "EMP")))
        End Using
    End Sub

    <Fact>
    Public Sub EstrattoSullaMappaConPropostaMisurateESchema()
        Dim F = Visualizza()
        Assert.Equal(1, ArchivioEntita.RasterTot)
        Assert.Equal(1500000, G.PNG(0).XPNG)
        Assert.Equal(5000300, G.PNG(0).YPNG)
        Assert.Equal(300, G.PNG(0).Base)
        Assert.Equal(2, G.NumeroMisurate)
        Assert.Equal(1, G.NumeroSchemA)
        Assert.True(G.NumeroLineeP >= 4)
        Dim Punti = ArchivioEntita.Punto.Take(ArchivioEntita.PuntoTot)
        Assert.Equal("ESTRATTO_PF", Punti.First(Function(P) P.Nome = "PF01").Codice)
        Assert.Equal(4, ArchivioEntita.Linea.Take(ArchivioEntita.LineaTot).Count(Function(L) L.Codice = "ESTRATTO_PA"))
        Assert.Equal(Dato("t.EMP"), F.Text)
    End Sub

    <Fact>
    Public Sub PDFDiPregeoDiventaLibrettoConLEstrattoDiPregeo()
        Dim F = Visualizza(False)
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
        End Using
        F.ApriFile(Dato("i.JPG"))
        Assert.True(File.Exists(Path.Combine(G.CartellaLavoro, "EX_JPG.PNG")))
        Assert.Equal(1, ArchivioEntita.RasterTot)
        Assert.Equal(40, G.PNG(0).Base)
        Assert.Equal(1, G.PNG(0).ScalaPNG)
    End Sub

    <Fact>
    Public Sub SenzaArgomentoIlMosaicoDiMappeTXT()
        Casa = Prepara()
        Directory.CreateDirectory(Path.Combine(Casa, "OK_GEO", "risorse"))
        Dim Mappa = Path.Combine(Radice(), "tests", "OK_Geo.Tests", "dati", "011", "t.PNG")
        File.WriteAllText(Path.Combine(Casa, "OK_GEO", "risorse", "MAPPE.TXT"), "6|INQUADRAMENTO|5000300|1500000|1|" & Mappa & "|" & vbCrLf & "6|INQUADRAMENTO|5000000|1500300|0.5|" & Mappa & "|" & vbCrLf)
        Dim Vecchia = Global.OK_GeoVisualizza.My.MyProject.Forms.m_Form1
        If Vecchia IsNot Nothing AndAlso Not Vecchia.IsDisposed Then Vecchia.Dispose()
        Mostra(Global.OK_GeoVisualizza.My.MyProject.Forms.Form1)
        Assert.Equal(2, ArchivioEntita.RasterTot)
        Assert.Equal(1500300, G.PNG(1).XPNG)
        Assert.Equal(0.5, G.PNG(1).ScalaPNG)
        Assert.Contains(ArchivioEntita.Punto.Take(ArchivioEntita.PuntoTot), Function(P) P.Nome = "PF01")
    End Sub

    <Fact>
    Public Sub ZoomEPanDaPulsantiMenuRotellaETasti()
        Dim F = Visualizza()
        Dim Scala = G.Scala, X = G.CentroX, Y = G.CentroY
        F.ToolStripButton1.PerformClick()
        Assert.Equal(Scala * (1 + 1 / G.FattoreDiZoom), G.Scala, 6)
        F.ZoomToolStripMenuItem2.PerformClick()
        F.ToolStripButton3.PerformClick()
        Assert.Equal(Scala, G.Scala, 6)
        F.ToolStripButton5.PerformClick()
        Assert.True(G.CentroX < X)
        Evento(F, "OnKeyDown", New KeyEventArgs(Keys.NumPad5))
        Assert.Equal(X, G.CentroX, 6)
        Evento(F, "OnKeyDown", New KeyEventArgs(Keys.NumPad8))
        Assert.True(G.CentroY < Y)
        Evento(F.PictureBox1, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 10, 10, 120))
        Assert.True(G.Scala > Scala)
        Dim Prima = G.CentroX
        Evento(F.PictureBox1, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 100, 100, 0))
        Evento(F.PictureBox1, "OnMouseMove", New MouseEventArgs(MouseButtons.Middle, 0, 150, 100, 0))
        Assert.Equal(Prima - 50 / G.Scala, G.CentroX, 3)
        Assert.StartsWith("E = ", F.ToolStripStatusLabel1.Text)
        Risposte.Enqueue("PF01")
        F.ToolStripButton14.PerformClick()
        Assert.Equal(1500250 - F.PictureBox1.Width / G.Scala / 2, G.CentroX, 3)
        F.ToolStripButton19.PerformClick()
        Assert.Equal(1500000, ConfiguraGrafica.Limitex1)
        Assert.Equal(1500300, ConfiguraGrafica.Limitex2)
    End Sub

    <Fact>
    Public Sub IPulsantiDeiLivelliAccendonoESpengono()
        Dim F = Visualizza()
        Configura.PuntiSiNo = 1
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
        Assert.Contains("Distanza = 141.421", Messaggi.Single())
        Assert.Contains("Distanza = 141.421", Temp("DISTANZE.txt"))
        F.ElencoDistanzeToolStripMenuItem.PerformClick()
        Assert.Contains("DISTANZE.txt", ProgrammiAvviati())
        Messaggi.Clear()
        F.ToolStripMenuItem24.PerformClick()
        Dim Xs() As Double = {1500100, 1500200, 1500200, 1500100, 1500100}, Ys() As Double = {5000100, 5000100, 5000200, 5000200, 5000100}
        For i As Integer = 0 To 4
            Clic(F, Xs(i), Ys(i))
        Next
        Assert.Equal({"10000"}, Messaggi)
        F.InterrompiComandoToolStripMenuItem.PerformClick()
        RispostaMessaggio = DialogResult.Yes
        F.PuntoToolStripMenuItem2.PerformClick()
        Clic(F, 1500250, 5000150)
        Assert.Equal("Nome|Nord|Est|" & vbCrLf & "PF01|5000150.0000|1500250.0000|", Temp("info_punto.TXT"))
    End Sub

    <Fact>
    Public Sub ElenchiDiAreeMisuratePuntiEVerifiche()
        Dim F = Visualizza()
        F.ToolStripMenuItem25.PerformClick()
        Assert.StartsWith("12" & vbTab & vbTab & "10000" & vbCrLf, Temp("INFO.TXT"))
        F.AreeToolStripMenuItem1.PerformClick()
        Assert.StartsWith("6" & vbTab & "PARTICELLA" & vbTab & "F" & vbTab & "1" & vbTab & "A" & vbTab & "M=12      " & vbTab & "SG=10000  " & vbTab & "0" & vbTab & "M", Temp("INFO.TXT"))
        F.MisurateDaUnPFToolStripMenuItem.PerformClick()
        Clic(F, 1500250, 5000150)
        Assert.Contains("Media = 100.020 2", Temp("INFO.TXT"))
        F.ElencoPuntiToolStripMenuItem.PerformClick()
        Assert.Contains("PF01" & vbTab & "5000150" & vbTab & "1500250", Temp("INFO_ElencoPunti.TXT"))
        F.PuntiViciniToolStripMenuItem.PerformClick()
        Assert.StartsWith("Ricerca Punti Vicini", Temp("INFO.TXT"))
        F.ParticelleAdiacentiToolStripMenuItem.PerformClick()
        Assert.Contains("Errori: 0", Temp("INFO.TXT"))
        F.VerificaStrutturaEstrattoToolStripMenuItem.PerformClick()
        Assert.Contains("Contorni: 1", Temp("INFO.TXT"))
        Assert.Contains("Errori: 0", Temp("INFO.TXT"))
        Assert.Contains("NOTEPAD.EXE", ProgrammiAvviati())
    End Sub

    <Fact>
    Public Sub VerificheTrovanoContorniApertiEVerticiMancanti()
        Dim F = Visualizza()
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
        ArchivioEntita.AggiungiPunto("500", 1500150, 5000150, 0, "Rilievo", "RILIEVO_**", "-1")
        F.ToolStripButton15.PerformClick()
        Assert.Equal("P|500,1500150.000,5000150.000,0.000,Rilievo" & vbCrLf, File.ReadAllText(Path.Combine(G.CartellaLavoro, "PuntiELinee.DXC")))
        Assert.Equal(1, ArchivioEntita.Punto.Take(ArchivioEntita.PuntoTot).Count(Function(P) P.Nome = "500"))
        F.SchermoToolStripMenuItem.PerformClick()
        Assert.Single(Directory.GetFiles(Path.Combine(Casa, "OK_GEO", "temp"), "Foto_*.PNG"))
        F.GraficaRasterToolStripMenuItem.PerformClick()
        Assert.Equal({"Il modulo OK_SalvaIstantanea.exe non è installato!"}, Messaggi)
        ArchivioEntita.Comando_Disegno = ArchivioEntita.Info_Area
        Evento(F, "OnKeyDown", New KeyEventArgs(Keys.Escape))
        Assert.Equal(0, ArchivioEntita.Comando_Disegno)
        ArchivioEntita.Comando_Disegno = ArchivioEntita.Info_Area
        Clic(F, 0, 0, MouseButtons.Right)
        Assert.Equal(0, ArchivioEntita.Comando_Disegno)
        F.ToolStripButton32.PerformClick()
        Assert.Contains("Exec=mono", File.ReadAllText(Path.Combine(Casa, "Desktop", "Anteprima Grafica.desktop")))
        Evento(F, "OnDragDrop", New DragEventArgs(New DataObject(DataFormats.FileDrop, {Dato("m.PDF")}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
        Assert.True(File.Exists(Dato("m.DAT")))
        Messaggi.Clear()
        F.ToolStripMenuItem3.PerformClick()
        Assert.True(F.IsDisposed)
        Assert.Equal("OK_GeoMappa.EXE", OK_Geo.ModuloDaAttivare)
    End Sub
End Class
