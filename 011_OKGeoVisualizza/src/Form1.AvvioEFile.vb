''' <summary>
''' The code-behind of Form1 that its other files lack: the start (folders, settings, the file or the
''' mosaic of the command line), the mouse, the size, the closing, the files dropped on the form and
''' the menu items whose handlers no file holds.
''' </summary>
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ' True from the Load on: before it the form is still being built and nothing can be drawn.
    Private Avviato As Boolean

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CreaCartellaOK_Geo()
        CaricaRisorsePregeo()
        AltezzaFont = 10
        CaricaGeo()
        CartellaDiPartenza = CartellaOK_Geo
        Avviato = True
        ApriLavoroVuoto()
        Directory.CreateDirectory(CartellaLavoro)
        Dim Argomento As String = Trim(Replace(Command(), """", ""))
        If Argomento <> "" AndAlso System.IO.File.Exists(Argomento) Then
            ApriFile(Argomento)
        ElseIf Dir(CartellaOK_Geo & "\risorse\MAPPE.TXT") <> "" Then
            CaricaMosaico(CartellaOK_Geo & "\risorse\MAPPE.TXT")
        Else
            TipoFileDaCercare = 1
            ApriFile("")
        End If
    End Sub

    ''' <summary>
    ''' Opens a job (.TGF) or an extract, a map or a booklet (EMP, PNG, JPG, TIF, PDF, SMP, XMP:
    ''' ApriEstratto finds the EMP and the PNG of the same name). An empty name asks for the file.
    ''' </summary>
    Public Sub ApriFile(Percorso As String)
        If UCase(System.IO.Path.GetExtension(Percorso)) = ".TGF" Then
            NomeDelFile = Percorso
            ApriLavoroEsistente()
            Zoom_Tutto()
            Exit Sub
        End If
        RasterTot = 0 : PuntoTot = 0 : LineaTot = 0
        Commando = Percorso
        ApriEstratto()
        If NomeEstratto = "" Then Exit Sub
        If Libretto <> "" Then
            ' A PDF: EsplodiPDFPubblico has written its booklet and ApriEstratto has read the extract.
            Rigenerazione()
            PuntiEstratto = PuntoTot : LineeEstratto = LineaTot
        ElseIf MancaImmagine = 1 Then
            ' A map without georeference is laid at 0,0 with 1 m per pixel; its EMP is the extract
            ' that the edits go into, not the one opened before.
            If Dir(System.IO.Path.ChangeExtension(NomeEstratto, "EMP")) = "" Then My.Computer.FileSystem.WriteAllText(System.IO.Path.ChangeExtension(NomeEstratto, "EMP"), "0|AUTOALLESTITO|0|0|0|0|0|0|0|0|" & vbCrLf & "6|INQUADRAMENTO|0|0|1|0|0|0|" & vbCrLf, False, System.Text.Encoding.ASCII)
            LibrettoSplit.Estratto = My.Computer.FileSystem.ReadAllText(System.IO.Path.ChangeExtension(NomeEstratto, "EMP"))
            NomeDelFile = NomeEstratto
            ImportaLista(System.IO.Path.ChangeExtension(NomeEstratto, "PNG") & vbCrLf)
        Else
            NomeDelFile = NomeEstratto
            CaricaEstrattoOriginale()
            Rigenerazione()
            PuntiEstratto = PuntoTot : LineeEstratto = LineaTot
        End If
        ' The extract as opened is the first state that Annulla goes back to.
        Sorry.Clear() : SorryCount = 0 : SorryIndice = -1 : Salvaundo()
        Zoom_Tutto()
    End Sub

    ''' <summary>The mosaic: each "6|INQUADRAMENTO|N|E|scale|path.PNG|" line of the list is a map.</summary>
    Public Sub CaricaMosaico(Elenco As String)
        RasterTot = 0 : PuntoTot = 0 : LineaTot = 0
        For Each Riga As String In Split(My.Computer.FileSystem.ReadAllText(Elenco), vbCrLf)
            Dim r() As String = Split(Riga, "|")
            If UBound(r) < 5 OrElse Dir(r(5)) = "" Then Continue For
            Dim TempEMP As String = ""
            If Dir(System.IO.Path.ChangeExtension(r(5), "EMP")) <> "" Then TempEMP = My.Computer.FileSystem.ReadAllText(System.IO.Path.ChangeExtension(r(5), "EMP"))
            AggiungiRaster(r(5), Val(r(3)), Val(r(2)), Val(r(4)), TempEMP)
            PNG(RasterTot - 1).PNGImmagine = Image.FromFile(r(5))
            PNG(RasterTot - 1).Base = PNG(RasterTot - 1).PNGImmagine.Width
            PNG(RasterTot - 1).Altezza = PNG(RasterTot - 1).PNGImmagine.Height
        Next
        NomeDelFile = Elenco
        RigeneraTutto()
        Zoom_Tutto()
    End Sub

    Private Sub PictureBox1_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseMove
        ' Dynamic pan with the middle or the right button held: the point under the cursor follows it.
        If e.Button = MouseButtons.Middle Or e.Button = MouseButtons.Right Then
            CentroX = CentroX - (e.X / Scala - MouseDiffX)
            CentroY = CentroY + (e.Y / Scala - MouseDiffY)
            Ridisegna2()
        End If
        MouseDiffX = e.X / Scala
        MouseDiffY = e.Y / Scala
        ToolStripStatusLabel1.Text = "E = " & Replace(Format(CentroX + e.X / Scala, "0.000"), ",", ".")
        ToolStripStatusLabel2.Text = "N = " & Replace(Format(CentroY - e.Y / Scala, "0.000"), ",", ".")
        ToolStripStatusLabel3.Text = "Scala = " & Replace(Format(Scala, "0.0000"), ",", ".")
    End Sub

    Private Sub PictureBox1_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseUp
        ToolStripStatusLabel4.Text = If(Comando_Disegno = 0, "", Replace(Label1.Text, vbCrLf, " - "))
    End Sub

    Private Sub Form1_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        If Avviato And WindowState <> FormWindowState.Minimized And PictureBox1.Width > 0 And PictureBox1.Height > 0 Then Ridisegna2()
    End Sub

    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        SalvaModificheEstratto()
        SalvaGeo()
    End Sub

    Private Sub Form1_DragEnter(sender As Object, e As DragEventArgs) Handles MyBase.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub Form1_DragDrop(sender As Object, e As DragEventArgs) Handles MyBase.DragDrop
        Dim Files() As String = e.Data.GetData(DataFormats.FileDrop)
        If Files IsNot Nothing AndAlso Files.Length > 0 Then ApriFile(Files(0))
    End Sub

    ''' <summary>Centres the view on the point whose name the user gives.</summary>
    Private Sub ToolStripButton14_Click(sender As Object, e As EventArgs) Handles ToolStripButton14.Click, CentraSuPuntoToolStripMenuItem.Click
        Dim Nome As String = Trim(InputBox("Nome del Punto:", "Centra su Punto"))
        If Nome = "" Then Exit Sub
        For i As Integer = 0 To PuntoTot - 1
            If UCase(Punto(i).Nome) = UCase(Nome) And Punto(i).Codice <> "KILL" Then
                CentroX = Punto(i).X1 - PictureBox1.Width / Scala / 2
                CentroY = Punto(i).Y1 + PictureBox1.Height / Scala / 2
                Ridisegna2()
                Exit Sub
            End If
        Next
        MsgBox("Punto " & Nome & " non trovato!")
    End Sub

    Private Sub ToolStripButton19_Click(sender As Object, e As EventArgs) Handles ToolStripButton19.Click, ToolStripMenuItem18.Click
        If RasterTot > 0 Then LimitiImmagine(Math.Max(RasterSelezionato, 0))
    End Sub

    Private Sub ToolStripMenuItem24_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem24.Click
        ComandoTAG = "INFO_AREA"
        EseguiComandoTAG()
    End Sub

    Private Sub ToolStripMenuItem25_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem25.Click
        InfoAree()
    End Sub

    Private Sub VerificaStrutturaEstrattoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VerificaStrutturaEstrattoToolStripMenuItem.Click
        VerificaStrutturaEstratto()
    End Sub

    ''' <summary>Rigenera: rebuilds the drawing from the extract as edited, keeping the survey points.</summary>
    Private Sub ToolStripButton15_Click(sender As Object, e As EventArgs) Handles ToolStripButton15.Click
        SalvaPuntiELinee()
        PuntoTot = 0 : LineaTot = 0
        Rigenerazione()
        Dim Raster As Integer = RasterTot
        RasterTot = 0
        RigeneraTutto()
        RasterTot = Raster
        Ridisegna2()
    End Sub

    Private Sub SchermoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SchermoToolStripMenuItem.Click
        ScattaUnaFoto()
    End Sub

    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click
        TornaAGeomappa()
        Close()
    End Sub

    ''' <summary>The commands of Modifica Mappa, of the Punto and Disegno menus: each sets its Tag.</summary>
    Private Sub Comando_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem19.Click, ToolStripMenuItem20.Click, ToolStripMenuItem23.Click,
            SelezionaCorniceToolStripMenuItem.Click, LiberoToolStripMenuItem.Click, MedioToolStripMenuItem.Click, SquadroToolStripMenuItem.Click,
            PuntoAllineatoToolStripMenuItem1.Click, PuntoDistanzaToolStripMenuItem.Click, ToolStripMenuItem2.Click, SingoloToolStripMenuItem.Click,
            SpostaToolStripMenuItem.Click, PiedeToolStripMenuItem.Click
        Dim Comandi As New Dictionary(Of Object, String) From {{ToolStripMenuItem23, "ELIMINA_PUNTO_ESTRATTO"}, {SelezionaCorniceToolStripMenuItem, "CORNICE"},
            {LiberoToolStripMenuItem, "DISEGNAPUNTOTOP"}, {MedioToolStripMenuItem, "PUNTOMEDIO"}, {SquadroToolStripMenuItem, "PUNTOSQUADRO"},
            {PuntoAllineatoToolStripMenuItem1, "PUNTOALLINEATO"}, {PuntoDistanzaToolStripMenuItem, "PUNTODISTANZA"}, {ToolStripMenuItem2, "PUNTORINOMINA"},
            {SingoloToolStripMenuItem, "PUNTOELIMINA"}, {SpostaToolStripMenuItem, "PUNTOSPOSTA"}, {PiedeToolStripMenuItem, "PUNTOPIEDE"}}
        ComandoTAG = If(Comandi.ContainsKey(sender), Comandi(sender), CType(sender, ToolStripItem).Tag)
        EseguiComandoTAG()
    End Sub

    ''' <summary>Elimina dal ... al ...: the points named from one number to another are deleted (KILL).</summary>
    Private Sub DalAlToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DalAlToolStripMenuItem.Click
        Dim Dal As String = InputBox("Elimina dal Punto:", "Elimina Punti")
        Dim Al As String = InputBox("al Punto:", "Elimina Punti")
        If Val(Dal) <= 0 Or Val(Al) < Val(Dal) Then Exit Sub
        For i As Integer = PuntiEstratto To PuntoTot - 1
            If IsNumeric(Punto(i).Nome) AndAlso Val(Punto(i).Nome) >= Val(Dal) And Val(Punto(i).Nome) <= Val(Al) Then Punto(i).Codice = "KILL"
        Next
        Ridisegna2()
    End Sub

    ''' <summary>Ripristina: the change that Annulla took back comes again.</summary>
    Private Sub ToolStripMenuItem21_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem21.Click
        If SorryIndice + 1 > SorryCount - 1 Then Exit Sub
        SorryIndice += 2
        AnnullaToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub SalvaModificheToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvaModificheToolStripMenuItem.Click
        SalvaModifiche()
        AzzeraVariabili2()
        ToolStripButton15_Click(sender, e)
    End Sub

    ''' <summary>Seleziona Cornice: the raster under the click becomes the selected one.</summary>
    Private Sub SelezionaRaster()
        Dim Scelto As Integer = -1
        For i As Integer = RasterTot - 1 To 0 Step -1
            If IncrocioXX >= PNG(i).XPNG And IncrocioXX <= PNG(i).XPNG + PNG(i).Base * PNG(i).ScalaPNG And IncrocioYY <= PNG(i).YPNG And IncrocioYY >= PNG(i).YPNG - PNG(i).Altezza * PNG(i).ScalaPNG Then
                Scelto = i
                Exit For
            End If
        Next
        InterrompiComando()
        RasterSelezionato = Scelto
        If Scelto < 0 Then MsgBox("Nessun Raster!")
    End Sub

    ''' <summary>
    ''' The georeferencing of the selected raster: Cornice2 (its frame corners in pixels), Scala
    ''' Grafica (two points and their real distance), Sposta Raster (from the first point to the
    ''' second), Incrocio Parametratura (the clicked grid cross gets the coordinates typed in). The
    ''' raster's INQUADRAMENTO line follows.
    ''' </summary>
    Private Sub GeoreferenziaRaster()
        Dim i As Integer = RasterSelezionato
        If i < 0 Then
            MsgBox("Seleziona un Raster!")
            Exit Sub
        End If
        Select Case Comando_Disegno
            Case Cornice2
                PNG(i).CorniceW = (PrimoPuntoX - PNG(i).XPNG) / PNG(i).ScalaPNG : PNG(i).CorniceN = (PNG(i).YPNG - PrimoPuntoY) / PNG(i).ScalaPNG
                PNG(i).CorniceE = (SecondoPuntoX - PNG(i).XPNG) / PNG(i).ScalaPNG : PNG(i).CorniceS = (PNG(i).YPNG - SecondoPuntoY) / PNG(i).ScalaPNG
            Case Scala_Grafica2
                DistanzaMisurata = Math.Sqrt((SecondoPuntoX - PrimoPuntoX) ^ 2 + (SecondoPuntoY - PrimoPuntoY) ^ 2)
                DistanzaReale = Val(InputBox("Distanza sulla Mappa = " & Replace(Format(DistanzaMisurata, "0.000"), ",", ".") & vbCrLf & "Distanza Reale:", "Scala Grafica"))
                If DistanzaReale <= 0 Or DistanzaMisurata = 0 Then Exit Sub
                Dim k As Double = DistanzaReale / DistanzaMisurata
                PNG(i).ScalaPNG = PNG(i).ScalaPNG * k
                PNG(i).XPNG = PrimoPuntoX - (PrimoPuntoX - PNG(i).XPNG) * k
                PNG(i).YPNG = PrimoPuntoY - (PrimoPuntoY - PNG(i).YPNG) * k
            Case Sposta_Raster2p
                PNG(i).XPNG += SecondoPuntoX - PrimoPuntoX
                PNG(i).YPNG += SecondoPuntoY - PrimoPuntoY
            Case Info_Punto1
                Dim Nord As String = InputBox("Nord dell'Incrocio:", "Incrocio Parametratura")
                Dim Est As String = InputBox("Est dell'Incrocio:", "Incrocio Parametratura")
                If Nord = "" Or Est = "" Then Exit Sub
                PNG(i).XPNG += Val(Est) - IncrocioXX
                PNG(i).YPNG += Val(Nord) - IncrocioYY
        End Select
        AggiornaInquadramento(i)
    End Sub

    ''' <summary>Riapri TGF: the recent jobs (risorse\Riapri.TXT) are listed, the one chosen by number is opened.</summary>
    Private Sub ToolStripMenuItem5_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem5.Click
        If Dir(CartellaOK_Geo & "\risorse\Riapri.TXT") = "" Then
            MsgBox("Nessun lavoro recente!")
            Exit Sub
        End If
        Dim Elenco() As String = Split(Trim(Replace(My.Computer.FileSystem.ReadAllText(CartellaOK_Geo & "\risorse\Riapri.TXT"), vbCrLf, vbLf)).Trim(vbLf), vbLf)
        Dim Testo As String = ""
        For i As Integer = 0 To UBound(Elenco)
            Testo &= (i + 1).ToString & ") " & Elenco(i) & vbCrLf
        Next
        Dim Scelta As Integer = Val(InputBox(Testo & vbCrLf & "Numero del Lavoro da riaprire:", "Riapri TGF", "1"))
        If Scelta < 1 Or Scelta > Elenco.Length Then Exit Sub
        NomeDelFile = Elenco(Scelta - 1)
        ApriLavoroEsistente()
        Zoom_Tutto()
    End Sub

    ''' <summary>Salva Veloce: the job goes to its own file; a new job is given a name first.</summary>
    Private Sub ToolStripMenuItem14_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem14.Click
        SalvaPuntiELinee()
        If NomeDelFile = "Nuovo" Then SalvaConNome() Else SalvaDiretto()
    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        SalvaPuntiELinee()
        SalvaConNome()
    End Sub

    ''' <summary>Chiudi: the extract's changes and the job are saved, then the program closes.</summary>
    Private Sub ChiudiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ChiudiToolStripMenuItem.Click
        SalvaModificheEstratto()
        ToolStripMenuItem14_Click(sender, e)
        If ContinuaSiNo = 1 Then Close()
    End Sub

    Private Sub ToolStripMenuItem15_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem15.Click
        TuttoRasterDXF()
    End Sub

    Private Sub ToolStripMenuItem7_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem7.Click
        CaricaEstratti()
    End Sub

    ''' <summary>
    ''' The survey points of a list, one a line: its name, then the coordinates in the order the menu
    ''' item names (Dioptra's CopiaInFile and N.E.Q.D: north, east, height, description; E.N.Q.D and
    ''' Thopos: east, north, height, description), the fields parted by ";", tab, "," or spaces.
    ''' Lines whose coordinates are not numbers (headings) are skipped.
    ''' </summary>
    Public Sub ImportaPunti(Testo As String, EstPrima As Boolean)
        For Each Riga As String In Split(Replace(Testo, vbCr, ""), vbLf)
            Dim Campi() As String
            If InStr(Riga, ";") > 0 Or InStr(Riga, vbTab) > 0 Then
                Campi = Split(Replace(Replace(Riga, ",", "."), vbTab, ";"), ";")
            ElseIf InStr(Riga, ",") > 0 Then
                Campi = Split(Riga, ",")
            Else
                Campi = System.Text.RegularExpressions.Regex.Split(Trim(Riga), " +")
            End If
            If UBound(Campi) < 2 OrElse Not (IsNumeric(Trim(Campi(1))) And IsNumeric(Trim(Campi(2)))) Then Continue For
            Dim Primo As Double = Val(Trim(Campi(1))), Secondo As Double = Val(Trim(Campi(2)))
            Dim Quota As Double = If(UBound(Campi) > 2, Val(Trim(Campi(3))), 0)
            Dim Descrizione As String = If(UBound(Campi) > 3, Trim(Campi(4)), "")
            AggiungiPunto(Trim(Campi(0)), If(EstPrima, Primo, Secondo), If(EstPrima, Secondo, Primo), Quota, Descrizione, "RILIEVO_**", RasterSelezionato.ToString)
        Next
        Zoom_Tutto()
    End Sub

    Private Sub ImportaFilePunti(sender As Object, e As EventArgs) Handles DaCopiaInFileDioptraToolStripMenuItem.Click, NEQDCSVToolStripMenuItem.Click, ENQDCSVToolStripMenuItem.Click, CSVDiThoposToolStripMenuItem.Click
        Dim FD As New OpenFileDialog
        FD.Title = CType(sender, ToolStripItem).Text
        FD.Filter = "Punti (*.CSV *.TXT)|*.CSV;*.TXT|Tutti i file (*.*)|*.*"
        If FD.ShowDialog() <> DialogResult.OK Then Exit Sub
        ImportaPunti(My.Computer.FileSystem.ReadAllText(FD.FileName), sender Is ENQDCSVToolStripMenuItem Or sender Is CSVDiThoposToolStripMenuItem)
    End Sub

    Private Sub IncollaDaListaThoposToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IncollaDaListaThoposToolStripMenuItem.Click
        If Clipboard.ContainsText() Then ImportaPunti(Clipboard.GetText(), True)
    End Sub

    ''' <summary>Georeferenzia Tutte le Mappe: each raster gets the corner and scale that DecoMappa reads of its grid marks.</summary>
    Private Sub GeoreferenziaTutteLeMappeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GeoreferenziaTutteLeMappeToolStripMenuItem.Click
        For i As Integer = 0 To RasterTot - 1
            DecoMappa.ScalaAutomatica(New Bitmap(PNG(i).PNGImmagine))
            PNG(i).YPNG = DecoMappa.INORD : PNG(i).XPNG = DecoMappa.IEST : PNG(i).ScalaPNG = DecoMappa.ScalaMappa
            AggiornaInquadramento(i)
            My.Computer.FileSystem.WriteAllText(System.IO.Path.ChangeExtension(PNG(i).PNGNome, "EMP"), PNG(i).EMP, False, System.Text.Encoding.ASCII)
        Next
        Zoom_Tutto()
    End Sub

    Private Sub EliminaCartiglioToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles EliminaCartiglioToolStripMenuItem1.Click
        EliminaCartiglioGrafica()
    End Sub

    ''' <summary>ASEDM Graphics: the maps of the extracts archived in CartellaOK_Geo\ASEDM\&lt;province&gt; (PNG with EMP).</summary>
    Private Sub ASEDMGraphicsToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ASEDMGraphicsToolStripMenuItem1.Click
        Dim Elenco As String = ""
        For Each Provincia As String In System.IO.Directory.GetDirectories(CartellaOK_Geo & "\ASEDM")
            For Each Mappa As String In My.Computer.FileSystem.GetFiles(Provincia, FileIO.SearchOption.SearchTopLevelOnly, "*.PNG")
                If Dir(System.IO.Path.ChangeExtension(Mappa, "EMP")) <> "" Then Elenco &= Mappa & vbCrLf
            Next
        Next
        If Elenco = "" Then
            MsgBox("Nessun Estratto nell'archivio ASEDM!")
            Exit Sub
        End If
        ImportaLista(Elenco)
    End Sub

    ''' <summary>The INQUADRAMENTO line of the raster's EMP takes its corner and scale.</summary>
    Private Sub AggiornaInquadramento(i As Integer)
        Dim Righe() As String = Split(PNG(i).EMP, vbCrLf)
        For r As Integer = 0 To UBound(Righe)
            If Righe(r).StartsWith("6|INQUADRAMENTO|") Then
                Dim Campi() As String = Split(Righe(r), "|")
                Campi(2) = Replace(PNG(i).YPNG.ToString, ",", ".") : Campi(3) = Replace(PNG(i).XPNG.ToString, ",", ".") : Campi(4) = Replace(PNG(i).ScalaPNG.ToString, ",", ".")
                Righe(r) = Join(Campi, "|")
            End If
        Next
        PNG(i).EMP = Join(Righe, vbCrLf)
    End Sub
End Class
