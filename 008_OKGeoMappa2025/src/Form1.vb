' The main launcher window. At load it runs cleanup, prepares the working folder and the Pregeo
' resources, and checks the shared Logato value; it then either finishes setting up (tooltips,
' TafScaduta, update check) or hands over to the contact module and ends the process. Most buttons
' and menu items follow one pattern: optionally check that Pregeo.Comuni is not empty, store a
' module name in the shared ModuloDaAttivare, call AttivaModulo, then dispose this form. Other
' items open files or web pages through Process.Start, or rewrite text into CartellaOK_Geo\temp
' before showing it. State is shared through members outside the form: Logato, ModuloDaAttivare,
' NomeGuida, CartellaOK_Geo and the Pregeo members. Flag files under risorse steer prompts;
' NONCHIEDERMELOPIUAggiornaTaf.TXT is read by TafScaduta and reset by Button28.
Imports System.IO

Partial Public Class Form1

    ''' <summary>
    ''' The order of steps matters here. The Else branch of the Logato test ends the process with
    ''' End, so the tooltips, TafScaduta and VerificaAggiornamento run only when Logato is 1 or 10.
    ''' The steps before that test, such as cleanup and resource loading, run even when the process
    ''' then ends in the contact module.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim LENOMEDELPROGRAMMA As String
        ' Without AllowDrop, the DragEnter and DragDrop handlers of Button1 never fire, and
        ' dropping a CXF or P7M file onto it does nothing.
        Button1.AllowDrop = True

        ' Dir returns an empty string when no file matches. The item hidden here is the one whose
        ' handler launches TeamGeoCad.EXE, so it is offered only when that executable sits in the
        ' startup folder.
        If Dir(Application.StartupPath + "\TeamGeoCad.EXE") = "" Then
            ToolStripMenuItem4.Visible = False
        End If

        '' rutine TEST di CONNESSIONE collegamento INTERNET
        VerificaConnessione()

        ' The Dir guard is needed because Kill raises an error when the wildcard matches no file.
        ' With the guard, every OK_pdftopng file of any extension in Documents is removed, and
        ' nothing happens when there are none.
        If Dir(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\OK_pdftopng.*") <> "" Then
            Kill(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\OK_pdftopng.*")
        End If


        ' Both calls run before anything that reads CartellaOK_Geo or the Pregeo members,
        ' including TafScaduta and the click handlers below.
        OK_Geo.CreaCartellaOK_Geo()
        Pregeo.CaricaRisorsePregeo()
        ' The check compares against one exact text. On a match the user is only warned, and
        ' loading continues.
        If Pregeo.VersionePregeo = "PREGEO NON riconosciuto" Then MsgBox(Pregeo.VersionePregeo + vbCrLf + "Sono possibili errori in itinere!")


        '' TEST scenza programma gestita da OK_GeoAccessi
        TEMPOSCADUTO.TempoScadutoNew()
        ' Logato 1 and 10 each set their own caption on ToolStripButton1; the second assignment in
        ' each branch is the one that stays. Any other value, including 0, starts the contact
        ' module and stops the process, so the rest of this method never runs.
        If Logato = 1 Then
            ToolStripButton1.Text = "Attivo"
            ToolStripButton1.Text = "Modalità Attiva"

        ElseIf Logato = 10 Then

            ToolStripButton1.Text = "Demo"
            ToolStripButton1.Text = "Modalità Demo"

        Else
            ' AttivaModulo takes no argument, so the module to start travels through the shared
            ' ModuloDaAttivare. It must be assigned before the call, and every launcher handler
            ' below repeats this pair.
            ModuloDaAttivare = "OK_modulodicontatto.exe"

            AttivaModulo()
            End
        End If


        ' TafScaduta may open Form7 modally. The window then waits for that dialog to close before
        ' it finishes loading.
        TafScaduta()

        ' One ToolTip serves all the buttons. It appears after 1 s, stays for 5 s and takes 0.5 s
        ' to move between controls. ShowAlways keeps it working while the form is not the active
        ' window.
        Dim ttip As New System.Windows.Forms.ToolTip()

        ttip.AutoPopDelay = 5000
        ttip.InitialDelay = 1000
        ttip.ReshowDelay = 500
        ttip.ShowAlways = True

        ttip.SetToolTip(Button1, "Da foglio di mappa CXF a DXF + Estratto Wegis Autoallestito in Automatico")
        ttip.SetToolTip(Button16, "Esporta Estratti in DXF da verie fonti")
        ttip.SetToolTip(Button14, "Esporta in DXF Planimetrie varie")
        ttip.SetToolTip(Button3, "Esporta elaborazioni varie in DXF")
        ttip.SetToolTip(Button5, "Gestione Automatizzate di tutte le Tipologie senza PF")
        ttip.SetToolTip(Button7, "Visualizza Grafica Estratti, Planimetrie, Modulistica.PDF e altro")
        ttip.SetToolTip(Button9, "Archivia su ASEDM (Archivio Storico Estratti di Mappa)")
        ttip.SetToolTip(Button10, "Mostra le Planimetrie in Docfa e le esporta in DXF")
        ttip.SetToolTip(Button13, "Cerca all'interno dell'Archivio delle Mutue distanze Misurate")
        ttip.SetToolTip(Button15, "Salva su disco una immagine copiata nella meoria di Windows")
        ttip.SetToolTip(Button12, "Gestione Libretti delle Misure")

        ttip.SetToolTip(Button26, "Tutto su Pregeo")
        ttip.SetToolTip(Button28, "Scarico TAF + Misurate in un solo passaggio")
        ttip.SetToolTip(Button30, "Visualizza Grafica Estratto + TAF comunali + Misurate")

        ttip.SetToolTip(Button32, "Scarico e visualizzazione Monografie")

        ttip.SetToolTip(Button43, "Effettua il Backup di Pregeo")
        ttip.SetToolTip(Button41, "Gestione Estratti di Mappa uso aggiornamento.")
        ttip.SetToolTip(Button46, "Effettua il Backup di Docfa")
        ttip.SetToolTip(Button48, "Scarica e gestisce gli archivi provinciali Docfa")

        ' The path is built from ProductName, so GetVersionInfo throws FileNotFoundException if
        ' the executable's file name differs from the product name.
        LENOMEDELPROGRAMMA = Application.StartupPath + "\" + Application.ProductName + ".exe"
        Dim myFileVersionInfo As FileVersionInfo
        myFileVersionInfo = System.Diagnostics.FileVersionInfo.GetVersionInfo(LENOMEDELPROGRAMMA)

        VerificaAggiornamento()

    End Sub
    ''' <summary>
    ''' Decides whether to offer the TAF/misurate dialog. It takes the last path segment of
    ''' Pregeo.MisurateAssociate and reads a date from fixed character positions. If more than 31
    ''' days have passed since that date, it opens Form7, unless the flag file holds exactly "1".
    ''' </summary>
    Sub TafScaduta()
        Dim oggi As String
        Dim mymisurate
        Dim misurata As String
        ' oggi first holds today's date as text in the current culture's format. CDate below turns
        ' it back into a date, and the same variable is later reused to hold the flag file's
        ' content.
        oggi = Today
        ' Only the part after the last backslash is kept. An empty MisurateAssociate, or a path
        ' ending in a backslash, leaves misurata empty, and the whole check is skipped.
        mymisurate = Split(Pregeo.MisurateAssociate, "\")
        misurata = UCase(mymisurate(UBound(mymisurate)))

        If misurata <> "" Then
            ' Characters 7-8 become the day, 5-6 the month and 3-4 the year, so a name starting
            ' xxYYMMDD gives DD/MM/YY. A name shorter than 8 characters gives short or empty
            ' pieces, which ParseExact then rejects.
            misurata = Mid(misurata, 7, 2) + "/" + Mid(misurata, 5, 2) + "/" + Mid(misurata, 3, 2)

            ' ParseExact reads it day first (dd/MM/yy). Non-digit characters in those positions
            ' throw a FormatException, which nothing here catches.
            Dim DataMisurate As DateTime = DateTime.ParseExact(misurata, "dd/MM/yy", Nothing)
            ' CDate parses the text with the same culture that produced it, so the round trip
            ' yields today's date with no time part.
            Dim DataOggi As DateTime = CDate(oggi)

            Dim Giorni As Long
            ' DateDiff counts calendar days from the misurate date to today. A date in the future
            ' gives a negative count and no prompt.
            Giorni = DateDiff(DateInterval.Day, DataMisurate, DataOggi)

            ' The test is strictly greater: 31 days does not prompt, 32 does.
            If Giorni > 31 Then
                ' oggi is reset to "0" so that, when the flag file is missing, the test below sees
                ' something other than "1" and the dialog opens.
                oggi = "0"
                '' File che se contiene un 1 NON CHIEDIAMO
                '' SE AGGIORNATO DALLA VOLTA PRECEDENTE
                '' SE Ci sono nuove TAF/Misurate chiede se scaricare anche quelle NUOVE
                If Dir(CartellaOK_Geo + "\risorse\cfg\NONCHIEDERMELOPIUAggiornaTaf.TXT") <> "" Then
                    ' ReadAllText returns the whole file, so only a file containing exactly "1"
                    ' suppresses the prompt. A "1" followed by a line break still opens Form7.
                    ' Button28 writes "0" here to turn the prompt back on.
                    oggi = My.Computer.FileSystem.ReadAllText(CartellaOK_Geo + "\risorse\cfg\NONCHIEDERMELOPIUAggiornaTaf.TXT")
                End If

                If oggi <> "1" Then
                    Form7.ShowDialog()
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Deletes the files in CartellaOK_Geo\temp, but only when the stored setting allows it.
    ''' </summary>
    Sub SvuotaTemporanei()
        Dim mySvuotatemporanei As Boolean

        ' GetSetting returns text, with "0" as the default. Assigning it to a Boolean turns "0"
        ' into False and a nonzero number such as "1" into True. Text that is neither numeric nor
        ' True/False raises InvalidCastException.
        mySvuotatemporanei = GetSetting("OK_GeoMappa", "OK_GeoMappa", "svuotatemporanei", "0")
        If mySvuotatemporanei = False Then
            Return
        End If
        ' This uses the same guard as at startup, since Kill fails when the pattern matches
        ' nothing. Kill removes files only, so subfolders of temp stay.
        If Dir(CartellaOK_Geo + "\temp\*.*") <> "" Then
            Kill(CartellaOK_Geo + "\temp\*.*")
        End If

    End Sub
    ''' <summary>
    ''' End stops the whole process at once, without raising the form's closing events.
    ''' </summary>
    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        End
    End Sub

    ''' <summary>
    ''' An empty Pregeo.Comuni stops the handler with a message before anything starts. Every
    ''' Pregeo-based action below repeats this guard.
    ''' </summary>
    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        '' BACKUP DEL PREGEO Arch2.DB
        If Pregeo.Comuni = "" Then
            MsgBox("Il file Comunt.DAT NON è stato trovato." & vbCrLf &
                   "Installare correttamente Pregeo." & vbCrLf &
                   "Impossibile continuare!")
            Exit Sub
        End If

        ' Once LancioPregeo returns, End closes this program.
        Pregeo.LancioPregeo()
        End
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs)
        ''ATTIVIAMO ELAB2DXF
        Shell(TextBox2.Text)


    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs)
        ''ATTIVIAMO ELAB2DXF
        Shell(TextBox1.Text)


    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        ' The address goes to xdg-open, which passes it to the desktop's default handler. The
        ' other menu items that open web pages or folders work the same way.
        Process.Start("xdg-open", "https://www.studiotopo.example")
    End Sub

    ''' <summary>
    ''' This is the launcher pattern used throughout the form: set ModuloDaAttivare, call
    ''' AttivaModulo, then dispose this form.
    ''' </summary>
    Private Sub Button3_Click_1(sender As Object, e As EventArgs) Handles Button3.Click
        '' ELAB2DXF
        ModuloDaAttivare = "Elab2DXF.exe"

        AttivaModulo()

        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Pregeo.Comuni is checked before the module name is set, so a failed check leaves
    ''' ModuloDaAttivare unchanged.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        If Pregeo.Comuni = "" Then
            MsgBox("Il file Comunt.DAT NON è stato trovato." & vbCrLf &
                   "Installare correttamente Pregeo." & vbCrLf &
                   "Impossibile continuare!")
            Exit Sub
        End If
        ModuloDaAttivare = "OK_AutoTipologie.exe"
        AttivaModulo()
        Me.Dispose()
    End Sub
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        ModuloDaAttivare = "OK_GeoVisualizza.exe"

        AttivaModulo()

        Me.Dispose()
    End Sub

    Private Sub Label6_Click(sender As Object, e As EventArgs) Handles Label6.Click
        Process.Start("xdg-open", "https://www.studiotopo.example")
    End Sub

    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        ' ARCHIVIO STORICO
        ModuloDaAttivare = "ASEDM.XE"
        AttivaModulo()
        Me.Dispose()
    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        '' Carica Planimetrie DOCFA
        ModuloDaAttivare = "OK_GeoPlanimetrie"

        AttivaModulo()

        Me.Dispose()
    End Sub

    Private Sub CreditsToolStripMenuItem_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub OKGeoArchivioToolStripMenuItem_Click(sender As Object, e As EventArgs)
    End Sub



    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click

        '' RICERCA MISURATE
        ModuloDaAttivare = "OK_Misurate"

        AttivaModulo()

        Me.Dispose()
    End Sub

    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click
        ModuloDaAttivare = "OK_SalvaIstantanea"

        AttivaModulo()

        Me.Dispose()
    End Sub

    Private Sub Button17_Click(sender As Object, e As EventArgs)

        NomeGuida = "24_OK_GeoMappa_OmniaDocfa.pdf"
        ScaricaGuida()
    End Sub

    Private Sub Button25_Click(sender As Object, e As EventArgs)
        NomeGuida = "08_OK_GeoMappa_Proposta-DXF.pdf"
        ScaricaGuida()
    End Sub
    Private Sub Button32_Click(sender As Object, e As EventArgs)
        Process.Start("https://www.studiotopo.example/OK_GeoMappa/OK_GeoMappa.htm")
    End Sub

    Private Sub Button18_Click(sender As Object, e As EventArgs)
        Process.Start("https://www.studiotopo.example/OK_GeoVisualizza/OK_GeoVisualizza.htm")
    End Sub
    Private Sub Button19_Click(sender As Object, e As EventArgs)
        NomeGuida = "15_OK_GeoMappa_ScaricoMonografie.pdf"
        ScaricaGuida()
    End Sub

    Private Sub Button20_Click(sender As Object, e As EventArgs)
        NomeGuida = "40_AutoTipologie_Introduzione.pdf"
        ScaricaGuida()

    End Sub

    Private Sub Button21_Click(sender As Object, e As EventArgs)
        NomeGuida = "10_OK_GeoMappa_Gestione_Immagini.pdf"
        ScaricaGuida()

    End Sub

    Private Sub Button24_Click(sender As Object, e As EventArgs)
        NomeGuida = "31_OK_GeoMappa_OK_BackGeo.pdf"
        ScaricaGuida()
    End Sub

    Private Sub Button26_Click(sender As Object, e As EventArgs) Handles Button26.Click

        If Pregeo.Comuni = "" Then
            MsgBox("Il file Comunt.DAT NON è stato trovato." & vbCrLf &
                   "Installare correttamente Pregeo." & vbCrLf &
                   "Impossibile continuare!")
            Exit Sub
        End If
        ModuloDaAttivare = "OK_OmniaGeo.exe"

        AttivaModulo()

        Me.Dispose()

    End Sub

    Private Sub Button27_Click(sender As Object, e As EventArgs)
        NomeGuida = "18_OK_OmniaGeo.pdf"
        ScaricaGuida()
    End Sub

    Private Sub Button28_Click(sender As Object, e As EventArgs) Handles Button28.Click

        ' Resets the flag to "0" so TafScaduta asks again. WriteAllText throws
        ' DirectoryNotFoundException if risorse\cfg does not exist.
        My.Computer.FileSystem.WriteAllText(CartellaOK_Geo + "\risorse\cfg\NONCHIEDERMELOPIUAggiornaTaf.TXT",
                                                "0", False, System.Text.Encoding.ASCII)

        ModuloDaAttivare = "OK_TAFMIS"

        AttivaModulo()

        Me.Dispose()

    End Sub

    Private Sub Button29_Click(sender As Object, e As EventArgs)
        NomeGuida = "12_OK_GeoMappa_OK_TAFMIS.pdf"
        ScaricaGuida()
    End Sub

    Private Sub Button31_Click(sender As Object, e As EventArgs)
        NomeGuida = "11_OK_GeoMappa_OK_GeoETM.pdf"
        ScaricaGuida()

    End Sub

    Private Sub Button30_Click(sender As Object, e As EventArgs) Handles Button30.Click

        ''Estratto TAF Misurate
        If Pregeo.Comuni = "" Then
            MsgBox("Il file Comunt.DAT NON è stato trovato." & vbCrLf &
                   "Installare correttamente Pregeo." & vbCrLf &
                   "Impossibile continuare!")
            Exit Sub
        End If
        ModuloDaAttivare = "OK_GeoETM.exe"


        AttivaModulo()

        Me.Dispose()

    End Sub

    Private Sub BloccoNoteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BloccoNoteToolStripMenuItem.Click
        ' These names carry no folder, so Process.Start finds them through the system's search
        ' rules, not in StartupPath.
        Process.Start("NOTEPAD.EXE")
    End Sub

    Private Sub MSPaintToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MSPaintToolStripMenuItem.Click
        Process.Start("MSPAINT.EXE")
    End Sub

    Private Sub WordPadToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles WordPadToolStripMenuItem.Click
        Process.Start("WRITE.EXE")
    End Sub

    Private Sub CalcolatriceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CalcolatriceToolStripMenuItem.Click
        Process.Start("calculator:")
    End Sub

    Private Sub ExcelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExcelToolStripMenuItem.Click
        Process.Start("EXCEL")
    End Sub

    Private Sub WordToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles WordToolStripMenuItem.Click
        Process.Start("WINWORD")
    End Sub

    '' VIENE USURPATO PER MOSTRARE !
    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        ' Rebuilds ListBox2 from the selected ListBox1 item, then copies every '1' into ListBox3.
        ' The item text from its fourth character on is split at underscores. For
        ' "ABC110_001_END", ListBox2 gets "110" and "001"; ListBox3 item 0 then gets '1' at
        ' positions 1 and 2, and item 1 at position 3.
        ListBox2.Items.Clear()
        Dim ntx As String
        ntx = Mid(ListBox1.Items(ListBox1.SelectedIndex), 4)
        Dim mytemp
        mytemp = Split(ntx, "_")


        Dim a As Integer
        Dim b As Integer
        Dim len1 As Integer
        ' Stopping at UBound-1 drops the text after the last underscore. An item without any
        ' underscore adds nothing.
        For a = 0 To UBound(mytemp) - 1
            ListBox2.Items.Add(mytemp(a))

        Next

        '' attiva i pulsanti 1 della ListBox1
        For a = 0 To ListBox2.Items.Count - 1
            ntx = ListBox2.Items.Item(a)
            len1 = Len(ntx)
            For b = 1 To len1
                If Mid(ntx, b, 1) = "1" Then
                    ' Only '1' characters are copied, and a '0' never clears a position, so marks
                    ' from earlier selections stay in ListBox3.
                    Mid(ListBox3.Items.Item(a), b, 1) = "1"
                End If
            Next
        Next

    End Sub

    Private Sub CADXXToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CADXXToolStripMenuItem.Click
        ' The path is wrapped in quotes so that a StartupPath containing spaces reaches xdg-open
        ' as a single argument.
        Process.Start("xdg-open", """" + Application.StartupPath + "\OK_GeoMappa.DWT""")
    End Sub

    Private Sub Button32_Click_1(sender As Object, e As EventArgs) Handles Button32.Click
        '' SCARICO MONOGRAFIE
        If Pregeo.Comuni = "" Then
            MsgBox("Il file Comunt.DAT NON è stato trovato." & vbCrLf &
                   "Installare correttamente Pregeo." & vbCrLf &
                   "Impossibile continuare!")
            Exit Sub
        End If
        ModuloDaAttivare = "OK_MONOGRAFIE.exe"

        AttivaModulo()

        Me.Dispose()
    End Sub

    Private Sub ESTRATTIToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Process.Start(Pregeo.DrivePregeoProg + "\pregeo\estratti\")

    End Sub

    Private Sub FIDUCIALToolStripMenuItem_Click_1(sender As Object, e As EventArgs)
        Dim myproc As Process
        myproc = Process.Start(Pregeo.DrivePregeoProg + "\fiducial\")
    End Sub

    Private Sub ScaricoDocfaToolStripMenuItem1_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub QualitàToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles QualitàToolStripMenuItem.Click
        ''PREGEO"

        Process.Start("notepad.exe", """" + Pregeo.DrivePregeoProg + "\pregeo\exe\qualita.txt""")

    End Sub

    Private Sub QualitàOrdineNumericoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles QualitàOrdineNumericoToolStripMenuItem.Click
        ''PREGEO"
        Dim A As Long
        Dim B As String
        Dim C As List(Of String)
        Dim NEWTESTO As String
        Dim LeRighe
        C = New List(Of String)
        ' The loop from 1 to UBound-1 skips the first line and the last element, which is empty
        ' when the text ends with a line break. When the split gives fewer than three elements, no
        ' row is produced.
        LeRighe = Split(Pregeo.Qualita, vbCrLf)
        For A = 1 To UBound(LeRighe) - 1
            B = LeRighe(A)
            ' Each row is rebuilt as characters 22-24, a space, then characters 1-21, so sorting
            ' the whole string orders rows by that three-character field first. A row whose
            ' characters 22-24 read " 42" becomes " 42 " followed by its first 21 characters.
            C.Add(Mid(B, 22, 3) + " " + Mid(B, 1, 21))

        Next

        ' List.Sort compares the rows as text, so the fields fall into numeric order only when
        ' they share the same width and padding.
        C.Sort()
        For A = 0 To C.Count - 1
            ' NEWTESTO starts as Nothing, which concatenation treats as an empty string, so an
            ' empty row list writes an empty file.
            NEWTESTO = NEWTESTO + C.Item(A) + vbCrLf

        Next

        ' The file is overwritten (append False) as ASCII and then opened with its path in quotes,
        ' so a folder name with spaces stays one argument.
        My.Computer.FileSystem.WriteAllText(CartellaOK_Geo + "\temp\qualita.TXT",
                                            NEWTESTO, False, System.Text.Encoding.ASCII)
        NEWTESTO = CartellaOK_Geo + "\temp\qualita.TXT"
        Process.Start("NOTEPAD.EXE", """" + NEWTESTO + """")

    End Sub

    Private Sub QuoteMedieComuniToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles QuoteMedieComuniToolStripMenuItem.Click
        Process.Start("NOTEPAD.EXE", """" + Application.StartupPath + "\quotamedia.txt""")

    End Sub

    Private Sub DocumentiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DocumentiToolStripMenuItem.Click
        '' apre documents dell'utente...

        Process.Start("xdg-open", """" + System.Environment.GetFolderPath(System.Environment.SpecialFolder.Personal) + """")

    End Sub

    Private Sub TeamGeoToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripMenuItem4_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub RegistraLibreriaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RegistraLibreriaToolStripMenuItem.Click
        '' CONFIGURA OK_GEOMAPPA
        ModuloDaAttivare = "OK_Configura"
        AttivaModulo()
        Me.Dispose()
    End Sub

    Private Sub PregeoBackupToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripMenuItem6_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem6.Click
        '"COMUNI"
        Dim myComuni As String
        If Pregeo.Comuni = "" Then
            MsgBox("Il file Comunt.DAT non è stato trovato. Installare Pregeo.")
            Exit Sub
        End If
        ' Every "@B" in Pregeo.Comuni becomes a line break before the text is written to temp and
        ' opened.
        myComuni = Replace(Pregeo.Comuni, "@B", vbCrLf)
        My.Computer.FileSystem.WriteAllText(CartellaOK_Geo + "\temp\comuni.TXT",
                                            myComuni, False, System.Text.Encoding.ASCII)

        myComuni = CartellaOK_Geo + "\temp\comuni.TXT"
        Process.Start("NOTEPAD.EXE", """" + myComuni + """")
    End Sub

    Private Sub ToolStripMenuItem7_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem7.Click

        '' apre la cartella Downloads dell'utente

        Process.Start("xdg-open", """" + System.Environment.GetFolderPath(System.Environment.SpecialFolder.UserProfile) + "\Downloads""")

    End Sub

    Private Sub ToolStripButton8_Click(sender As Object, e As EventArgs) Handles ToolStripButton8.Click
        ScattaUnaFoto()
    End Sub

    Private Sub IOPreToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IOPreToolStripMenuItem.Click
        ' The colon puts two statements on one line. Unlike most launchers, this one does not
        ' dispose the form afterwards.
        ModuloDaAttivare = "IOPre.EXE" : AttivaModulo()
    End Sub

    Private Sub ToolStripMenuItem8_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem8.Click


        Process.Start("NOTEPAD.EXE", """" + Application.StartupPath + "\quotamedia.estesa.txt""")

    End Sub

    Private Sub ConfiguraOKBackGeoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConfiguraOKBackGeoToolStripMenuItem.Click
        '' CONFIGURA OK_BackGeo
        ModuloDaAttivare = "OK_BackGeoConfigura"

        AttivaModulo()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Leaving e.Cancel unchanged lets the default help-button handling carry on.
    ''' </summary>
    Private Sub Form1_HelpButtonClicked(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        Return
    End Sub

    Private Sub InfoOKGMToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Dim AGGIORNAMENTO As String
        If File.Exists(Application.StartupPath + "\aggiornamento.txt") = True Then
            AGGIORNAMENTO = My.Computer.FileSystem.ReadAllText(Application.StartupPath + "\aggiornamento.txt")
        End If

        MsgBox("OK_GeoMappa" +
               vbCrLf +
               "Creato da Autore Esempio" + vbCrLf +
               "Versione " + TEMPOSCADUTO.Versione + vbCrLf +
               " Aggiornamento " + AGGIORNAMENTO)
    End Sub

    Private Sub WWWVallatraITToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Process.Start("https://www.studiotopo.example")
    End Sub

    Private Sub CatturaFinestraToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ScattaUnaFoto()
    End Sub

    Private Sub ConsistoToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripButton9_Click(sender As Object, e As EventArgs) Handles ToolStripButton9.Click
        Process.Start("xdg-open", "https://www.studiotopo.example/OK_GeoMappa2025/donazioni/donazionegeomappa.htm")
    End Sub

    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        '' LIBRETTI DELLE MISURE
        ModuloDaAttivare = "OK_GeoLibretti.exe"
        AttivaModulo()
        Me.Dispose()

    End Sub

    Private Sub Button14_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub VersioneOKGeoMappaToolStripMenuItem_Click(sender As Object, e As EventArgs)
        MsgBox(My.Application.Info.Version.ToString)
    End Sub

    Private Sub GeoportaleCartograficoToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Process.Start("https://geoportale.cartografia.agenziaentrate.gov.it/age-inspire/srv/ita/catalog.search#/")
    End Sub

    Private Sub BilateraToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub PuntiInArcoCerchioToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub RifareLoginToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RifareLoginToolStripMenuItem.Click
        '' Rifare login
        If Dir(CartellaOK_Geo + "\risorse\login\*.*") <> "" Then
            Kill(CartellaOK_Geo + "\risorse\login\*.*")
        End If

        MsgBox("Fatto!" + vbCrLf + "Ora puoi rilanciare OK_GeoMappa!")
        ' Application.Restart closes this instance and starts a new one, so the load sequence runs
        ' again from the beginning.
        Application.Restart()

    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs)
        If Logato > 0 Then
            MsgBox("Sei già Registrato!")
        End If

        ModuloDaAttivare = "OK_modulodicontatto.exe"

        AttivaModulo()
        Me.Dispose()
    End Sub

    Private Sub RegistratiToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub PictureBox5_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox5.DoubleClick
        ' A Logato below 1 shows only the registration message and returns. The 10 used for the
        ' demo mode also passes this test.
        If Logato < 1 Then
            MsgBox("Devi essere Registrato!")
            Exit Sub
        End If
        MsgBox("Te me ghè scoperto!")
    End Sub

    Private Sub TracciamentoToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button16_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button22_Click(sender As Object, e As EventArgs)
        NomeGuida = "02_OK_GeoMappa_PDF-PNG-DXF.pdf"
        ScaricaGuida()
    End Sub

    Private Sub Button35_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub Button23_Click(sender As Object, e As EventArgs)
        NomeGuida = "04_OK_GeoMappa_Incolla_PNG-DXF.pdf"
        ScaricaGuida()
    End Sub

    Private Sub Button36_Click(sender As Object, e As EventArgs)
        NomeGuida = "05_dadxfaautoallestito.pdf"
        ScaricaGuida()

    End Sub

    Private Sub Button37_Click(sender As Object, e As EventArgs)
        NomeGuida = "06_OK_GeoMappa_ZIP-DXF.pdf"
        ScaricaGuida()

    End Sub

    Private Sub Button38_Click(sender As Object, e As EventArgs)
        NomeGuida = "07_OK_GeoMappa_EMP-DXF.pdf"
        ScaricaGuida()

    End Sub

    Private Sub Button39_Click(sender As Object, e As EventArgs)
        NomeGuida = "20_OK_GeoMappa_Planimetria_PDF-DXF.pdf"
        ScaricaGuida()

    End Sub

    Private Sub Button40_Click(sender As Object, e As EventArgs)
        NomeGuida = "21_OK_GeoMappa_Incolla_Planimetria-DXF.pdf"
        ScaricaGuida()
    End Sub

    Private Sub GeoPortaleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GeoPortaleToolStripMenuItem.Click
        Process.Start("xdg-open", "https://geoportale.cartografia.agenziaentrate.gov.it/age-inspire/srv/ita/catalog.search#/home?pg=homegeopoimap")
    End Sub

    Private Sub TeamGeoCadToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button43_Click(sender As Object, e As EventArgs) Handles Button43.Click
        '' PRGEO BACKUP
        ModuloDaAttivare = "OK_PregeoBackup"
        AttivaModulo()
        Me.Dispose()

    End Sub

    Private Sub Button44_Click(sender As Object, e As EventArgs)
        NomeGuida = "32_OK_GeoMappa_Pregeo_Backup.pdf"
        ScaricaGuida()
    End Sub

    Private Sub Button42_Click(sender As Object, e As EventArgs)
        NomeGuida = "09_Gestione_Estratti.pdf"
        ScaricaGuida()
    End Sub

    Private Sub Button41_Click(sender As Object, e As EventArgs) Handles Button41.Click
        '' OK_Estratti Aggiornamento Gesrtione
        If Pregeo.Comuni = "" Then
            MsgBox("Il file Comunt.DAT NON è stato trovato." & vbCrLf &
                   "Installare correttamente Pregeo." & vbCrLf &
                   "Impossibile continuare!")
            Exit Sub
        End If

        ModuloDaAttivare = "OK_ESTRATTI"
        AttivaModulo()
        Me.Dispose()

    End Sub

    Private Sub Button46_Click(sender As Object, e As EventArgs) Handles Button46.Click
        ' BACKUP DEL DOCFA
        ModuloDaAttivare = "OK_DocfaBackup.exe"
        AttivaModulo()
        Me.Dispose()
    End Sub

    Private Sub Button48_Click(sender As Object, e As EventArgs) Handles Button48.Click
        '' INSTALL ED AGGIORNA DOCFA

        ModuloDaAttivare = "OK_ArchiviDocfa"
        AttivaModulo()
        Me.Dispose()


    End Sub

    Private Sub Button45_Click(sender As Object, e As EventArgs)
        NomeGuida = "23_OK_GeoMappa_Docfa_Backup.PDF"
        ScaricaGuida()


    End Sub

    Private Sub Button47_Click(sender As Object, e As EventArgs)
        NomeGuida = "22_OK_GeoMappa_ScaricoArchiviDocfa.pdf"
        ScaricaGuida()

    End Sub

    Private Sub CESToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripButton4_Click_1(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button11_DragEnter(sender As Object, e As DragEventArgs)
        If e.Data.GetDataPresent(DataFormats.FileDrop) = True Then
            e.Effect = DragDropEffects.Copy
        End If

    End Sub

    Private Sub Button3_DragEnter(sender As Object, e As DragEventArgs) Handles Button3.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) = True Then
            e.Effect = DragDropEffects.Copy
        End If

    End Sub

    Private Sub Button33_DragEnter(sender As Object, e As DragEventArgs)
        If e.Data.GetDataPresent(DataFormats.FileDrop) = True Then
            e.Effect = DragDropEffects.Copy
        End If

    End Sub

    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click

        Process.Start("xdg-open", "https://t.me/gruppo_esempio")

    End Sub


    ''' <summary>
    ''' This is the same Form7 that TafScaduta opens, shown here on demand regardless of the flag
    ''' file or the misurate age.
    ''' </summary>
    Private Sub AvvisoNuoveTAFMisurateToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles AvvisoNuoveTAFMisurateToolStripMenuItem1.Click
        Form7.ShowDialog()
    End Sub

    ''' <summary>
    ''' Rewrites pregeo.config so every line ends in CRLF and most blank lines disappear, then
    ''' reports and starts pregeo.exe from the same folder.
    ''' </summary>
    Private Sub NormalizzaPregeoCONFIGToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NormalizzaPregeoCONFIGToolStripMenuItem.Click
        '' RIGENERA PREGEO.CONFIG
        Dim mypregeoconfig As String
        ' Works under Pregeo.DrivePregeoProg, as the other Pregeo menu items do.
        If Dir(Pregeo.DrivePregeoProg + "\pregeo\exe\pregeo.config") = "" Then
            MsgBox(Pregeo.DrivePregeoProg + "\pregeo\exe\pregeo.config" + vbCrLf + vbCrLf + "Non trovato!")
            Exit Sub
        End If
        mypregeoconfig = Pregeo.DrivePregeoProg + "\pregeo\exe\pregeo.config"
        Dim NEWTXT As String = ""
        NEWTXT = My.Computer.FileSystem.ReadAllText(mypregeoconfig)
        ' All three line-break forms become '#'. CRLF is replaced first so that it counts as one
        ' mark, not two.
        NEWTXT = Replace(NEWTXT, vbCrLf, "#")
        NEWTXT = Replace(NEWTXT, Chr(10), "#")
        NEWTXT = Replace(NEWTXT, Chr(13), "#")
        ' Each pass turns every '##' into '#', roughly halving a run: 8 marks become 4, then 2,
        ' then 1. So up to eight consecutive breaks collapse to one, while a run of 9 ends as two
        ' and leaves one blank line. Any '#' already in the file is treated the same way and ends
        ' up as a line break.
        NEWTXT = Replace(NEWTXT, "##", "#")
        NEWTXT = Replace(NEWTXT, "##", "#")
        NEWTXT = Replace(NEWTXT, "##", "#")

        NEWTXT = Replace(NEWTXT, "#", vbCrLf)

        ' The normalised text replaces the original file, written as ASCII.
        My.Computer.FileSystem.WriteAllText(mypregeoconfig,
                                                NEWTXT, False, System.Text.Encoding.ASCII)
        MsgBox("Fatto!.")

        Process.Start(Pregeo.DrivePregeoProg + "\pregeo\exe\pregeo.exe")
    End Sub

    Private Sub InternalVersionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InternalVersionToolStripMenuItem.Click
        MsgBox("Pregeo " + Pregeo.InternalVersion)

    End Sub

    Private Sub Button16_Click_1(sender As Object, e As EventArgs) Handles Button16.Click
        ModuloDaAttivare = "Estratti2DXF"
        AttivaModulo()
        Me.Dispose()

    End Sub

    Private Sub Button14_Click_1(sender As Object, e As EventArgs) Handles Button14.Click
        ModuloDaAttivare = "Planimetrie2DXF"

        AttivaModulo()

        Me.Dispose()
    End Sub

    Private Sub Button4_Click_1(sender As Object, e As EventArgs)

    End Sub

    Private Sub PictureBox5_Click(sender As Object, e As EventArgs) Handles PictureBox5.Click

    End Sub

    Private Sub ToolStripMenuItem12_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub CalcoliToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CalcoliToolStripMenuItem.Click
        ModuloDaAttivare = "OK_Calcoli"
        AttivaModulo()
        Me.Dispose()
    End Sub

    Private Sub ArchivioDocumentiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ArchivioDocumentiToolStripMenuItem.Click
        ModuloDaAttivare = "OK_GeoArchivio"
        AttivaModulo()
        Me.Dispose()
    End Sub

    Private Sub ToolStripMenuItem5_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem5.Click

    End Sub

    ''' <summary>
    ''' Tecnico is shown as a modal dialog through its default instance, so this form waits until it
    ''' closes.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        Tecnico.ShowDialog()
    End Sub

    Private Sub ScadeIlToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ScadeIlToolStripMenuItem.Click
        Dim temp As String
        If Dir(CartellaOK_Geo + "\risorse\utente\Scadenza.txt") <> "" Then
            ' The file content is shown exactly as stored, as the number of days.
            temp = My.Computer.FileSystem.ReadAllText(CartellaOK_Geo + "\risorse\utente\Scadenza.txt")
            MsgBox("Scade tra : " + temp + " giorni.")

        Else
            MsgBox("Scadenza non pervenuta!" + vbCrLf + "Prova domani.")

        End If
    End Sub

    Private Sub VersioneToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VersioneToolStripMenuItem.Click
        ' The flag file is removed when present, then the document opens in the default viewer.
        If Dir(CartellaOK_Geo + "\risorse\DisattivaAvvisoAggiornamenti.TXT") <> "" Then
            Kill(CartellaOK_Geo + "\risorse\DisattivaAvvisoAggiornamenti.TXT")
        End If

        Process.Start("xdg-open", "https://www.studiotopo.example/collaudo/collaudo.pdf")
    End Sub

    Private Sub DDToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' This item is visible only when TeamGeoCad.EXE exists in the startup folder, as checked at
    ''' load.
    ''' </summary>
    Private Sub ToolStripMenuItem4_Click_1(sender As Object, e As EventArgs) Handles ToolStripMenuItem4.Click
        ModuloDaAttivare = "TeamGeoCad.EXE"

        AttivaModulo()

        Me.Dispose()
    End Sub

    Private Sub RegistratiToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles RegistratiToolStripMenuItem.Click
        ' The message does not stop the handler: the contact module starts whether or not Logato
        ' is above zero.
        If Logato > 0 Then
            MsgBox("Sei già Registrato!")
        End If

        ModuloDaAttivare = "OK_modulodicontatto.exe"
        AttivaModulo()
        Me.Dispose()

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Starts Estratti2DXF.exe with the CXF2WEGIS argument. End then closes this program
        ' without waiting for it.
        Process.Start(Application.StartupPath + "\Estratti2DXF.exe", "CXF2WEGIS")
        End

    End Sub

    Private Sub MostraVersioneToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MostraVersioneToolStripMenuItem.Click
        MostraVersione()
    End Sub

    Private Sub DownloadPregeoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DownloadPregeoToolStripMenuItem.Click
        Process.Start("xdg-open", "https://www.agenziaentrate.gov.it/portale/schede/fabbricatiterreni/aggiornamento-catasto-terreni-pregeo/software-pregeo/versioni-precedenti-del-software-pregeo")

    End Sub

    Private Sub Button1_DragDrop(sender As Object, e As DragEventArgs) Handles Button1.DragDrop
        '' Drag & Drop - Apri Elab2DXF col File trascinato

        Try
            ' Only the first of several dropped files is used. DragEnter allows the drop only when
            ' a file list is present, so GetData returns one here.
            Dim myFile As String = CType(e.Data.GetData(DataFormats.FileDrop), Array).GetValue(0).ToString
            Dim myNomeFile As String

            ' Quotes are removed and the extension is compared upper-cased, so ".cxf" and ".p7m"
            ' match whatever their case; the name keeps its case. Other extensions are ignored.
            myNomeFile = Replace(myFile, """", "")
            If UCase(Path.GetExtension(myNomeFile)) = ".P7M" Or UCase(Path.GetExtension(myNomeFile)) = ".CXF" Then
                ' SalvaLinkCXF runs before the launch, so whatever it stores about the dropped
                ' file is in place when Estratti2DXF starts with the same argument as
                ' Button1_Click.
                SalvaLinkCXF(myNomeFile)
                Process.Start(Application.StartupPath + "\Estratti2DXF.exe", "CXF2WEGIS")
                End
            End If

        Catch ex As Exception
            ' Any exception in the Try, including one from SalvaLinkCXF or Process.Start, ends
            ' here with the same message, and the program keeps running.
            MessageBox.Show("Errore durante Drag & Drop")
        End Try

    End Sub

    Private Sub Button1_DragEnter(sender As Object, e As DragEventArgs) Handles Button1.DragEnter
        ' Without the Copy effect, the cursor shows a refused drop and DragDrop never fires. Data
        ' that is not a file list keeps the default effect.
        If e.Data.GetDataPresent(DataFormats.FileDrop) = True Then
            e.Effect = DragDropEffects.Copy
        End If

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button11_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button18_Click_1(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button36_Click_1(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button25_Click_1(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button27_Click_1(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button29_Click_1(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button31_Click_1(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button19_Click_1(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button20_Click_1(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button21_Click_1(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button22_Click_1(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button37_Click_1(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button34_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button33_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button24_Click_1(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button23_Click_1(sender As Object, e As EventArgs)

    End Sub

    Private Sub EstrattoAutoallestitoDaDXFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EstrattoAutoallestitoDaDXFToolStripMenuItem.Click
        ModuloDaAttivare = "DXF2WEGIS"

        AttivaModulo()

        Me.Dispose()

    End Sub

    Private Sub ToolStripButton1_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ' Clicking the button whose caption Form1_Load set from Logato shows the version
        ' information.
        MostraVersione()
    End Sub

    Private Sub Button4_Click_2(sender As Object, e As EventArgs)


    End Sub

    Private Sub INostriVideoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles INostriVideoToolStripMenuItem.Click
        Process.Start("xdg-open", "https://www.youtube.com/channel/CHANNEL_ID")
    End Sub

    Private Sub LeNostraGuideToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LeNostraGuideToolStripMenuItem.Click
        Process.Start("xdg-open", "https://www.studiotopo.example/Guida/guida.PDF")

    End Sub

    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button2_Click_1(sender As Object, e As EventArgs) Handles Button2.Click
        '' Calcolo Elenco Subalterni
        ModuloDaAttivare = "CES"
        AttivaModulo()
        Me.Dispose()
    End Sub

    Private Sub Button4_Click_3(sender As Object, e As EventArgs) Handles Button4.Click
        ModuloDaAttivare = "Consistenza"
        AttivaModulo()
        Me.Dispose()
    End Sub

    Private Sub PictureBox2_Click(sender As Object, e As EventArgs) Handles PictureBox2.Click
        Process.Start("xdg-open", "https://www.studiotopo.example")
    End Sub
End Class
