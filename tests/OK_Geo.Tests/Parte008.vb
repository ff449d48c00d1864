''' <summary>The launcher OK_GeoMappa (008). Its Load ends the process when the licence is refused,
''' so the jobs behind the check run on a Form1 whose Load has not run: the test does what Load
''' does before the check, and sets Logato itself after it.</summary>
Public Class Parte008
    Private Function Lanciatore(Optional Logato As Integer = 1) As OK_GeoMappa2025.Form1
        Prepara()
        OK_GeoMappa2025.OK_Geo.CreaCartellaOK_Geo()
        OK_GeoMappa2025.Pregeo.CaricaRisorsePregeo()
        OK_GeoMappa2025.TEMPOSCADUTO.TempoScadutoNew()
        ' Logato must be 0 straight after TempoScadutoNew, so every test starts unregistered. The
        ' default of 1 then lets the menu paths past the check; MenuAccount passes 0 to keep them
        ' blocked.
        Assert.Equal(0, OK_GeoMappa2025.TEMPOSCADUTO.Logato)
        OK_GeoMappa2025.TEMPOSCADUTO.Logato = Logato
        Return New OK_GeoMappa2025.Form1
    End Function

    Private Function Cartella() As String
        Return OK_GeoMappa2025.OK_Geo.CartellaOK_Geo
    End Function

    <Fact>
    Public Sub AvvioRifiutatoAvviaIlModuloDiContattoEFinisce()
        Dim Casa = Prepara()
        Dim Bin = CartellaProgramma("OK_GeoMappa.exe", "OK_modulodicontatto.exe")
        Dim Avvio As New ProcessStartInfo("mono", Path.Combine(Bin, "OK_GeoMappa.exe")) With {.UseShellExecute = False}
        Using Lanciatore As Process = Process.Start(Avvio)
            ' WaitForExit(60000) returns False on timeout, so a launcher that does not end within
            ' a minute fails the test.
            Assert.True(Lanciatore.WaitForExit(60000))
        End Using
        Assert.Contains("OK_modulodicontatto.exe", ProgrammiAvviati())
        ' The cfg folder under Prepara's home must exist even though the refused run ends the
        ' process.
        Assert.True(Directory.Exists(Path.Combine(Casa, "OK_GEO", "risorse", "cfg")))
    End Sub

    <Fact>
    Public Sub PulsantiAvvianoIModuli()
        Prepara()
        ' In these Clicca runs, "fatto" in the output goes with a click after which the program
        ' carries on. Tests of buttons that end the program expect it to be absent.
        Assert.Equal("fatto" & vbLf, Clicca("OK_GeoMappa.exe", "Form1", "Button5", Finti:={"ok_autotipologie.EXE"}))
        Assert.Contains("ok_autotipologie.EXE", ProgrammiAvviati())
        Dim F = Lanciatore()
        Clic(F.Button13)
        Assert.Equal({"Il modulo OK_Misurate non è installato!"}, Messaggi)
    End Sub

    <Fact>
    Public Sub SenzaComuntDatIPulsantiPregeoRifiutano()
        Dim F = Lanciatore()
        File.Delete(OK_GeoMappa2025.Pregeo.DrivePregeoProg & "/pregeo/exe/Comunt.DAT")
        ' Pregeo resources are reloaded after the delete. Messaggi is cleared so that only the two
        ' refusals below are counted.
        OK_GeoMappa2025.Pregeo.CaricaRisorsePregeo()
        Messaggi.Clear()
        Clic(F.Button41)
        F.ToolStripMenuItem6.PerformClick()
        Assert.Equal(2, Messaggi.Count)
        Assert.StartsWith("Il file Comunt.DAT NON è stato trovato.", Messaggi(0))
        ' The two refusals differ: one says "NON" and the other "non", which tells apart the
        ' button's message and the menu's.
        Assert.StartsWith("Il file Comunt.DAT non è stato trovato.", Messaggi(1))
    End Sub

    <Fact>
    Public Sub DaCXFaDXFAvviaEstratti2DXF()
        Prepara()
        Dim Uscita = Clicca("OK_GeoMappa.exe", "Form1", "Button1", Finti:={"Estratti2DXF.exe"})
        Assert.DoesNotContain("fatto", Uscita)
        Assert.Contains("Estratti2DXF.exe CXF2WEGIS", ProgrammiAvviati())
    End Sub

    <Fact>
    Public Sub CXFTrascinatoVieneConservatoPerEstratti2DXF()
        Dim Casa = Prepara()
        Dim Foglio = Path.Combine(Casa, "Foglio12.cxf")
        File.WriteAllText(Foglio, "MAPPA")
        ' The cxf file given to Clicca must be stored as the LinkCXF.TXT text, exactly as its full
        ' path.
        Dim Uscita = Clicca("OK_GeoMappa.exe", "Form1", "Button1", Foglio, {"Estratti2DXF.exe"})
        Assert.DoesNotContain("fatto", Uscita)
        Assert.Equal(Foglio, File.ReadAllText(Path.Combine(Casa, "OK_GEO", "risorse", "cfg", "LinkCXF.TXT")))
        Assert.Contains("Estratti2DXF.exe CXF2WEGIS", ProgrammiAvviati())
        ' Another type of file is ignored.
        Dim Testo = Path.Combine(Casa, "nota.txt")
        File.WriteAllText(Testo, "x")
        ' Given a .txt instead, Button1 starts nothing and the program carries on.
        Assert.Contains("fatto", Clicca("OK_GeoMappa.exe", "Form1", "Button1", Testo))
    End Sub

    <Fact>
    Public Sub QualitaInOrdineAlfabeticoENumerico()
        Dim F = Lanciatore()
        F.QualitàToolStripMenuItem.PerformClick()
        Assert.Contains("notepad.exe " & OK_GeoMappa2025.Pregeo.DrivePregeoProg & "\pregeo\exe\qualita.txt", ProgrammiAvviati())
        F.QualitàOrdineNumericoToolStripMenuItem.PerformClick()
        ' The quality list is sorted by code, and each line is padded to 25 characters. For
        ' example, "001 SEMINATIVO" is 14 characters plus 11 spaces, and "282 ENTE URBANO" is 15
        ' plus 10.
        Assert.Equal("001 SEMINATIVO" & Space(11) & vbCrLf & "006 PASCOLO" & Space(14) & vbCrLf & "009 BOSCO ALTO" & Space(11) & vbCrLf &
                     "010 VIGNETO" & Space(14) & vbCrLf & "021 ULIVETO" & Space(14) & vbCrLf & "282 ENTE URBANO" & Space(10) & vbCrLf,
                     File.ReadAllText(Cartella() & "/temp/qualita.TXT"))
        Assert.Contains("NOTEPAD.EXE " & Cartella() & "\temp\qualita.TXT", ProgrammiAvviati())
    End Sub

    <Fact>
    Public Sub ComuniPregeoInNotepad()
        Dim F = Lanciatore()
        F.ToolStripMenuItem6.PerformClick()
        Dim Comuni = File.ReadAllLines(Cartella() & "/temp/comuni.TXT")
        ' comuni.TXT has 6 lines. The second begins with the code and the town name.
        Assert.Equal(6, Comuni.Length)
        Assert.StartsWith("1H501ROMA", Comuni(1))
        Assert.Contains("NOTEPAD.EXE " & Cartella() & "\temp\comuni.TXT", ProgrammiAvviati())
    End Sub

    <Fact>
    Public Sub NormalizzaPregeoConfigEAvviaPregeo()
        Dim F = Lanciatore()
        F.NormalizzaPregeoCONFIGToolStripMenuItem.PerformClick()
        Dim Config = File.ReadAllText(OK_GeoMappa2025.Pregeo.DrivePregeoProg & "/pregeo/exe/pregeo.config")
        ' Normalising removes every empty line, so Versione is followed straight by Distanze.
        Assert.DoesNotContain(vbCrLf & vbCrLf, Config)
        Assert.Contains("Versione=10.00-G APAG 2.15" & vbCrLf & "Distanze=", Config)
        Assert.Equal({"Fatto!."}, Messaggi)
        Assert.Contains("pregeo.exe", ProgrammiAvviati())
    End Sub

    <Fact>
    Public Sub VersioneInternaDiPregeo()
        Dim F = Lanciatore()
        F.InternalVersionToolStripMenuItem.PerformClick()
        Assert.Equal({"Pregeo 10.00-G APAG 2.15"}, Messaggi)
    End Sub

    <Fact>
    Public Sub ConfiguraTecnicoInPregeo()
        Lanciatore()
        Dim T As New OK_GeoMappa2025.Tecnico
        Mostra(T)
        T.DataGridView1.Rows(1).Cells(1).Value = "ROSSI"
        T.Button1.PerformClick()
        Dim Tecnico = File.ReadAllText(OK_GeoMappa2025.Pregeo.DrivePregeoProg & "/pregeo/exe/tecnico.config")
        Assert.Contains("Cognome=ROSSI" & vbCrLf, Tecnico)
        Dim Ancora As New OK_GeoMappa2025.Tecnico
        Mostra(Ancora)
        ' A new Tecnico reads tecnico.config back, so the saved surname appears in its grid.
        Assert.Equal("ROSSI", Ancora.DataGridView1.Rows(1).Cells(1).Value)
        Ancora.Close()
    End Sub

    <Fact>
    Public Sub LancioPregeoSalvaArch2EFinisce()
        Dim Casa = Prepara()
        Dim Uscita = Clicca("OK_GeoMappa.exe", "Form1", "ToolStripButton6")
        Assert.DoesNotContain("fatto", Uscita)
        Assert.Contains("pregeo.exe", ProgrammiAvviati())
        Assert.Single(Directory.GetFiles(Path.Combine(Casa, "Pregeo", "pregeo", "arch", "Backup"), "ARCH2_*.DB"))
    End Sub

    <Fact>
    Public Sub AvvisoTafDopo31GiorniEPulsante28LoRiattiva()
        Dim F = Lanciatore()
        ' The date after "RM" in the file name, in yyMMdd, is 40 days ago, which is past the 31
        ' days after which TafScaduta shows the notice.
        OK_GeoMappa2025.Pregeo.MisurateAssociate = "C:\pregeo\arch\RM" & Format(Today.AddDays(-40), "yyMMdd") & ".DIS"
        F.TafScaduta()
        Assert.Equal({"Avviso Nuove TAF/Misurate"}, Messaggi)
        Clic(OK_GeoMappa2025.My.MyProject.Forms.Form7.Button1)
        Messaggi.Clear()
        F.TafScaduta()
        ' After Form7's Button1 the same old date gives no notice.
        Assert.Empty(Messaggi)
        Clic(F.Button28)
        ' Button28 writes "0" to the NONCHIEDERMELOPIU file.
        Assert.Equal("0", File.ReadAllText(Cartella() & "/risorse/cfg/NONCHIEDERMELOPIUAggiornaTaf.TXT"))
        F = Lanciatore()
        OK_GeoMappa2025.Pregeo.MisurateAssociate = "C:\pregeo\arch\RM" & Format(Today.AddDays(-30), "yyMMdd") & ".DIS"
        F.TafScaduta()
        ' 30 days is within the limit, so no notice is shown. The menu item below shows it anyway.
        Assert.Empty(Messaggi)
        F.AvvisoNuoveTAFMisurateToolStripMenuItem1.PerformClick()
        Assert.Equal({"Avviso Nuove TAF/Misurate"}, Messaggi)
    End Sub

    <Fact>
    Public Sub MenuAccount()
        Dim F = Lanciatore(0)
        F.ScadeIlToolStripMenuItem.PerformClick()
        F.RegistratiToolStripMenuItem.PerformClick()
        F.MostraVersioneToolStripMenuItem.PerformClick()
        ' PictureBox5_DoubleClick is non-public, so it is invoked by reflection with the sender
        ' and EventArgs.Empty.
        F.GetType().GetMethod("PictureBox5_DoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(F, {F.PictureBox5, EventArgs.Empty})
        OK_GeoMappa2025.TEMPOSCADUTO.Logato = 1
        F.GetType().GetMethod("PictureBox5_DoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(F, {F.PictureBox5, EventArgs.Empty})
        ' The five messages come in click order. Only the second double-click, after Logato
        ' becomes 1, gives the last one.
        Assert.Equal({"Scadenza non pervenuta!" & vbCrLf & "Prova domani.", "Il modulo OK_modulodicontatto.exe non è installato!",
                      "OK_GeoMappa" & vbCrLf & "Versione " & OK_GeoMappa2025.TEMPOSCADUTO.Versione & vbCrLf & "Non registrato",
                      "Devi essere Registrato!", "Te me ghè scoperto!"}, Messaggi)
    End Sub

    <Fact>
    Public Sub AvvisoDiAggiornamentoDalSito()
        Lanciatore()
        AvviaServizioWeb()
        ' A local version older than the one the web service reports leads to the update notice.
        ' RispostaMessaggio answers that notice with Yes.
        File.WriteAllText(Application.StartupPath & "/aggiornamento.txt", "2025.01")
        RispostaMessaggio = DialogResult.Yes
        OK_GeoMappa2025.OKGeoMappa.VerificaAggiornamento()
        Assert.Single(Messaggi)
        Assert.StartsWith("È disponibile l'aggiornamento 2026.12", Messaggi(0))
        OK_GeoMappa2025.OKGeoMappa.VerificaAggiornamento()
        ' A second check adds no message, so the notice appears once.
        Assert.Single(Messaggi)
        Dim F As New OK_GeoMappa2025.Form1
        F.VersioneToolStripMenuItem.PerformClick()
        Assert.False(File.Exists(Cartella() & "/risorse/DisattivaAvvisoAggiornamenti.TXT"))
        Assert.Contains("xdg-open https://www.studiotopo.example/collaudo/collaudo.pdf", ProgrammiAvviati())
    End Sub

    <Fact>
    Public Sub CollegamentiCartelleEProgrammiDiWindows()
        Dim F = Lanciatore()
        F.QuoteMedieComuniToolStripMenuItem.PerformClick()
        F.ToolStripMenuItem8.PerformClick()
        F.DocumentiToolStripMenuItem.PerformClick()
        F.ToolStripMenuItem7.PerformClick()
        F.ToolStripButton7.PerformClick()
        F.BloccoNoteToolStripMenuItem.PerformClick()
        F.CalcolatriceToolStripMenuItem.PerformClick()
        F.ExcelToolStripMenuItem.PerformClick()
        Dim Avviati = ProgrammiAvviati()
        ' Paths are matched by their ends, because the folder before them depends on the machine.
        Assert.Contains("\quotamedia.txt" & vbLf, Avviati)
        Assert.Contains("\quotamedia.estesa.txt" & vbLf, Avviati)
        Assert.Contains("xdg-open " & Environment.GetFolderPath(Environment.SpecialFolder.Personal) & vbLf, Avviati)
        Assert.Contains("\Downloads", Avviati)
        Assert.Contains("xdg-open https://t.me/", Avviati)
        Assert.Contains("calculator:", Avviati)
        Assert.Contains("EXCEL", Avviati)
    End Sub

    <Fact>
    Public Sub ScattaUnaFotoSalvaLaFinestra()
        Dim F = Lanciatore()
        Dim Aperta As New OK_GeoMappa2025.Form7
        Mostra(Aperta)
        ' ToolStripButton8, with another window open, saves one Foto_*.PNG into temp.
        F.ToolStripButton8.PerformClick()
        Aperta.Close()
        Assert.Single(Directory.GetFiles(Cartella() & "/temp", "Foto_*.PNG"))
    End Sub

    <Fact>
    Public Sub ChiudiFinisce()
        Prepara()
        ' Empty output means the close button ends the program before the click returns.
        Assert.Equal("", Clicca("OK_GeoMappa.exe", "Form1", "ToolStripButton3"))
    End Sub
End Class
