''' <summary>
''' Tests for OK_GeoArchivio's windows. Each test shows the start window through Avvia, then drives
''' a form through its buttons and list selections. Before any button that asks for a file, the test
''' queues a path in FileScelti. It then checks the dialog texts gathered in Messaggi, the files
''' written under the OK_GEO folder that Avvia returns, and the command lines returned by
''' ProgrammiAvviati. Work that must run in a process of its own sits in Public Shared Lavoro subs.
''' NelFiglio runs these under mono through Figlio.exe, from a folder of copied programs, and fails
''' the test with the child's standard error when the exit code is not zero. Modulistica is shared
''' setup for three tests: it copies a PDF into Pregeo's modulistica folder and returns the form
''' with that PDF selected.
''' </summary>
Public Class Parte007
    ''' <summary>Shows OK_GeoArchivio's start window (which sets up OK_GEO and Pregeo); returns OK_GEO.</summary>
    Private Shared Function Avvia() As String
        ' Prepara runs before the start window is built. The folder is read only after Avvio has
        ' been shown, because Avvio is what sets it up.
        Prepara()
        Mostra(New OK_GeoArchivio.Avvio)
        Return OK_GeoArchivio.OK_Geo.CartellaOK_Geo
    End Function

    Private Shared Function Dati(Nome As String) As String
        ' For example, Dati("VISURA.XML") gives Radice()/tests/OK_Geo.Tests/dati/007/VISURA.XML.
        Return Path.Combine(Radice(), "tests", "OK_Geo.Tests", "dati", "007", Nome)
    End Function

    Private Shared Sub Clic(Controllo As Object, Optional Evento As String = "OnClick", Optional Argomento As EventArgs = Nothing)
        ' Reflection reaches the protected On... methods, so a click on a PictureBox, a drop or
        ' the help button can be raised without a public trigger. A null argument becomes
        ' EventArgs.Empty. GetMethod returns Nothing for a wrong name, so a typo ends in a
        ' NullReferenceException rather than passing quietly.
        Controllo.GetType().GetMethod(Evento, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Controllo, {If(Argomento, EventArgs.Empty)})
    End Sub

    ''' <summary>Runs the Shared Sub Lavoro of this class in its own process, from a folder that holds
    ''' OK_GeoArchivio, its stand-ins and, as OK_GeoVisualizza.exe and OK_GeoMappa.exe, the stand-in
    ''' that notes its start (the programs started from Application.StartupPath).</summary>
    Private Sub NelFiglio(Lavoro As String)
        Dim Cartella = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "figlio007")
        ' The folder is reused across calls, and every copy below overwrites, so a later run
        ' replaces files left by an earlier one.
        Directory.CreateDirectory(Cartella)
        For Each Programma In {"bin/OK_GeoArchivio.exe", "bin/P7m_XML.exe", "tests/Figlio/bin/Figlio.exe", "stubs/bin/programma"}
            ' Each entry is relative to the repository root and lands under its bare file name, so
            ' stubs/bin/programma becomes "programma" in the folder.
            File.Copy(Path.Combine(Radice(), Programma), Path.Combine(Cartella, Path.GetFileName(Programma)), True)
        Next
        For Each Finto In {"OK_GeoVisualizza.exe", "OK_GeoMappa.exe"}
            ' Both names are copies of the same "programma", so either program OK_GeoArchivio
            ' starts from its folder runs that one file. chmod +x lets it start directly rather
            ' than through mono.
            File.Copy(Path.Combine(Cartella, "programma"), Path.Combine(Cartella, Finto), True)
            Process.Start("chmod", "+x " & Path.Combine(Cartella, Finto)).WaitForExit()
        Next
        ' Figlio.exe receives the test assembly, the class name Prove.Parte007 and the name of the
        ' Lavoro sub. Only standard error is redirected, because it serves as the assertion
        ' message.
        Dim Avvio As New ProcessStartInfo("mono", Path.Combine(Cartella, "Figlio.exe") & " " & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "OK_Geo.Tests.dll") & " Prove.Parte007 " & Lavoro) With {.UseShellExecute = False, .RedirectStandardError = True}
        Using Figlio As Process = Process.Start(Avvio)
            ' Standard error is read to its end before WaitForExit. Waiting first could hang if
            ' the child filled the pipe buffer.
            Dim Errori As String = Figlio.StandardError.ReadToEnd()
            Figlio.WaitForExit()
            Assert.True(Figlio.ExitCode = 0, Errori)
        End Using
    End Sub

    <Fact>
    Public Sub AvvioApreLeQuattroFinestre()
        Avvia()
        ' Last() takes the most recently opened Avvio, the one Avvia has just shown, even if
        ' earlier ones are still open.
        Dim A = Application.OpenForms.OfType(Of OK_GeoArchivio.Avvio).Last()
        For Each Pulsante In {A.Button1, A.Button2, A.Button3, A.Button4}
            Pulsante.PerformClick()
        Next
        ' The pause comes between the four clicks and the lookups by name in
        ' Application.OpenForms.
        Attendi(300)
        For Each Nome In {"EsploraVisure", "FusioneEStratti", "Modulistica", "Particelle"}
            Assert.NotNull(Application.OpenForms(Nome))
            Application.OpenForms(Nome).Close()
        Next
        Attendi(300)
        ' Closing the four windows the buttons opened must leave the start window on screen.
        Assert.True(A.Visible)
        A.Close()
    End Sub

    <Fact>
    Public Sub VisuraImportataNelleTreVisteArchiviataECopiata()
        ' Avvia returns the OK_GEO folder, under which the archived copy is looked for below.
        Dim Cartella = Avvia()
        Dim F As New OK_GeoArchivio.EsploraVisure
        Mostra(F)
        FileScelti.Enqueue(Dati("VISURA.XML"))
        F.ToolStripButton3.PerformClick()
        ' Selecting the imported entry fills two views. ListBox1 gets "label: value" lines, and
        ' TextBox2 gets tab-separated lines ending in CRLF.
        F.ListBox2.SelectedIndex = 0
        Assert.Contains("Ora:  10:25:30", F.ListBox1.Items.Cast(Of String))
        Assert.Contains("BIANCHI ANNA: BNCNNA82B41F205Y, Proprieta per 1/2", F.ListBox1.Items.Cast(Of String))
        Assert.Contains("Ora" & vbTab & "10:25:30" & vbCrLf, F.TextBox2.Text)
        F.RadioButton3.Checked = True
        Assert.True(F.TextBox2.Visible And Not F.ListBox1.Visible)
        F.ToolStripButton1.PerformClick()
        ' The archive name joins the visura type, MI, F205, 12, 345 and the date 2026-12-15 with
        ' underscores, and keeps the .XML extension.
        Assert.True(File.Exists(Cartella & "/ARCHIVI/XML/Visura per immobile_MI_F205_12_345_2026-12-15.XML"))
        F.ToolStripButton6.PerformClick()
        ' ToolStripButton6 puts one tab-separated row on the clipboard. The row begins with type,
        ' date and time.
        Assert.StartsWith("Visura per immobile" & vbTab & "2026-12-15" & vbTab & "10:25:30" & vbTab, Clipboard.GetText())
        F.ToolStripButton2.PerformClick()
        ' ToolStripButton2 lists the archive, which now holds only the file just saved.
        Assert.Equal({"Visura per immobile_MI_F205_12_345_2026-12-15.XML"}, F.ListBox2.Items.Cast(Of String))
        F.ListBox2.SelectedIndex = 0
        Assert.Contains("Particella:    345", F.ListBox1.Items.Cast(Of String))
        F.ToolStripButton1.PerformClick()
        ' Archiving the same visura a second time gives this message, not a second file.
        Assert.Contains("Visura già in Archivio!", Messaggi)
        ' An owner's name wrapped onto two lines leaves a line with no colon: an empty value.
        File.WriteAllText(Cartella & "/a capo.xml", File.ReadAllText(Dati("VISURA.XML")).Replace("ROSSI MARIO", "ROSSI" & vbCrLf & "MARIO"))
        FileScelti.Enqueue(Cartella & "/a capo.xml")
        F.ToolStripButton3.PerformClick()
        F.ListBox2.SelectedIndex = 0
        ' The first line of the wrapped name is kept as a field whose value is empty. The second
        ' line carries the tax code.
        Assert.Contains("ROSSI" & vbTab & vbCrLf & "MARIO" & vbTab & "RSSMRA80A01F205X", F.TextBox2.Text)
        F.ToolStripButton6.PerformClick()
        ' On the clipboard row the wrapped owner leaves an empty cell. The two owners'
        ' code-and-share entries follow it, each closed by a tab.
        Assert.EndsWith(vbTab & vbTab & "RSSMRA80A01F205X, Proprieta per 1/2" & vbTab & "BNCNNA82B41F205Y, Proprieta per 1/2" & vbTab, Clipboard.GetText())
        F.Close()
    End Sub

    <Fact>
    Public Sub VisureDaP7m()
        NelFiglio("LavoroVisureDaP7m")
    End Sub

    ''' <summary>
    ''' Public Shared, so Figlio.exe can find it by name in a process started by NelFiglio.
    ''' </summary>
    Public Shared Sub LavoroVisureDaP7m()
        Dim Cartella = Avvia()
        Dim F As New OK_GeoArchivio.EsploraVisure
        Mostra(F)
        FileScelti.Enqueue(Dati("VISURA346.xml.p7m"))
        F.ToolStripButton5.PerformClick()
        ' The signed file yields one archived XML of type "Visura storica" for parcel 346.
        Assert.Equal({"Visura storica_MI_F205_12_346_2026-12-15.XML"}, F.ListBox2.Items.Cast(Of String))
        ' A p7m already in OK_GEO/P7M is not copied onto itself, and is read all the same.
        FileScelti.Enqueue(Cartella & "/P7M/VISURA346.xml.p7m")
        F.ToolStripButton5.PerformClick()
        ' The second import of the file already in P7M still leaves a single entry, with no
        ' duplicate.
        Assert.Equal({"Visura storica_MI_F205_12_346_2026-12-15.XML"}, F.ListBox2.Items.Cast(Of String))
        Dim P As New OK_GeoArchivio.Particelle
        Mostra(P)
        ' The sheet's particelle file is removed, so its reappearance below must come from this
        ' p7m import.
        File.Delete(Cartella & "/ARCHIVI/Particelle/PARTICELLE-F205-12.txt")
        FileScelti.Enqueue(Cartella & "/P7M/VISURA346.xml.p7m")
        P.ToolStripButton7.PerformClick()
        ' The two equal messages go with the two imports of a file that is already in P7M. The
        ' checks around them show that each import still reads the file.
        Assert.Equal({"Impossibile copiare i file su se stessi!", "Impossibile copiare i file su se stessi!"}, Messaggi)
        Assert.Equal({"PARTICELLE-F205-12.txt"}, P.ListBox1.Items.Cast(Of String))
        ' Rows are pipe-separated: town, sheet, parcel, quality, class, area, then owner name,
        ' code and share, with a closing pipe. The file begins with parcel 346's rows.
        Assert.StartsWith("MILANO|12|346|SEMINATIVO|2|1020|VERDI LUCA, VRDLCU70C10F205Z, Proprieta per 1/2|" & vbCrLf & "MILANO|12|346|", File.ReadAllText(Cartella & "/ARCHIVI/Particelle/PARTICELLE-F205-12.txt"))
    End Sub

    ' The real OK_GeoVisualizza, beside OK_GeoArchivio in a folder of their own (with the libraries
    ' of bin/), comes up with the merged extract whose picture is clicked.
    <Fact>
    Public Sub FusioneApertaNelVeroOKGeoVisualizza()
        Dim Cartella = CartellaProgramma("OK_GeoArchivio.exe")
        ' Every DLL of bin is copied, plus the real OK_GeoVisualizza.exe and Figlio.exe. File.Copy
        ' here does not overwrite, so a name already in the folder throws.
        For Each Programma In Directory.GetFiles(Path.Combine(Radice(), "bin"), "*.dll").Concat({Path.Combine(Radice(), "bin", "OK_GeoVisualizza.exe"), Path.Combine(Radice(), "tests", "Figlio", "bin", "Figlio.exe")})
            File.Copy(Programma, Path.Combine(Cartella, Path.GetFileName(Programma)))
        Next
        ' The child's exit code is not checked. The result is looked for on disk instead.
        Process.Start(New ProcessStartInfo("mono", Path.Combine(Cartella, "Figlio.exe") & " " & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "OK_Geo.Tests.dll") & " Prove.Parte007 LavoroFusioneNelVisualizzatore") With {.UseShellExecute = False}).WaitForExit()
        Dim Lavori = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "OK_GEO", "LavoriAperti")
        Dim Copia As String = Nothing
        ' Polls up to 300 times at 100 ms, about 30 seconds, for a T.EMP anywhere under the
        ' personal folder's OK_GEO/LavoriAperti.
        For Attesa = 1 To 300
            If Directory.Exists(Lavori) Then Copia = Directory.GetFiles(Lavori, "T.EMP", SearchOption.AllDirectories).FirstOrDefault()
            If Copia IsNot Nothing Then Exit For
            Threading.Thread.Sleep(100)
        Next
        ' pkill -f with the folder path ends each process whose command line contains it, so the
        ' viewer is stopped before the assertion can fail.
        Process.Start("pkill", "-f " & Cartella).WaitForExit()
        Assert.NotNull(Copia)
    End Sub

    Public Shared Sub LavoroFusioneNelVisualizzatore()
        Dim Fusione = Avvia() & "/ARCHIVI/FUSIONI/F2/"
        Directory.CreateDirectory(Fusione)
        For Each Nome In {"t.EMP", "t.PNG"}
            ' Names are upper-cased on copy, so t.EMP from dati/011 becomes T.EMP and matches the
            ' item selected below.
            File.Copy(Path.Combine(Radice(), "tests", "OK_Geo.Tests", "dati", "011", Nome), Fusione & UCase(Nome))
        Next
        Dim F As New OK_GeoArchivio.FusioneEStratti
        Mostra(F)
        F.ListBox1.SelectedIndex = 0
        F.ListBox2.SelectedItem = "T.PNG"
        Clic(F.PictureBox1)
    End Sub

    <Fact>
    Public Sub FusioniAnteprimeEProgrammi()
        NelFiglio("LavoroFusioni")
    End Sub

    Public Shared Sub LavoroFusioni()
        Dim Cartella = Avvia()
        Dim Fusione = Cartella & "/ARCHIVI/FUSIONI/lavoro3/"
        Directory.CreateDirectory(Fusione)
        ' A blank 20×20 PNG is enough for the preview to show an image.
        Using Immagine As New Drawing.Bitmap(20, 20), Uscita = File.Create(Fusione & "MAPPA.1.PNG")
            Immagine.Save(Uscita, Drawing.Imaging.ImageFormat.Png)
        End Using
        ' A pipe-separated extract with a 0 header record and one 6 record. The same two lines
        ' must appear in ListBox3 when it is selected.
        File.WriteAllText(Fusione & "MAPPA.1.EMP", "0|01022026|AB123/2026|00120|F205|" & vbCrLf & "6|PARTICELLA|345|" & vbCrLf)
        File.WriteAllText(Fusione & "MAPPE.TXT", "6|INQUADRAMENTO|1|2|2000|MAPPA.1.PNG|" & vbCrLf)
        File.WriteAllText(Fusione & "disegno.dxf", "0" & vbCrLf & "EOF" & vbCrLf)
        Dim F As New OK_GeoArchivio.FusioneEStratti
        Mostra(F)
        Assert.Equal({"lavoro3"}, F.ListBox1.Items.Cast(Of String))
        F.ListBox1.SelectedIndex = 0
        F.ToolStripButton1.PerformClick()
        F.ListBox2.SelectedItem = "MAPPA.1.PNG"
        Assert.True(F.PictureBox1.Visible And F.PictureBox1.Image IsNot Nothing)
        Clic(F.PictureBox1)
        F.ListBox2.SelectedItem = "MAPPA.1.EMP"
        Assert.Equal({"0|01022026|AB123/2026|00120|F205|", "6|PARTICELLA|345|"}, F.ListBox3.Items.Cast(Of String))
        Clic(F.ListBox3)
        F.ListBox2.SelectedItem = "disegno.dxf"
        F.ListBox2.SelectedItem = "MAPPE.TXT"
        F.ToolStripButton2.PerformClick()
        ' ToolStripButton2 must leave risorse/MAPPE.TXT identical to the job's MAPPE.TXT.
        Assert.Equal(File.ReadAllText(Fusione & "MAPPE.TXT"), File.ReadAllText(Cartella & "/risorse/MAPPE.TXT"))
        F.ToolStripButton4.PerformClick()
        Assert.Single(Directory.GetFiles(Cartella & "/temp", "Foto_*.PNG"))
        ' Recorded commands append backslash paths to the Unix OK_GEO folder, so the expected
        ' strings mix / and \. A trailing vbLf pins the end of a command line. For example,
        ' "OK_GeoVisualizza.exe " followed by vbLf means the program was started with an empty
        ' argument.
        Dim Avviati = ProgrammiAvviati()
        Assert.Contains("xdg-open " & Cartella & "\ARCHIVI\FUSIONI\lavoro3" & vbLf, Avviati)
        Assert.Contains("OK_GeoVisualizza.exe " & Cartella & "\ARCHIVI\FUSIONI\lavoro3\MAPPA.1.EMP" & vbLf, Avviati)
        Assert.Contains("NOTEPAD.EXE " & Cartella & "\ARCHIVI\FUSIONI\lavoro3\MAPPA.1.EMP", Avviati)
        Assert.Contains("xdg-open " & Cartella & "\ARCHIVI\FUSIONI\lavoro3\disegno.dxf", Avviati)
        Assert.Contains("OK_GeoVisualizza.exe " & vbLf, Avviati)
        F.ToolStripButton3.PerformClick()
        ' ToolStripButton3 must close and dispose the form.
        Assert.True(F.IsDisposed)
    End Sub
    Private Shared Function Modulistica() As OK_GeoArchivio.Modulistica
        Avvia()
        ' The PDF must go into Pregeo's fiducial/modulistica folder, since that is the folder
        ' ListBox1 must list.
        File.Copy(Dati("MODULISTICA.PDF"), OK_GeoArchivio.Pregeo.DrivePregeoProg & "/fiducial/modulistica/MODULISTICA.PDF")
        Dim F As New OK_GeoArchivio.Modulistica
        Mostra(F)
        Assert.Equal({"MODULISTICA.PDF"}, F.ListBox1.Items.Cast(Of String))
        ' Selecting the only PDF loads its lines into ListBox2, which every caller checks or uses.
        F.ListBox1.SelectedIndex = 0
        Return F
    End Function

    <Fact>
    Public Sub ModulisticaLibrettoPropostaCensuario()
        Dim F = Modulistica()
        Dim Cartella = OK_GeoArchivio.OK_Geo.CartellaOK_Geo
        Assert.Equal("0|15122026|ROSSI GEOM. MARIO|RSSMRA80A01F205X|MI|F205|12|", F.ListBox2.Items(0))
        Assert.Equal(13, F.ListBox2.Items.Count)
        ' Item 8 is an extract header. PDF_CodiceEstratto holds its third pipe field, AB123/2026.
        Assert.Equal("0|01022026|AB123/2026|00120|F205|x|PUB|", F.ListBox2.Items(8))
        Assert.Equal("AB123/2026", OK_GeoArchivio.Pregeo.PDF_CodiceEstratto)
        F.ToolStripButton2.PerformClick()
        ' Each copied parcel row is tab-separated and ends with a tab and CRLF. The second row has
        ' an empty class cell.
        Assert.Equal("6" & vbTab & "F205" & vbTab & "12" & vbTab & "345" & vbTab & "SEMINATIVO" & vbTab & "2" & vbTab & "1020" & vbTab & vbCrLf & "6" & vbTab & "F205" & vbTab & "12" & vbTab & "346" & vbTab & "ENTE URBANO" & vbTab & vbTab & "500" & vbTab & vbCrLf, Clipboard.GetText())
        F.ToolStripButton6.PerformClick()
        ' The Libretto file must be ListBox2's lines joined by CRLF, with a trailing CRLF.
        Assert.Equal(String.Join(vbCrLf, F.ListBox2.Items.Cast(Of String)) & vbCrLf, File.ReadAllText(Cartella & "/temp/Libretto.TXT"))
        F.ToolStripButton5.PerformClick()
        F.ToolStripButton1.PerformClick()
        F.ToolStripButton7.PerformClick()
        Assert.Equal(8, File.ReadAllLines(Cartella & "/provviso.TXT").Length)
        Assert.Contains("Il modulo OK_GeoLibretti.EXE non è installato!", Messaggi)
        ' After the buttons above, ToolStripButton7 leaves the form disposed.
        Assert.True(F.IsDisposed)
        Dim Avviati = ProgrammiAvviati()
        Assert.Contains("NOTEPAD.EXE " & Cartella & "\temp\Libretto.TXT", Avviati)
        Assert.Contains("xdg-open " & OK_GeoArchivio.Pregeo.DrivePregeoProg & "\fiducial\modulistica\MODULISTICA.PDF", Avviati)
        Assert.Contains("xdg-open " & OK_GeoArchivio.Pregeo.DrivePregeoProg & "\fiducial\modulistica" & vbLf, Avviati)
    End Sub

    <Fact>
    Public Sub ModulisticaImportaPerDialogoEPerTrascinamento()
        Dim F = Modulistica()
        Dim Cartella = OK_GeoArchivio.OK_Geo.CartellaOK_Geo
        File.Copy(Dati("MODULISTICA.PDF"), Cartella & "/temp/prova.pdf")
        ' A file with XML content under a .pdf name must be refused with the "no Libretto" message
        ' and must not be listed.
        File.Copy(Dati("VISURA.XML"), Cartella & "/temp/vuoto.pdf")
        FileScelti.Enqueue(Cartella & "/temp/prova.pdf")
        F.ToolStripButton8.PerformClick()
        FileScelti.Enqueue(Cartella & "/temp/vuoto.pdf")
        F.ToolStripButton8.PerformClick()
        Assert.Equal({"Il documento non contiene Libretto delle Misure!"}, Messaggi)
        ' An accepted import is listed under an upper-cased name. Sorting makes the check
        ' independent of listing order.
        Assert.Equal({"MODULISTICA.PDF", "PROVA.PDF"}, F.ListBox1.Items.Cast(Of String).OrderBy(Function(N) N))
        File.Copy(Dati("MODULISTICA.PDF"), Cartella & "/temp/trascinata.pdf")
        ' The drop goes through OnDragDrop with a FileDrop data object. The dropped file becomes
        ' the selection, and its 13 lines load.
        Clic(F, "OnDragDrop", New DragEventArgs(New DataObject(DataFormats.FileDrop, {Cartella & "/temp/trascinata.pdf"}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
        Assert.Equal("TRASCINATA.PDF", F.ListBox1.SelectedItem)
        Assert.Equal(13, F.ListBox2.Items.Count)
        Assert.Contains("File copiato!", Messaggi)
        F.ToolStripButton3.PerformClick()
    End Sub

    <Fact>
    Public Sub ModulisticaAnteprimaEPropostaDXF()
        NelFiglio("LavoroModulisticaAnteprima")
    End Sub

    Public Shared Sub LavoroModulisticaAnteprima()
        Dim F = Modulistica()
        ' The path has no extension. .DAT and .PDF are appended below to match the launched
        ' command lines.
        Dim PDF = OK_GeoArchivio.Pregeo.DrivePregeoProg & "\fiducial\modulistica\MODULISTICA"
        ' A PDF refused on import leaves the listed one selected, and that one is previewed.
        File.Copy(Dati("VISURA.XML"), OK_GeoArchivio.OK_Geo.CartellaOK_Geo & "/temp/vuoto.pdf")
        FileScelti.Enqueue(OK_GeoArchivio.OK_Geo.CartellaOK_Geo & "/temp/vuoto.pdf")
        F.ToolStripButton8.PerformClick()
        F.ToolStripButton9.PerformClick()
        ' ToolStripButton9 writes ListBox2's lines, CRLF-joined with a trailing CRLF, to
        ' MODULISTICA.DAT beside the PDF.
        Assert.Equal(String.Join(vbCrLf, F.ListBox2.Items.Cast(Of String)) & vbCrLf, File.ReadAllText(PDF & ".DAT"))
        F.ToolStripButton10.PerformClick()
        Dim Avviati = ProgrammiAvviati()
        Assert.Contains("OK_GeoVisualizza.exe " & PDF & ".DAT" & vbLf, Avviati)
        Assert.Contains("OK_GeoMappa.exe " & PDF & ".PDF" & vbLf, Avviati)
    End Sub

    <Fact>
    Public Sub ParticelleDaVisureXMLCopieEVisure()
        Dim Cartella = Avvia()
        Dim P As New OK_GeoArchivio.Particelle
        Mostra(P)
        FileScelti.Enqueue(Dati("VISURA.XML"))
        P.ToolStripButton2.PerformClick()
        ' The archive is named PARTICELLE-, then F205, a dash and the sheet 12, then .txt.
        Assert.Equal({"PARTICELLE-F205-12.txt"}, P.ListBox1.Items.Cast(Of String))
        P.ListBox1.SelectedIndex = 0
        ' Label2 counts the rows of the selected archive, here 2.
        Assert.Equal("Particelle : 2", P.Label2.Text)
        P.ListBox2.SelectedIndex = 1
        Assert.Equal("MILANO|12|345|SEMINATIVO|2|1020|BIANCHI ANNA, BNCNNA82B41F205Y, Proprieta per 1/2|", P.TextBox1.Text)
        P.ToolStripButton5.PerformClick()
        ' The clipboard splits each row into cells at both pipes and commas. The space after each
        ' comma is kept, and "Proprieta per" and "1/2" become separate cells.
        Assert.Contains("SEMINATIVO" & vbTab & "2" & vbTab & "1020" & vbTab & "ROSSI MARIO" & vbTab & " RSSMRA80A01F205X" & vbTab & " Proprieta per" & vbTab & "1/2" & vbTab & vbCrLf, Clipboard.GetText())
        P.ToolStripButton6.PerformClick()
        Assert.Equal(2, File.ReadAllLines(Cartella & "/temp/particelle.TXT").Length)
        P.ToolStripButton1.PerformClick()
        ' The help button is raised through OnHelpButtonClicked with a CancelEventArgs. The
        ' launched commands then include the manual's PDF name.
        Clic(P, "OnHelpButtonClicked", New ComponentModel.CancelEventArgs)
        Dim Avviati = ProgrammiAvviati()
        Assert.Contains("NOTEPAD.EXE " & Cartella & "\temp\particelle.TXT", Avviati)
        Assert.Contains("xdg-open " & Cartella & "\ARCHIVI\Particelle" & vbLf, Avviati)
        Assert.Contains("16_OK_GeoArchivio_Particelle.pdf", Avviati)
        P.ToolStripButton9.PerformClick()
        Assert.Contains("EsploraVisure", Messaggi)
        ' ToolStripButton9 gives a message naming EsploraVisure and leaves the form disposed.
        Assert.True(P.IsDisposed)
    End Sub

    <Fact>
    Public Sub ParticelleDaEstrattiEMP()
        Dim Cartella = Avvia()
        Directory.CreateDirectory(Cartella & "/estratti")
        File.WriteAllText(Cartella & "/estratti/A.EMP", "0|01022026|AB123/2026|F205|12|" & vbCrLf & "6|PARTICELLA|345|1|2|" & vbCrLf & "6|PARTICELLA|346|3|4|" & vbCrLf)
        ' Only A.EMP's two parcels reach the archive, so nothing from this AUTOALLESTITO extract
        ' is written.
        File.WriteAllText(Cartella & "/estratti/B.EMP", "0|AUTOALLESTITO|0|0|0|0|0|0|0|0|" & vbCrLf & "6|PARTICELLA|999|1|2|" & vbCrLf)
        ' A folder path is queued here, for Button5 of the start window to read the extracts from.
        FileScelti.Enqueue(Cartella & "/estratti")
        Application.OpenForms.OfType(Of OK_GeoArchivio.Avvio).Last().Button5.PerformClick()
        Assert.Equal("6|PARTICELLA|345|1|2|" & vbCrLf & "6|PARTICELLA|346|3|4|" & vbCrLf, File.ReadAllText(Cartella & "/ARCHIVI/Particelle/PARTICELLE-F205-12.txt"))
        ' A visura of the same sheet joins the same archive.
        Dim P = Application.OpenForms.OfType(Of OK_GeoArchivio.Particelle).Last()
        FileScelti.Enqueue(Dati("VISURA.XML"))
        P.ToolStripButton2.PerformClick()
        Assert.Equal({"PARTICELLE-F205-12.txt"}, P.ListBox1.Items.Cast(Of String))
        ' Four lines: the two from the extract plus two from the visura of the same sheet,
        ' appended to the same file.
        Assert.Equal(4, File.ReadAllLines(Cartella & "/ARCHIVI/Particelle/PARTICELLE-F205-12.txt").Length)
    End Sub
End Class
