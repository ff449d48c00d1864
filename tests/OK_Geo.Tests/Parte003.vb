''' <summary>
''' Tests OK_TAFMIS, which downloads a province's TAF and distance archives from the web service,
''' installs them into the Pregeo folders and can split them per comune. Avvia prepares the home,
''' starts the service and creates FIDUCIAL/DATI before the form is built, with an optional hook in
''' between to seed files or settings. Pregeo and OKGeo build paths under the home kept in Casa, so
''' Avvia or Prepara must run first. Jobs that end the process go through Esegui, in a separate mono
''' process driven by xdotool; every other test clicks the form inside this process.
''' </summary>
Public Class Parte003
    ''' <summary>
    ''' Home folder returned by Prepara. Avvia sets it, or a test sets it directly, and Pregeo and
    ''' OKGeo read it.
    ''' </summary>
    Private Casa As String

    ''' <summary>The bench, the web stand-in, then OK_TAFMIS's main window shown (its start).</summary>
    Private Function Avvia(Optional Prima As Action = Nothing) As OK_TAFMIS.Form1
        Casa = Prepara()
        AvviaServizioWeb()
        ' FIDUCIAL/DATI must exist before the hook runs, because the hooks write their files
        ' there.
        Directory.CreateDirectory(Pregeo("FIDUCIAL/DATI"))
        If Prima IsNot Nothing Then Prima()
        Dim F As New OK_TAFMIS.Form1
        Mostra(F)
        Return F
    End Function

    Private Function Pregeo(Nome As String) As String
        Return Path.Combine(Casa, "Pregeo", Nome)
    End Function

    Private Function OKGeo(Nome As String) As String
        Return Path.Combine(Casa, "OK_GEO", Nome)
    End Function

    ''' <summary>Whether a stand-in program of stubs/bin was started on a file of that name.</summary>
    Private Function Avviato(Programma As String, NomeFile As String) As Boolean
        ' ProgrammiAvviati gives one line per start, separated by vbLf. A line matches when it
        ' begins with the program name and a space and ends with the file name, whatever arguments
        ' lie in between.
        Return ProgrammiAvviati().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Any(Function(Riga) Riga.StartsWith(Programma & " ") And Riga.EndsWith(NomeFile))
    End Function

    ''' <summary>A click on a control that has no PerformClick (labels, list boxes).</summary>
    Private Sub Clic(Controllo As Control)
        ' OnClick is looked up on Control itself, so the same protected method serves labels and
        ' list boxes alike.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Controllo, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub AvvioProvinciaComuniPregeoEFileGiaScaricati()
        ' Files already in FIDUCIAL/DATI are listed at startup: H501.TAF by its comune code in
        ' ListBox8, and RM.DDD under its full name in ListBox9.
        Dim F = Avvia(Sub()
                          File.WriteAllText(Pregeo("FIDUCIAL/DATI/H501.TAF"), "")
                          File.WriteAllText(Pregeo("FIDUCIAL/DATI/RM.DDD"), "")
                      End Sub)
        Assert.Equal("RM,ROMA", F.ComboBox1.Text)
        Assert.Equal(2, F.ListBox2.Items.Count)
        Assert.StartsWith("RM|M297|1|0000|FIUMICINO", F.ListBox2.Items(1))
        ' Before any download, Label10 shows the Distanze file named in the prepared
        ' pregeo.config, which ListBox3 also lists.
        Assert.Equal("C:\pregeo\arch\RM240315.DIS", F.Label10.Text)
        Assert.Contains("Distanze=C:\pregeo\arch\RM240315.DIS", F.ListBox3.Items.Cast(Of String))
        Assert.Equal("Pregeo.CONFIG   Versione = PREGEO 10.00-G,APAG 2.15", F.Label4.Text)
        Assert.Equal({"H501"}, F.ListBox8.Items.Cast(Of String))
        Assert.Equal({"RM.DDD"}, F.ListBox9.Items.Cast(Of String))
        Assert.True(F.Button4.Enabled)
        Assert.True(F.CheckBox3.Checked)
    End Sub

    <Fact>
    Public Sub AvvioUltimaProvinciaScaricataESenzaRete()
        Dim Servizio As String = ""
        Dim F = Avvia(Sub()
                          Directory.CreateDirectory(OKGeo("risorse/cfg"))
                          File.WriteAllText(OKGeo("risorse/cfg/UltimaTAF.TXT"), "MI,MILANO")
                          Servizio = Environment.GetEnvironmentVariable("OK_GEO_WEB")
                          ' The service variable is pointed elsewhere only while the form is built
                          ' and is restored right after. The download buttons therefore start
                          ' disabled, while later tests still reach the service.
                          Environment.SetEnvironmentVariable("OK_GEO_WEB", "http://127.0.0.1:9")
                      End Sub)
        Environment.SetEnvironmentVariable("OK_GEO_WEB", Servizio)
        ' At startup the province is read back from UltimaTAF.TXT instead of the default RM.
        Assert.Equal("MI,MILANO", F.ComboBox1.Text)
        Assert.StartsWith("MI|F205|1|0000|MILANO", F.ListBox2.Items(0))
        Assert.False(F.Button4.Enabled)
        Assert.False(F.ToolStripButton9.Enabled)
    End Sub

    <Fact>
    Public Sub ScaricaTafEMisurateConTutteLeOpzioni()
        Dim F = Avvia()
        ' An old TAF.DB is placed here so the test can check that a download with every option
        ' removes it.
        File.WriteAllText(Pregeo("FIDUCIAL/DATI/TAF.DB"), "vecchio")
        F.Button4.PerformClick()
        Assert.EndsWith("Fatto!", Messaggi.Last())
        Assert.True(File.Exists(Pregeo("pregeo/arch/TAF.zip")))
        Assert.Equal(File.ReadAllText(Path.Combine(Radice(), "stubs/tafdis/RM/RM251201.DIS")), File.ReadAllText(Pregeo("FIDUCIAL/DATI/RM.DIS")))
        Assert.StartsWith("RM|H501|1|0000|ROMA", File.ReadAllText(Pregeo("pregeo/arch/RM_COMUNI.DAT")))
        Assert.False(File.Exists(Pregeo("FIDUCIAL/DATI/TAF.DB")))
        ' Aggiorna Pregeo: the misurate and the province of competence.
        Assert.Equal("RM" & vbCrLf, File.ReadAllText(Pregeo("pregeo/Default")))
        ' Label10 now names the freshly downloaded RM251201.DIS in pregeo/arch, and that same path
        ' is written into pregeo.config as Distanze.
        Assert.EndsWith("\pregeo\arch\RM251201.DIS", F.Label10.Text)
        Assert.Contains("Distanze=" & F.Label10.Text, File.ReadAllText(Pregeo("pregeo/exe/pregeo.config")))
        Assert.Contains("Distanze=" & F.Label10.Text, F.ListBox3.Items.Cast(Of String))
        ' Dividi per Comune: a TAF per comune and the readable misurate.
        Assert.Equal({"H501", "M297"}, F.ListBox8.Items.Cast(Of String))
        ' Each line of a comune's TAF is padded to 250 characters plus CRLF, so H501.TAF is 36
        ' lines of 252 bytes. The line at index 17 of M297.TAF confirms the width of 250.
        Assert.Equal(36 * 252, New FileInfo(Pregeo("FIDUCIAL/DATI/H501.TAF")).Length)
        Assert.Equal(250, File.ReadAllLines(Pregeo("FIDUCIAL/DATI/M297.TAF"))(17).Length)
        Assert.Equal({"RM.DDD"}, F.ListBox9.Items.Cast(Of String))
        Assert.Contains(" Media = ", File.ReadAllText(Pregeo("FIDUCIAL/DATI/RM.DDD")))
        ' A successful download stores the province in UltimaTAF.TXT, which the next start reads
        ' back.
        Assert.Equal("RM,ROMA", File.ReadAllText(OKGeo("risorse/cfg/UltimaTAF.TXT")))
    End Sub

    <Fact>
    Public Sub ScaricaSenzaOpzioniLeConservaInOK_TAFMIS()
        Dim F = Avvia()
        File.WriteAllText(Pregeo("FIDUCIAL/DATI/TAF.DB"), "vecchio")
        ' Each checkbox change is saved to OK_TAFMIS.TXT at once, one True/False per line, before
        ' any download.
        F.CheckBox1.Checked = False
        F.CheckBox2.Checked = False
        F.CheckBox3.Checked = False
        Assert.Equal("False" & vbCrLf & "False" & vbCrLf & "False" & vbCrLf, File.ReadAllText(OKGeo("OK_TAFMIS.TXT")))
        F.Button4.PerformClick()
        Assert.EndsWith("Fatto!", Messaggi.Last())
        ' Without options the archive is only unpacked into pregeo/arch. TAF.DB stays,
        ' pregeo.config keeps its old Distanze and no per-comune TAF is made, yet Default is still
        ' set to RM.
        Assert.True(File.Exists(Pregeo("pregeo/arch/RM251201.TAF")))
        Assert.True(File.Exists(Pregeo("FIDUCIAL/DATI/TAF.DB")))
        Assert.Equal("RM" & vbCrLf, File.ReadAllText(Pregeo("pregeo/Default")))
        Assert.Contains("Distanze=C:\pregeo\arch\RM240315.DIS", File.ReadAllText(Pregeo("pregeo/exe/pregeo.config")))
        Assert.False(File.Exists(Pregeo("FIDUCIAL/DATI/H501.TAF")))
        ' A second form reads the saved switches back, so its CheckBox3 starts unchecked.
        Dim G As New OK_TAFMIS.Form1
        Mostra(G)
        Assert.False(G.CheckBox3.Checked)
    End Sub

    <Fact>
    Public Sub ScaricaErrori()
        Dim F = Avvia()
        ' A province that the service does not have: every try fails.
        F.ComboBox1.Text = "VV,VIBO VALENTIA"
        F.Button4.PerformClick()
        ' Every attempt for VV fails, and the label ends on the failure text.
        Assert.Contains("NON RIUSCITO!", F.Label1.Text)
        ' Too small an archive.
        F.ComboBox1.Text = "MI,MILANO"
        F.Button4.PerformClick()
        Assert.Contains("POTREBBE NON ESSERE VALIDO!", F.Label1.Text)
        Assert.Equal("Il file scaricato non è corretto!", Messaggi.Last())
        ' The undersized MI archive is rejected, and TAF.zip is not kept in pregeo/arch.
        Assert.False(File.Exists(Pregeo("pregeo/arch/TAF.zip")))
        ' No comma in the province.
        F.ComboBox1.Text = "RM"
        Assert.Throws(Of IndexOutOfRangeException)(Sub() F.Button4.PerformClick())
        F.ComboBox1.Text = ""
        ' An empty province stops the click with a request to choose one.
        F.Button4.PerformClick()
        Assert.Equal("Selezionare una Provincia!", Messaggi.Last())
    End Sub

    <Fact>
    Public Sub CambioProvincia()
        Dim F = Avvia()
        ' Choosing MI rewrites Button4's caption and reloads ListBox2 with MI's comuni only.
        F.ComboBox1.SelectedItem = "MI,MILANO"
        Assert.Equal("Scarica (TAF - MIS) MI,MILANO", F.Button4.Text)
        Assert.Equal(1, F.ListBox2.Items.Count)
        Assert.StartsWith("MI|F205|", F.ListBox2.Items(0))
    End Sub

    <Fact>
    Public Sub TafDelComuneComeFiducial88()
        ' Fixed-width fields: comune code, a six-digit point number, a name of 60 characters, two
        ' coordinates 14 wide, a single character, a height 10 wide, a single character and a
        ' date. The file holds the record twice, with point numbers 012007 and 012108.
        Dim Record As String = "H501 012007" & "PALO ENEL".PadRight(60) & "-10481.415".PadLeft(14) & "1769.169".PadLeft(14) & "1" & "58.19".PadLeft(10) & "1" & "12/10/2010"
        Dim F = Avvia(Sub() File.WriteAllText(Pregeo("FIDUCIAL/DATI/H501.TAF"), Record.PadRight(250) & vbCrLf & Record.Replace("012007", "012108").PadRight(250) & vbCrLf))
        ' A click with nothing selected only asks for a file.
        Clic(F.ListBox8)
        Assert.Equal("Seleziona un file TAF o scarica una Provincia.", Messaggi.Last())
        F.ListBox8.SelectedIndex = 0
        Clic(F.ListBox8)
        ' Each record yields two Fiducial 88 lines, the first without and the second with its
        ' height. Point 012007 becomes PF07/0120: its last two digits, then its first four,
        ' followed by the comune code. The coordinates are copied as written.
        Assert.Equal({"8|PF07/0120/H501|-10481.415|1769.169|", "8|PF07/0120/H501|-10481.415|1769.169|58.19|", "8|PF08/0121/H501|-10481.415|1769.169|", "8|PF08/0121/H501|-10481.415|1769.169|58.19|"},
                     File.ReadAllLines(OKGeo("temp/Fiducial88.TXT")))
        Assert.True(Avviato("NOTEPAD.EXE", "\temp\Fiducial88.TXT"))
    End Sub

    ''' <summary>Runs bin/OK_TAFMIS.exe in its own process (for the jobs that end with End), beside a
    ''' stand-in OK_GeoMappa.EXE that notes its start; Azione (a shell command, xdotool) acts on its
    ''' windows, once the windows of this process are hidden. Returns the exit code, -1 if it is still running after 30 s.</summary>
    Private Function Esegui(Azione As String) As Integer
        Dim Cartella As String = CartellaProgramma("OK_TAFMIS.exe", "OK_GeoMappa.EXE")
        ' Every form of this process is hidden, so xdotool's --onlyvisible search finds only the
        ' windows of the started program.
        Application.OpenForms.Cast(Of Form).ToList().ForEach(Sub(Finestra) Finestra.Hide())
        Attendi(200)
        ' The program and the action run side by side. The action gets up to 30 s, then the
        ' program another 30 s to exit, after which it is killed and -1 returned.
        Using Programma As Process = Process.Start(New ProcessStartInfo("mono", "OK_TAFMIS.exe") With {.UseShellExecute = False, .WorkingDirectory = Cartella})
            ' The action runs in tests/OK_Geo.Tests/dati/003, so scripts there such as
            ' ChiudiFinestra.py are found by their relative name.
            Process.Start(New ProcessStartInfo("sh", "-c """ & Azione & """") With {.UseShellExecute = False, .WorkingDirectory = Path.Combine(Radice(), "tests", "OK_Geo.Tests", "dati", "003")}).WaitForExit(30000)
            If Programma.WaitForExit(30000) Then Return Programma.ExitCode
            Programma.Kill()
            Return -1
        End Using
    End Function

    <Fact>
    Public Sub ChiusuraDellaFinestraTornaAGeomappa()
        Prepara()
        ' The window is found by its title and closed by the script. The program must then exit
        ' with 0 after starting OK_GeoMappa.EXE.
        Assert.Equal(0, Esegui("W=$(timeout 25 xdotool search --sync --onlyvisible --name 'Gestione TAF - Misurate' | head -1); sleep 2; python3 ChiudiFinestra.py $W"))
        Assert.StartsWith("OK_GeoMappa.EXE", ProgrammiAvviati())
    End Sub

    <Fact>
    Public Sub PregeoNonRiconosciutoFinisce()
        Casa = Prepara()
        ' Without pregeo.config the program shows a window titled OK_TAFMIS. Pressing Return
        ' dismisses it, and the program still exits with 0 after starting OK_GeoMappa.EXE.
        File.Delete(Pregeo("pregeo/exe/pregeo.config"))
        Assert.Equal(0, Esegui("W=$(timeout 25 xdotool search --sync --onlyvisible --name '^OK_TAFMIS$' | head -1); sleep 1; xdotool windowfocus $W key Return"))
        Assert.StartsWith("OK_GeoMappa.EXE", ProgrammiAvviati())
    End Sub

    <Fact>
    Public Sub ApreIFileEIlSito()
        Dim F = Avvia(Sub() File.WriteAllText(Pregeo("FIDUCIAL/DATI/RM.DDD"), ""))
        ' Selecting the entry in ListBox9 opens it in NOTEPAD.EXE. Each click that follows opens
        ' one more file or folder.
        F.ListBox9.SelectedIndex = 0
        Assert.True(Avviato("NOTEPAD.EXE", "\FIDUCIAL\DATI\RM.DDD"))
        Clic(F.ListBox2)
        Assert.True(Avviato("NOTEPAD.EXE", "\pregeo\arch\RM_COMUNI.DAT"))
        Clic(F.ListBox3)
        Assert.True(Avviato("NOTEPAD.EXE", "\pregeo\exe\pregeo.config"))
        Clic(F.Label10)
        Assert.True(Avviato("NOTEPAD.EXE", "C:\pregeo\arch\RM240315.DIS"))
        Clic(F.Label5)
        Assert.True(Avviato("xdg-open", "\FIDUCIAL\DATI"))
        ' Label1's text is written to InfoScaricoTAF_DIS.TXT, and that file is then opened.
        F.Label1.Text = "Scarico Misurate di : ROMA (RM)"
        Clic(F.Label1)
        Assert.Equal(F.Label1.Text, File.ReadAllText(OKGeo("temp/InfoScaricoTAF_DIS.TXT")))
        Assert.True(Avviato("NOTEPAD.EXE", "\temp\InfoScaricoTAF_DIS.TXT"))
        Clic(F.Label6)
        Assert.True(Avviato("xdg-open", "/OK_GeoMappa/OK_GeoMappa.htm"))
        Clic(F.Label7)
        Assert.Equal("La lista dei Comuni è solo per Informazione!", Messaggi.Last())
        ' With Label10 empty, the click reports that no distances file is linked instead of
        ' opening one.
        F.Label10.Text = ""
        Clic(F.Label10)
        Assert.Equal("Nessuna Misurata associata a Pregeo|", Messaggi.Last())
    End Sub

    <Fact>
    Public Sub AltriModuliPregeoEChiudi()
        Dim F = Avvia()
        ' Modules absent from the bench are reported by message. ToolStripButton2 also closes the
        ' form, so a new form is made for each later button.
        Clic(F.Label8)
        Assert.Equal("Il modulo OK_Misurate.exe non è installato!", Messaggi.Last())
        F.ToolStripButton2.PerformClick()
        Assert.Equal("Il modulo OK_GeoETM.EXE non è installato!", Messaggi.Last())
        Assert.True(F.IsDisposed)
        F = New OK_TAFMIS.Form1
        Mostra(F)
        F.ToolStripButton5.PerformClick()
        Assert.Equal("Il modulo OK_Misurate non è installato!", Messaggi.Last())
        F = New OK_TAFMIS.Form1
        Mostra(F)
        F.ToolStripButton6.PerformClick()
        ' ToolStripButton6 starts pregeo.exe, leaves one backup in pregeo/arch/Backup and closes
        ' the form.
        Assert.StartsWith("pregeo.exe", ProgrammiAvviati())
        Assert.Single(Directory.GetFiles(Pregeo("pregeo/arch/Backup")))
        Assert.True(F.IsDisposed)
        F = New OK_TAFMIS.Form1
        Mostra(F)
        F.ToolStripButton3.PerformClick()
        Assert.True(F.IsDisposed)
        ' Scarico Monografie starts OK_MONOGRAFIE.exe, whatever the case.
        Assert.Equal("fatto" & vbLf, Clicca("OK_TAFMIS.exe", "Form1", "ToolStripButton4", Finti:={"OK_MONOGRAFIE.exe"}))
        Assert.Contains("OK_MONOGRAFIE.exe", ProgrammiAvviati())
    End Sub

    <Fact>
    Public Sub FotoCollegamentoSulDesktopEDownloadAgenzia()
        Dim F = Avvia()
        ' ToolStripButton8 saves a Foto_*.PNG, and ToolStripButton10 writes a desktop entry whose
        ' Exec line runs the current executable through mono.
        F.ToolStripButton8.PerformClick()
        Assert.Single(Directory.GetFiles(OKGeo("temp"), "Foto_*.PNG"))
        F.ToolStripButton10.PerformClick()
        Assert.Contains("Exec=mono """ & Application.ExecutablePath & """", File.ReadAllText(Path.Combine(Casa, "Desktop", "TAF Misurate.desktop")))
        ' ToolStripButton9 only shows a message here, so Form2 is then opened on its own.
        F.ToolStripButton9.PerformClick()
        Assert.Equal("Download Agenzia", Messaggi.Last())
        Dim G As New OK_TAFMIS.Form2
        Mostra(G)
        ' Form2 starts on the current province, RM.
        Assert.Equal("RM,ROMA", G.ComboBox1.Text)
        ' Button2 requests the distances file (tipofile=DIST) and Button1 the TAF. Each sends the
        ' province code followed by 1 as iduff.
        G.Button2.PerformClick()
        Assert.True(Avviato("xdg-open", "/servizi/TafDis/download.php?&tipofile=DIST&iduff=RM1"))
        G.ComboBox1.SelectedItem = "MI,MILANO"
        G.Button1.PerformClick()
        Assert.True(Avviato("xdg-open", "/servizi/TafDis/download.php?&tipofile=TAF&iduff=MI1"))
    End Sub
End Class
