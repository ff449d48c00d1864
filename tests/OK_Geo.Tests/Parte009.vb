''' <summary>OK_MONOGRAFIE (009): the monographs of the trust points, from the Monografie service of
''' the web stand-in (stubs/web/monografie.py, PDFs in stubs/monografie/VIBOVALENTIA/F537/12).
''' Under Mono its Load takes about 25 s (1190 sheets added one by one to a ListBox), so the
''' toolbar jobs run on a form that is not shown, after what Load does before them.</summary>
Public Class Parte009
    ''' <summary>
    ''' Monografie prepares everything the form's Load needs before the form is created: the data
    ''' folders, the web service, the OK_Geo folder and the Pregeo resources. Load then runs inside
    ''' Mostra. With Mostrata False the form is never shown, so Load does not run, and the toolbar
    ''' buttons act on controls that hold only what the designer set.
    ''' </summary>
    Private Function Monografie(Optional Mostrata As Boolean = True) As OK_MONOGRAFIE.Form2
        Prepara()
        AvviaServizioWeb()
        OK_MONOGRAFIE.OK_Geo.CreaCartellaOK_Geo()
        OK_MONOGRAFIE.Pregeo.CaricaRisorsePregeo()
        Dim F As New OK_MONOGRAFIE.Form2
        If Mostrata Then Mostra(F)
        Return F
    End Function

    ''' <summary>
    ''' Archivio ends with a slash, so a bare file name can be appended to it, as in Archivio()
    ''' &amp; "F537_12_PF02.PDF".
    ''' </summary>
    Private Function Archivio() As String
        Return OK_MONOGRAFIE.Pregeo.DrivePregeoProg & "/fiducial/monografie/"
    End Function

    ' Provinces MI, RM, VV (Prosigle.txt); comuni of VV: F537, D122 (Comunt.DAT).
    Private Sub Scegli(F As OK_MONOGRAFIE.Form2, Provincia As Integer, Comune As Integer, Foglio As Integer)
        ' The lists are picked in the order province, comune, sheet, and each is clicked after its
        ' index is set, because a province click is what fills the comuni list (see the start-up
        ' test). Foglio counts from 1, so Foglio 12 selects index 11.
        F.ListBox3.SelectedIndex = Provincia : Clic(F.ListBox3)
        F.ListBox2.SelectedIndex = Comune : Clic(F.ListBox2)
        F.ListBox4.SelectedIndex = Foglio - 1 : Clic(F.ListBox4)
    End Sub

    <Fact>
    Public Sub AvvioElencaProvinceFogliArchivioUltimaSceltaESiSceglie()
        Prepara()
        ' Load restores these saved choices, which is why the asserts below expect province index
        ' 2 (VV), TextBox2 F537 and TextBox1 12.
        SaveSetting("OK_GeoMappa", "OK_GeoETM", "PROVINCIAMONOGRAFIE", "VV")
        SaveSetting("OK_GeoMappa", "OK_GeoETM", "COMUNEMONOGRAFIE", "F537")
        SaveSetting("OK_GeoMappa", "OK_GeoETM", "FOGLIOMONOGRAFIE", "12")
        Dim Pregeo = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "Pregeo")
        Directory.CreateDirectory(Pregeo & "/fiducial/monografie")
        ' A file already in the archive must show up in ListBox5 once Load has run.
        File.WriteAllText(Pregeo & "/fiducial/monografie/PF09.PDF", "%PDF")
        AvviaServizioWeb()
        Dim F As New OK_MONOGRAFIE.Form2
        Mostra(F)
        ' Three provinces, 5 rows in ListBox7 and 1190 sheets: these counts come from the resource
        ' files Load reads.
        Assert.Equal({"MI,MILANO", "RM,ROMA", "VV,VIBO VALENTIA"}, F.ListBox3.Items.Cast(Of String))
        Assert.Equal(2, F.ListBox3.SelectedIndex)
        Assert.Equal(5, F.ListBox7.Items.Count)
        Assert.Equal(1190, F.ListBox4.Items.Count)
        Assert.Equal({"PF09.PDF"}, F.ListBox5.Items.Cast(Of String))
        Assert.Equal("F537", F.TextBox2.Text)
        Assert.Equal("12", F.TextBox1.Text)
        ' Picking: a province lists its comuni, typing selects one, a click takes its code.
        F.ListBox3.SelectedIndex = 1 : Clic(F.ListBox3)
        Assert.Equal("RM", F.Controls.Find("TextBox3", True)(0).Text)
        Assert.Equal(2, F.ListBox2.Items.Count)
        Assert.StartsWith("RM|H501|1|0000|ROMA ", F.ListBox2.Items(0))
        ' Typing the code in lower case still selects the matching comune, at index 1, and the
        ' click then writes it back in upper case.
        F.TextBox2.Text = "m297"
        Assert.Equal(1, F.ListBox2.SelectedIndex)
        Clic(F.ListBox2)
        Assert.Equal("M297", F.TextBox2.Text)
        ' Index 6 is sheet 7; the text box may hold padding, hence the Trim.
        F.ListBox4.SelectedIndex = 6 : Clic(F.ListBox4)
        Assert.Equal("7", Trim(F.TextBox1.Text))
        F.Dispose()
    End Sub

    <Fact>
    Public Sub CercaScaricaTutteEApreLeMonografie()
        Dim F = Monografie()
        ' Province 2 is VV, comune 0 is F537, sheet 12.
        Scegli(F, 2, 0, 12)
        F.Button1.PerformClick()
        Assert.Equal("Monografie trovate : 2", F.Label9.Text)
        Assert.Equal({"F537_12_PF01", "F537_12_PF02"}, F.ListBox6.Items.Cast(Of String))
        ' The order of ListBox5 is not asserted, so its names are sorted before comparing;
        ' ListBox6 lists the same monographs without the extension.
        Assert.Equal({"F537_12_PF01.PDF", "F537_12_PF02.PDF"}, F.ListBox5.Items.Cast(Of String).OrderBy(Function(N) N))
        ' The downloaded PDF must match the served one byte for byte.
        Assert.Equal(File.ReadAllBytes(Path.Combine(Radice(), "stubs/monografie/VIBOVALENTIA/F537/12/F537_12_PF02.PDF")), File.ReadAllBytes(Archivio() & "F537_12_PF02.PDF"))
        Assert.EndsWith("Monografie Scaricate 2", Messaggi.Single())
        ' One from the list is downloaded again and opened; then one from the archive, the archive
        ' folder and the Agenzia's page.
        File.Delete(Archivio() & "F537_12_PF01.PDF")
        ' PF01 was deleted just before, so this click can only open it if it is downloaded again.
        F.ListBox6.SelectedIndex = 0 : Clic(F.ListBox6)
        Assert.True(File.Exists(Archivio() & "F537_12_PF01.PDF"))
        F.ListBox5.SelectedIndex = F.ListBox5.Items.IndexOf("F537_12_PF02.PDF")
        Clic(F.Label7)
        F.ToolStripButton4.PerformClick()
        ' Backslashes are turned into slashes, so the paths compare whatever separator the program
        ' uses.
        Dim Avviati = ProgrammiAvviati().Replace("\", "/")
        Assert.Contains("explorer.exe " & Archivio() & "F537_12_PF01.PDF" & vbLf, Avviati)
        Assert.Contains("explorer.exe " & Archivio() & "F537_12_PF02.PDF" & vbLf, Avviati)
        Assert.Contains("xdg-open " & Archivio().TrimEnd("/"c) & vbLf, Avviati)
        Assert.Contains("xdg-open http://www1.agenziaentrate.gov.it/servizi/Monografie/ricerca.php", Avviati)
        F.Dispose()
    End Sub

    <Fact>
    Public Sub CercaRifiutaCampiVuotiAltraProvinciaENessunaRisposta()
        Dim F = Monografie()
        ' The four Button1 presses below give, in order, the four messages asserted at the end: no
        ' province, no sheet, a search that found nothing, and a service that cannot be reached.
        F.Controls.Find("TextBox3", True)(0).Text = "" : F.TextBox2.Text = "" : F.TextBox1.Text = ""
        F.Button1.PerformClick()
        Scegli(F, 2, 0, 12)
        F.TextBox1.Text = ""
        F.Button1.PerformClick()
        ' The province is sent: F537 is not a comune of Rome's province.
        Scegli(F, 1, 0, 12)
        F.TextBox2.Text = "F537"
        F.Button1.PerformClick()
        Assert.Equal("Monografie trovate : 0", F.Label9.Text)
        Dim Servizio = Environment.GetEnvironmentVariable("OK_GEO_WEB")
        ' The service is pointed at a local port where the request fails. The Finally block
        ' restores the old value so that later tests reach the service again.
        Environment.SetEnvironmentVariable("OK_GEO_WEB", "http://127.0.0.1:9")
        Try
            F.Button1.PerformClick()
        Finally
            Environment.SetEnvironmentVariable("OK_GEO_WEB", Servizio)
        End Try
        Assert.Equal(4, Messaggi.Count)
        Assert.Equal({"Selezionare una Provincia!", "Selezionare un foglio!", "Prima si cerca e poi puoi scaricare!!!"}, Messaggi.Take(3))
        Assert.EndsWith("Verificare connessione Internet!", Messaggi(3))
        F.Dispose()
    End Sub

    <Fact>
    Public Sub TornaAOKGeoMappaEChiudendoLaFinestraSalvaLaSceltaEScattaUnaFoto()
        ' ToolStripButton5 disposes even a form that was never shown.
        Dim F = Monografie(False)
        F.ToolStripButton5.PerformClick()
        Assert.True(F.IsDisposed)
        F = New OK_MONOGRAFIE.Form2
        Mostra(F)
        ' ToolStripButton9 leaves exactly one Foto_*.PNG in the temp folder of OK_Geo.
        F.ToolStripButton9.PerformClick()
        Assert.Single(Directory.GetFiles(OK_MONOGRAFIE.OK_Geo.CartellaOK_Geo & "/temp", "Foto_*.PNG"))
        Scegli(F, 1, 0, 7)
        ' Closing the form stores the last choice (RM, H501, sheet 7) in the OK_GeoMappa settings
        ' read at the start; the sheet may be padded, hence the Trim.
        F.Close()
        ' AttivaModulo looks beside the test host, where the launcher is not.
        Assert.Equal({"Il modulo OK_GeoMappa.EXE non è installato!", "Il modulo OK_GeoMappa.EXE non è installato!"}, Messaggi)
        Assert.Equal("RM", GetSetting("OK_GeoMappa", "OK_GeoETM", "PROVINCIAMONOGRAFIE"))
        Assert.Equal("H501", GetSetting("OK_GeoMappa", "OK_GeoETM", "COMUNEMONOGRAFIE"))
        Assert.Equal("7", Trim(GetSetting("OK_GeoMappa", "OK_GeoETM", "FOGLIOMONOGRAFIE")))
    End Sub

    <Fact>
    Public Sub AvviaPregeoGliAltriModuliEAggiungeAlDesktop()
        ' Starting Pregeo also leaves exactly one file in its archive Backup folder.
        Monografie(False).ToolStripButton6.PerformClick()
        Assert.Contains("pregeo.exe", ProgrammiAvviati())
        Assert.Single(Directory.GetFiles(OK_MONOGRAFIE.Pregeo.DrivePregeoProg & "/pregeo/arch/Backup"))
        ' Each button is pressed on a new form that is never shown, so only its message is
        ' checked.
        Call New OK_MONOGRAFIE.Form2().ToolStripButton2.PerformClick()
        Call New OK_MONOGRAFIE.Form2().ToolStripButton7.PerformClick()
        Call New OK_MONOGRAFIE.Form2().ToolStripButton8.PerformClick()
        Assert.Equal({"Il modulo OK_TafMis non è installato!", "Il modulo OK_GeoETM non è installato!", "Il modulo OK_Misurate non è installato!"}, Messaggi)
        ' ToolStripButton11 writes a desktop entry that starts the program through mono.
        Call New OK_MONOGRAFIE.Form2().ToolStripButton11.PerformClick()
        Dim Desk = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        Assert.Contains("Exec=mono ", File.ReadAllText(Path.Combine(Desk, "Gestione Monografie.desktop")))
    End Sub

    <Fact>
    Public Sub ChiudiFinisceIlProgrammaOKGeoMappaLoAvvia()
        Prepara()
        ' Clicca drives the real executable. ToolStripButton3 ends it without the "fatto" output;
        ' ToolStripButton5, with OK_GeoMappa.exe among Finti, reports "fatto", and the log shows
        ' that program started exactly once.
        Assert.DoesNotContain("fatto", Clicca("OK_MONOGRAFIE.exe", "Form2", "ToolStripButton3"))
        Assert.Contains("fatto", Clicca("OK_MONOGRAFIE.exe", "Form2", "ToolStripButton5", Finti:={"OK_GeoMappa.exe"}))
        Assert.Equal("OK_GeoMappa.exe " & vbLf, ProgrammiAvviati())
    End Sub
End Class
