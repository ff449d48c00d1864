''' <summary>
''' Tests ELAB2DXF, which turns Pregeo librettos, XYZ coordinate lists, pasted elaboration text and
''' CSV extracts into DXF, and reads DXF back into CSV. Its settings live in the shared
''' ELAB2DXF.Configurazione, so Predefinite resets them before a form is built; Elab then prepares
''' the home and the web service and shows Form1. Lavoro writes the sample libretto and XYZ into
''' HOME/lavoro, and their paths reach the program through FileScelti or the command line. The
''' checks read the written DXF or CSV, the All2All files in OK_GEO/risorse/cfg and the recorded
''' messages, and one DXF is also read back with ezdxf.
''' </summary>
Public Class Parte004
    ' A Pregeo libretto: station S1 observing 1 and 2, a line 1-2-3; its XYZ (name,North,East,height).
    Private Const Libretto As String = "1|S1|1.500|" & vbCrLf & "2|1|100.0000|100.0000|10.000|1.500|" & vbCrLf & "2|2|150.0000|100.0000|14.142|1.500|" & vbCrLf & "7|1|2|3|" & vbCrLf
    ''' <summary>
    ''' Point 1 carries a height of 9999 and point 3 a North of seven integer digits; the All2All
    ''' test follows both values through the conversion.
    ''' </summary>
    Private Const XYZ As String = "S1,2000.000,1000.000,10.000" & vbCrLf & "1,2000.000,1010.000,9999.000" & vbCrLf & "2,2010.000,1010.000,11.500" & vbCrLf & "3,2019999.500,1000.000,10.200" & vbCrLf

    ' The settings as a first start finds them (they stay in the module from test to test).
    Private Sub Predefinite()
        ' Without this reset, a value set by one test, such as Export = 1, would carry over into
        ' the next.
        ELAB2DXF.Configurazione.LayerPunti = "PUNTI" : ELAB2DXF.Configurazione.DistanzaNomi = "1.5" : ELAB2DXF.Configurazione.Export = 0
        ELAB2DXF.Configurazione.AzzeraQuote = 0 : ELAB2DXF.Configurazione.EliminaDescrizione = 0 : ELAB2DXF.Configurazione.CercaIlPiuVicino = 0
    End Sub

    Private Function Elab() As ELAB2DXF.Form1
        Prepara()
        Predefinite()
        AvviaServizioWeb()
        Dim F As New ELAB2DXF.Form1
        Mostra(F)
        Return F
    End Function

    ' The libretto and its XYZ in HOME/lavoro (the DAT only when ConDAT).
    Private Function Lavoro(Optional ConDAT As Boolean = True) As String
        Dim Cartella = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "lavoro")
        Directory.CreateDirectory(Cartella)
        File.WriteAllText(Path.Combine(Cartella, "RILIEVO.XYZ"), XYZ)
        ' The DAT is deleted first, so ConDAT = False really leaves no libretto from an earlier
        ' call.
        File.Delete(Path.Combine(Cartella, "RILIEVO.DAT"))
        If ConDAT Then File.WriteAllText(Path.Combine(Cartella, "RILIEVO.DAT"), Libretto)
        ' Returns the XYZ path; callers that need the DAT change the extension.
        Return Path.Combine(Cartella, "RILIEVO.XYZ")
    End Function

    Private Function Cfg(Nome As String) As String
        ' Reads a file from the program's risorse/cfg folder under its OK_GEO path.
        Return File.ReadAllText(ELAB2DXF.OK_Geo.CartellaOK_Geo & "/risorse/cfg/" & Nome)
    End Function

    <Fact>
    Public Sub AvvioEtichettaImpostazioniAggiornamento()
        Prepara()
        Predefinite()
        Directory.CreateDirectory(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "OK_GEO", "risorse", "cfg"))
        ' Only three keys are given, so LayerNomi, missing from the file, keeps its default NOMI.
        File.WriteAllText(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "OK_GEO", "risorse", "cfg", "Elab2DXF.TXT"), "LAYERPUNTI=PT" & vbCrLf & "DISTANZANOMI=2.5" & vbCrLf & "EXPORT=1" & vbCrLf)
        AvviaServizioWeb()
        Dim F As New ELAB2DXF.Form1
        Mostra(F)
        Assert.Equal("Attivo", F.ToolStripButton1.Text)
        Assert.Equal("PT", ELAB2DXF.Configurazione.LayerPunti)
        Assert.Equal("2.5", ELAB2DXF.Configurazione.DistanzaNomi)
        Assert.Equal(1, ELAB2DXF.Configurazione.Export)
        Assert.Equal("NOMI", ELAB2DXF.Configurazione.LayerNomi)
        ' The update check writes the web service's reply to temp/aggiornamento.txt.
        Assert.Equal("2026.12", File.ReadAllText(ELAB2DXF.OK_Geo.CartellaOK_Geo & "/temp/aggiornamento.txt").Trim())
        ' Closing the window goes back to the launcher (here a stand-in beside the test host).
        Dim Finto = Path.Combine(Application.StartupPath, "OK_GeoMappa.exe")
        ' A shell script under the launcher's name appends a line to the log that ProgrammiAvviati
        ' reads. It is made executable so that closing the form can start it.
        File.WriteAllText(Finto, "#!/bin/sh" & vbLf & "echo OK_GeoMappa >> ""$OK_GEO_LOG""" & vbLf)
        Process.Start("chmod", "+x """ & Finto & """").WaitForExit()
        Try
            F.Close()
            Assert.Contains("OK_GeoMappa", ProgrammiAvviati())
        Finally
            ' Deleted in Finally so that later tests never find it beside the test host.
            File.Delete(Finto)
        End Try
    End Sub

    ' Started from the Desktop folder: a message, then the program ends.
    <Fact>
    Public Sub AvvioDalDesktopRifiutato()
        Prepara()
        Dim Desktop = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        Directory.CreateDirectory(Desktop)
        ' The program is copied onto the Desktop so that it starts from there.
        File.Copy(Path.Combine(Radice(), "bin", "Elab2DXF.exe"), Path.Combine(Desktop, "Elab2DXF.exe"), True)
        Using Programma As Process = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(Desktop, "Elab2DXF.exe") & """") With {.UseShellExecute = False})
            Dim Finestra As String = ""
            ' Polls xdotool up to 100 times, 200 ms apart, for a window titled exactly Elab2DXF.
            For Attesa As Integer = 1 To 100
                Using Ricerca As Process = Process.Start(New ProcessStartInfo("xdotool", "search --name ^Elab2DXF$") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                    Finestra = Ricerca.StandardOutput.ReadToEnd().Trim()
                End Using
                If Finestra <> "" Then Exit For
                Attendi(200)
            Next
            Assert.NotEqual("", Finestra)
            Attendi(500)
            ' Return goes to the first window id found and dismisses the message. The program must
            ' then end within 20 s.
            Process.Start("xdotool", "key --window " & Finestra.Split()(0) & " Return").WaitForExit()
            Assert.True(AttendiFine(Programma, 20000))
        End Using
        ' The refusal comes before the program creates its OK_GEO/risorse settings folder.
        Assert.False(Directory.Exists(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "OK_GEO", "risorse")))
    End Sub

    ' "OUTDXF<libretto>" on the command line: the DXF of the libretto is written at the start.
    <Fact>
    Public Sub AvvioConOUTDXF()
        Prepara()
        Dim Dat = Path.ChangeExtension(Lavoro(), "DAT")
        File.Delete(Path.ChangeExtension(Dat, "DXF"))
        ' OUTDXF is joined to the DAT path with no space, forming a single argument.
        Using Programma As Process = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(Radice(), "bin", "Elab2DXF.exe") & """ OUTDXF" & Dat) With {.UseShellExecute = False})
            ' Waits up to 100 × 200 ms for the DXF, then kills the program, which stays open after
            ' writing it.
            For Attesa As Integer = 1 To 100
                If File.Exists(Path.ChangeExtension(Dat, "DXF")) Then Exit For
                Attendi(200)
            Next
            Programma.Kill()
        End Using
        Assert.Contains("LIBRETTO", File.ReadAllText(Path.ChangeExtension(Dat, "DXF")))
    End Sub

    <Fact>
    Public Sub XYZConLibrettoInAll2All()
        Dim F = Elab()
        File.WriteAllText(ELAB2DXF.OK_Geo.CartellaOK_Geo & "/temp/vecchio.txt", "x")
        ' The queued path is what Button1's file choice returns, and the DAT beside the XYZ is
        ' taken as its libretto.
        FileScelti.Enqueue(Lavoro())
        F.Button1.PerformClick()
        ' North and East swapped; a height of 9999 becomes 0, other coordinates stay whole.
        Assert.Equal("S1,1000.000,2000.000,10.000" & vbCrLf & "1,1010.000,2000.000,0.000" & vbCrLf & "2,1010.000,2010.000,11.500" & vbCrLf & "3,1000.000,2019999.500,10.200" & vbCrLf, Cfg("All2All.TXT"))
        Assert.Equal(Libretto, Cfg("Libretto_All2All.TXT"))
        ' Loading an XYZ also empties OK_GEO/temp.
        Assert.False(File.Exists(ELAB2DXF.OK_Geo.CartellaOK_Geo & "/temp/vecchio.txt"))
        Assert.Contains("All2All > DXF", Messaggi)
    End Sub

    <Fact>
    Public Sub XYZSenzaLibretto()
        Dim F = Elab()
        ' A stale libretto is left here so the test can show that an XYZ without a DAT deletes it.
        File.WriteAllText(ELAB2DXF.OK_Geo.CartellaOK_Geo & "/risorse/cfg/Libretto_All2All.TXT", "vecchio")
        FileScelti.Enqueue(Lavoro(False))
        F.Button1.PerformClick()
        Assert.False(File.Exists(ELAB2DXF.OK_Geo.CartellaOK_Geo & "/risorse/cfg/Libretto_All2All.TXT"))
        ' The warning about the missing libretto is the first message, shown before the All2All
        ' one.
        Assert.Contains("Non sarà possibile disegnare lo schema del Libretto.", Messaggi(0))
        Assert.Contains("All2All > DXF", Messaggi)
    End Sub

    <Fact>
    Public Sub IncollaRisultatiElaborazione()
        Dim F = Elab()
        File.WriteAllText(ELAB2DXF.OK_Geo.CartellaOK_Geo & "/risorse/cfg/Libretto_All2All.TXT", "vecchio")
        ' Only rows that begin with a point name followed by coordinates are taken, so the
        ' headings and the total line are skipped. Point 7 has no height and gets an empty last
        ' field.
        Clipboard.SetText("ELABORAZIONE DEL LIBRETTO" & vbCrLf & "Punto    Nord        Est        Quota" & vbCrLf & "  S1    2000.000   1000.000    10.000" & vbCrLf & "  7     2003.500   1004.250" & vbCrLf & "Totale punti: 2" & vbCrLf)
        F.Button2.PerformClick()
        ' Nord and Est swap places in All2All.TXT, just as they do when an XYZ is loaded.
        Assert.Equal("S1,1000.000,2000.000,10.000" & vbCrLf & "7,1004.250,2003.500," & vbCrLf, Cfg("All2All.TXT"))
        Assert.False(File.Exists(ELAB2DXF.OK_Geo.CartellaOK_Geo & "/risorse/cfg/Libretto_All2All.TXT"))
        Assert.Contains("All2All > DXF", Messaggi)
    End Sub

    ' All2All draws the points with their labels and the schema of the libretto; a DXF reader reads it.
    <Fact>
    Public Sub All2AllPuntiESchemaInDXF()
        Elab()
        ' Each row holds name, X, Y, height and an optional description; only point 1 has one,
        ' SPIGOLO.
        File.WriteAllText(ELAB2DXF.OK_Geo.CartellaOK_Geo & "/risorse/cfg/All2All.TXT", "S1,1000,2000,10.000" & vbCrLf & "1,1010,2000,0.000,SPIGOLO" & vbCrLf & "2,1010,2010,11.500" & vbCrLf & "3,1000,2010,10.200" & vbCrLf)
        File.WriteAllText(ELAB2DXF.OK_Geo.CartellaOK_Geo & "/risorse/cfg/Libretto_All2All.TXT", Libretto)
        Dim A As New ELAB2DXF.All2All
        Mostra(A)
        Assert.True(A.CheckBox1.Checked)
        Dim DXF = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "punti.DXF")
        FileScelti.Enqueue(DXF)
        A.Button2.PerformClick()
        Dim Testo = File.ReadAllText(DXF)
        Assert.Contains("  0" & vbCrLf & "POINT" & vbCrLf & "  8" & vbCrLf & "PUNTI" & vbCrLf & " 10" & vbCrLf & "1010" & vbCrLf & " 20" & vbCrLf & "2000" & vbCrLf & " 30" & vbCrLf & "0" & vbCrLf, Testo)
        ' The name label sits 0.9 to the right of and 1.2 above its point, at a distance of 1.5,
        ' which is the DistanzaNomi set by Predefinite (0.81 + 1.44 = 2.25 = 1.5²).
        Assert.Contains("TEXT" & vbCrLf & "  8" & vbCrLf & "NOMI" & vbCrLf & " 10" & vbCrLf & "1010.9" & vbCrLf & " 20" & vbCrLf & "2001.2" & vbCrLf & " 30" & vbCrLf & "0" & vbCrLf & " 40" & vbCrLf & "1" & vbCrLf & "  1" & vbCrLf & "1" & vbCrLf, Testo)
        ' The description is placed 2 units below its point, so Y 2000 becomes 1998.
        Assert.Contains("DESCRIZIONI" & vbCrLf & " 10" & vbCrLf & "1010" & vbCrLf & " 20" & vbCrLf & "1998" & vbCrLf, Testo)
        ' Station S1 to 1 and to 2; the 7 record joins 1-2 and 2-3.
        Assert.Equal(3, Testo.Split({"  8" & vbCrLf & "LIBRETTO" & vbCrLf}, StringSplitOptions.None).Length)
        ' A LINEE entity runs from point 2 at (1010, 2010) to X 1000, where point 3 lies.
        Assert.Contains("LINEE" & vbCrLf & " 10" & vbCrLf & "1010" & vbCrLf & " 20" & vbCrLf & "2010" & vbCrLf & " 30" & vbCrLf & "0" & vbCrLf & " 11" & vbCrLf & "1000" & vbCrLf, Testo)
        Assert.Contains("Creato il file DXF" & vbCrLf & DXF, Messaggi)
        ' ezdxf must be able to read the file back, and the counts of POINT, TEXT and LINE
        ' entities must match, with one POINT per row.
        Dim Lettore As New ProcessStartInfo("/usr/bin/python3", "-c ""import sys,ezdxf;d=ezdxf.readfile(sys.argv[1]);m=d.modelspace();print(len(m.query('POINT')),len(m.query('TEXT')),len(m.query('LINE')))"" """ & DXF & """") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using Lettura As Process = Process.Start(Lettore)
            Assert.Equal("4 9 4", Lettura.StandardOutput.ReadToEnd().Trim())
        End Using
    End Sub

    ' The elaborated libretto: from the Sfoglia choice, and without its XYZ a message.
    <Fact>
    Public Sub LibrettoElaboratoInPregeo()
        Elab()
        Dim Dat = Path.ChangeExtension(Lavoro(), "DAT")
        ' In Dapregeoadxf, Button1 takes the queued DAT and Button2 converts it, using the XYZ
        ' that lies beside it.
        Dim D As New ELAB2DXF.Dapregeoadxf
        Mostra(D)
        FileScelti.Enqueue(Dat)
        D.Button1.PerformClick()
        D.Button2.PerformClick()
        Dim Testo = File.ReadAllText(Path.ChangeExtension(Dat, "DXF"))
        ' Here point 1 keeps its height of 9999, whereas All2All sets it to 0.
        Assert.Contains("POINT" & vbCrLf & "  8" & vbCrLf & "PUNTI" & vbCrLf & " 10" & vbCrLf & "1010" & vbCrLf & " 20" & vbCrLf & "2000" & vbCrLf & " 30" & vbCrLf & "9999" & vbCrLf, Testo)
        Assert.Equal(3, Testo.Split({"  8" & vbCrLf & "LIBRETTO" & vbCrLf}, StringSplitOptions.None).Length)
        File.Delete(Path.ChangeExtension(Dat, "XYZ"))
        ' Without the XYZ the conversion stops with a request to export it from Pregeo.
        D.Button2.PerformClick()
        Assert.Contains("Elaborare il Libretto in Pregeo ed esportare il file XYZ.", Messaggi.Last())
    End Sub

    ' A libretto dropped on the window is converted at once, as with OUTDXF on the command line.
    <Fact>
    Public Sub LibrettoTrascinato()
        Dim F = Elab()
        Dim Dat = Path.ChangeExtension(Lavoro(), "DAT")
        Dim Dati As New DataObject(DataFormats.FileDrop, New String() {Dat})
        ' OnDragDrop is protected, so it is called with a FileDrop holding the DAT. The DXF is
        ' written during the call.
        GetType(Form).GetMethod("OnDragDrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(F, {New DragEventArgs(Dati, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)})
        Assert.True(File.Exists(Path.ChangeExtension(Dat, "DXF")))
        Assert.Contains("Creato il file DXF" & vbCrLf & Path.ChangeExtension(Dat, "DXF"), Messaggi)
        ' Libretto2DXF is left empty after the drop.
        Assert.Equal("", ELAB2DXF.Configurazione.Libretto2DXF)
    End Sub

    <Fact>
    Public Sub EstrDatiCSVInDXF()
        Elab()
        Dim Csv = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "estrazione.csv")
        ' The file is semicolon-separated with decimal commas, and P2 has an empty description.
        File.WriteAllText(Csv, "Conteggio;Nome;Posizione X;Posizione Y;Posizione Z;NOME;DESCR" & vbCrLf & "1;PUNTO;1000,5;2000,25;0;P1;PALO" & vbCrLf & "1;PUNTO;1010;2000;0;P2;" & vbCrLf)
        Dim E As New ELAB2DXF.EstrDati
        Mostra(E)
        FileScelti.Enqueue(Csv)
        E.Button1.PerformClick()
        ' From the header row the combos start on Nome and Posizione X. The name column is then
        ' switched to NOME.
        Assert.Equal("Nome", E.ComboBox1.Text)
        Assert.Equal("Posizione X", E.ComboBox2.Text)
        E.ComboBox1.SelectedItem = "NOME"
        E.Button2.PerformClick()
        Dim Testo = File.ReadAllText(Path.ChangeExtension(Csv, "DXF"))
        ' Decimal commas become points in the DXF, so 1000,5 is written as 1000.5.
        Assert.Contains("POINT" & vbCrLf & "  8" & vbCrLf & "PUNTI" & vbCrLf & " 10" & vbCrLf & "1000.5" & vbCrLf & " 20" & vbCrLf & "2000.25" & vbCrLf, Testo)
        Assert.Contains("  1" & vbCrLf & "P2" & vbCrLf, Testo)
        Assert.Contains("  1" & vbCrLf & "PALO" & vbCrLf, Testo)
    End Sub

    <Fact>
    Public Sub PreferenzeSalvate()
        Elab()
        Dim P As New ELAB2DXF.Preferenze
        Mostra(P)
        Assert.Equal("QUOTE", P.TextBox3.Text)
        P.TextBox1.Text = "punti2"
        ' Saving normalises the entries: the layer name is upper-cased and 0,5 becomes 0.5, in
        ' Configurazione and in Elab2DXF.TXT alike. CheckBox2 sets AzzeraQuote.
        P.TextBox5.Text = "0,5"
        P.CheckBox2.Checked = True
        P.Button1.PerformClick()
        Assert.Equal("PUNTI2", ELAB2DXF.Configurazione.LayerPunti)
        Assert.Equal(1, ELAB2DXF.Configurazione.AzzeraQuote)
        Assert.Contains("LAYERPUNTI=PUNTI2" & vbCrLf, Cfg("Elab2DXF.TXT"))
        Assert.Contains("DISTANZANOMI=0.5" & vbCrLf, Cfg("Elab2DXF.TXT"))
    End Sub

    ' A DXF with its groups in the usual order (10/20 before 1): each label goes with its point.
    Private Function DXFDaLeggere() As String
        Dim DXF = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "rilievo.dxf")
        ' P1 has a height label 1 to its right and a description 2 below it, while P2 has only its
        ' name. The first POINT's layer is written in lower case.
        Dim Righe = {"0", "SECTION", "2", "ENTITIES",
            "0", "POINT", "8", "punti", "10", "100.0", "20", "200.0",
            "0", "TEXT", "8", "NOMI", "10", "100.9", "20", "201.2", "1", "P1",
            "0", "TEXT", "8", "QUOTE", "10", "101.0", "20", "200.0", "1", "10.50",
            "0", "TEXT", "8", "DESCRIZIONI", "10", "100.0", "20", "198.0", "1", "spigolo",
            "0", "POINT", "8", "PUNTI", "10", "150.0", "20", "260.0",
            "0", "TEXT", "8", "NOMI", "10", "150.9", "20", "261.2", "1", "P2",
            "0", "ENDSEC", "0", "EOF"}
        File.WriteAllText(DXF, String.Join(vbCrLf, Righe) & vbCrLf)
        Return DXF
    End Function

    <Fact>
    Public Sub DXF2CSVPuntiConNomeQuotaDescrizione()
        Dim F = Elab()
        Dim DXF = DXFDaLeggere()
        ' OK answers the options window, so the conversion goes ahead.
        RispostaFinestra = DialogResult.OK
        FileScelti.Enqueue(DXF)
        F.Button7.PerformClick()
        ' Only P1, which has a height and a description, is written, with the description
        ' upper-cased. The lower-case layer of its POINT is accepted.
        Assert.Equal("P1,100.0,200.0,10.50,SPIGOLO" & vbCrLf, File.ReadAllText(Path.ChangeExtension(DXF, "CSV")))
        Assert.Contains("NOTEPAD.EXE " & Path.ChangeExtension(DXF, "CSV"), ProgrammiAvviati())
    End Sub

    ' The switches: heights set to 0 and descriptions left empty keep every named point; Export
    ' puts Y before X; "Cerca il più vicino" gives each point the nearest name, height and
    ' description, at whatever distance; closing the options stops the job.
    <Fact>
    Public Sub DXF2CSVOpzioni()
        Dim F = Elab()
        Dim DXF = DXFDaLeggere()
        ELAB2DXF.Configurazione.AzzeraQuote = 1
        ELAB2DXF.Configurazione.EliminaDescrizione = 1
        ELAB2DXF.Configurazione.Export = 1
        RispostaFinestra = DialogResult.OK
        FileScelti.Enqueue(DXF)
        F.Button7.PerformClick()
        ' With both switches on, P2 is written too. Export puts Y first, so P1 at X 100, Y 200
        ' comes out as 200.0,100.0.
        Assert.Equal("P1,200.0,100.0,0.000," & vbCrLf & "P2,260.0,150.0,0.000," & vbCrLf, File.ReadAllText(Path.ChangeExtension(DXF, "CSV")))
        Predefinite()
        ELAB2DXF.Configurazione.CercaIlPiuVicino = 1
        ELAB2DXF.Configurazione.DistanzaNomi = "0.7"
        ' The height and description labels move to 0.4 and 0.5 from P1, within the distance of
        ' 0.7. P2 still gets them as its nearest.
        File.WriteAllText(DXF, File.ReadAllText(DXF).Replace("101.0", "100.4").Replace("198.0", "199.5"))
        FileScelti.Enqueue(DXF)
        F.Button7.PerformClick()
        Assert.Equal("P1,100.0,200.0,10.50,SPIGOLO" & vbCrLf & "P2,150.0,260.0,10.50,SPIGOLO" & vbCrLf, File.ReadAllText(Path.ChangeExtension(DXF, "CSV")))
        File.Delete(Path.ChangeExtension(DXF, "CSV"))
        ' Cancel must leave no file, so no path is queued for this click.
        RispostaFinestra = DialogResult.Cancel
        F.Button7.PerformClick()
        Assert.False(File.Exists(Path.ChangeExtension(DXF, "CSV")))
    End Sub

    ' The photo is the window as the screen shows it: more than its background colour.
    <Fact>
    Public Sub ScattaUnaFoto()
        Dim F = Elab()
        ' The form is activated so that it is on top when captured.
        F.Activate()
        F.ToolStripButton8.PerformClick()
        Dim Colori As New HashSet(Of Integer)
        Using Foto As New Drawing.Bitmap(New MemoryStream(File.ReadAllBytes(Directory.GetFiles(ELAB2DXF.OK_Geo.CartellaOK_Geo & "/temp", "Foto_*.PNG").Single())))
            ' Every third pixel in each direction is sampled.
            For X = 0 To Foto.Width - 1 Step 3
                For Y = 0 To Foto.Height - 1 Step 3
                    Colori.Add(Foto.GetPixel(X, Y).ToArgb())
                Next
            Next
        End Using
        Assert.True(Colori.Count > 1)
    End Sub

    <Fact>
    Public Sub ChiudiFinisce()
        Prepara()
        Dim Uscita = Clicca("Elab2DXF.exe", "Form1", "ToolStripButton3")
        ' The test takes an output without "fatto" as the sign that the click ended the program
        ' before it could report.
        Assert.DoesNotContain("fatto", Uscita)
    End Sub
End Class
