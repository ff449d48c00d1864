' Downloads two zip archives, DIST and TAF, for the province picked in ComboBox1, unpacks them,
' and copies the extracted files into the archive and data folders under DrivePregeoProg. It can
' also split the TAF into one file per comune and build a .DDD file through GeneraMisUmana.
' Form1_Load fills the province combo, the comuni list, the configuration lines and the file
' listings, and AggiornaComuneCombo1 filters the comuni of the chosen province into ListBox2,
' which the download later writes to a _COMUNI.DAT file. The three check boxes are kept in
' OK_TAFMIS.TXT, and the last province downloaded is kept in UltimaTAF.TXT. Shared module state
' such as FileRemoto, FileLocale, NomeFileDis, NomeFileTaf and ModuloDaAttivare is set here before
' the module routines that read it are called.
Imports System.ComponentModel
Imports System.IO
Imports System.IO.Compression

Public Class Form1
    Public RelTecBase As String
    Public InfoFinale As String

    Public RelTecBase1 As String
    Public Tipologia As String
    Public TipologiaCensuario As Integer
    ''' <summary>
    ''' Runs the setup routines before anything reads DrivePregeoProg, CartellaOK_Geo or
    ''' VersionePregeo. It then fills the controls from shared text (Prosigle, Comuni, PregeoINI)
    ''' and from the data folder. Last of all it restores the province saved by the previous
    ''' download.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        CreaCartellaOK_Geo()
        TempoScadutoNew()

        CaricaRisorsePregeo()
        ConfiguraIOPRE()

        CaricaConfiguraTAFMIS()

        ' CreateDirectory does nothing when the folder already exists, and the folder must exist
        ' before the GetFiles calls below and in CaricaListaMisurate, which would otherwise throw.
        Directory.CreateDirectory(DrivePregeoProg & "\FIDUCIAL\DATI")

        ' Only this exact text stops the program; End ends the whole process after the return to
        ' the main program is started.
        If VersionePregeo = "PREGEO NON riconosciuto" Then
            MsgBox(VersionePregeo & vbNewLine & "Impossibile continuare!")
            TornaAGeomappa()
            End
        End If

        Dim MioToolTip As New ToolTip
        MioToolTip.AutoPopDelay = 5000
        MioToolTip.InitialDelay = 1000
        MioToolTip.ReshowDelay = 500
        MioToolTip.ShowAlways = True

        Dim A As Long
        'Carica le Provincie da Scaricare
        Dim xxx = Split(Prosigle, vbNewLine)
        ' The last element from Split is not added, so when Prosigle ends with a newline the empty
        ' text after it stays out of the combo.
        For A = 0 To UBound(xxx) - 1
            ComboBox1.Items.Add(xxx(A))
        Next A

        For A = 0 To UBound(xxx) - 1
            ' Matches the current province code, with any newlines removed, against the first two
            ' characters of each entry, e.g. an entry "XY,Name" matches code "XY"; the first match
            ' becomes the combo text.
            If Replace(LibrettoSplit.PregeoSiglaProvDiComp, vbNewLine, "") = Trim(Microsoft.VisualBasic.Left(xxx(A), 2)) Then
                ComboBox1.Text = xxx(A)
                Exit For
            End If
        Next A

        'Carica la lista dei Comuni
        xxx = Split(Comuni, "@B")
        ' Starts at index 1 because Split puts whatever comes before the first "@B" marker in
        ' element 0, and that text is not a comune row.
        For A = 1 To UBound(xxx)
            ListBox5.Items.Add(xxx(A))
        Next A
        AggiornaComuneCombo1()

        Label10.Text = MisurateAssociate

        'Da Qui In poi si Caricano le Misurate
        ListBox3.Items.Clear()
        ' SplitPregeoINI is shared state, so its lines stay available after the list box is
        ' filled.
        SplitPregeoINI = Split(PregeoINI, vbNewLine)
        For A = 0 To UBound(SplitPregeoINI)
            ListBox3.Items.Add(SplitPregeoINI(A))
        Next A

        CaricaListaMisurate()

        'Disabilitazione download se sei disconnesso dalla rete
        VerificaConnessione()
        ' A Connessione value of -1 disables both the download button and the toolbar button that
        ' opens Form2, so no download can start.
        If Connessione = -1 Then
            Button4.Text = "NON sei connesso alla rete!"
            Button4.Enabled = False
            ToolStripButton9.Enabled = False
        End If

        'Carica le TAF Comune Province 
        ListBox8.Items.Clear()
        Dim PartePiuPiccola As String
        ' The name without extension is the part after the last path separator, cut at its first
        ' dot, e.g. ...\DATI\A123.TAF gives A123. The .TAF test ignores case.
        For Each foundFile As String In My.Computer.FileSystem.GetFiles(DrivePregeoProg & "\FIDUCIAL\DATI")
            If InStr(UCase(foundFile), ".TAF") > 0 Then
                xxx = Split(foundFile, IO.Path.DirectorySeparatorChar)
                PartePiuPiccola = xxx(UBound(xxx))
                xxx = Split(PartePiuPiccola, ".")
                ListBox8.Items.Add(xxx(0))
            End If
        Next foundFile

        ' Only these two version strings set Label4; any other recognised version leaves its
        ' designer text.
        Select Case VersionePregeo
            Case "PREGEO 10.00-G,APAG 2.15"
                Label4.Text = "Pregeo.CONFIG   Versione = " & VersionePregeo
            Case "PREGEO 10.00-G,APAG 2.12"
                Label4.Text = "Pregeo.INI   Versione = " & VersionePregeo
        End Select

        ' The saved text replaces the province picked from LibrettoSplit above, so the last
        ' province downloaded wins when the file exists.
        FileRemoto = CartellaOK_Geo & "\risorse\cfg\UltimaTAF.TXT"
        If System.IO.File.Exists(FileRemoto) = True Then
            Dim contents = My.Computer.FileSystem.ReadAllText(FileRemoto)
            ComboBox1.Text = contents
        End If

    End Sub
    ''' <summary>
    ''' Lists bare file names of the .DDD files; ListBox9_SelectedIndexChanged puts the data folder
    ''' path back in front to open one.
    ''' </summary>
    Sub CaricaListaMisurate()
        Dim di As New IO.DirectoryInfo(DrivePregeoProg & "\FIDUCIAL\DATI\")
        Dim aryFi As IO.FileInfo() = di.GetFiles("*.DDD")
        Dim fi As IO.FileInfo
        ListBox9.Items.Clear()
        For Each fi In aryFi
            ListBox9.Items.Add(fi.Name)
        Next
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton3.Click
        Me.Dispose()
    End Sub
    Private Sub ToolStripButton6_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton6.Click
        LancioPregeo()
        Me.Dispose()
    End Sub
    Private Sub Label6_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label6.Click
        System.Diagnostics.Process.Start("xdg-open", "http://www.vallatra.it/OK_GeoMappa/OK_GeoMappa.htm")
    End Sub
    ''' <summary>
    ''' Empties the working lists and resets the shared counters NumeroElenco and Codice5 to fixed
    ''' starting values.
    ''' </summary>
    Sub AzzeraTutto()
        ListBox1.Items.Clear()
        ListBox2.Items.Clear()
        ListBox3.Items.Clear()
        ListBox4.Items.Clear()
        ListBox6.Items.Clear()

        NumeroElenco = 0
        Codice5 = 183
    End Sub

    Private Sub Form1_HelpButtonClicked(sender As Object, e As CancelEventArgs) Handles Me.HelpButtonClicked
    End Sub
    ''' <summary>
    ''' The old zips are deleted first so that the Dir checks inside ScaricaTafIntera only see files
    ''' from this download. The province text is saved to UltimaTAF.TXT even when ScaricaTafIntera
    ''' returns early on a failure.
    ''' </summary>
    Private Sub Button4_Click_1(sender As Object, e As EventArgs) Handles Button4.Click

        If Dir(DrivePregeoProg & "\pregeo\arch\DIST.zip") <> "" Then
            Kill(DrivePregeoProg & "\pregeo\arch\DIST.zip")
        End If

        If Dir(DrivePregeoProg & "\pregeo\arch\TAF.zip") <> "" Then
            Kill(DrivePregeoProg & "\pregeo\arch\TAF.zip")
        End If

        ScaricaTafIntera()

        Dim Dato As String = ComboBox1.Text
        FileRemoto = CartellaOK_Geo & "\risorse\cfg\UltimaTAF.TXT"
        My.Computer.FileSystem.WriteAllText(FileRemoto, Dato, False, System.Text.Encoding.ASCII)

    End Sub


    ''' <summary>
    ''' Downloads DIST then TAF, checks each by size, extracts both into the temp folder and copies
    ''' the results. It then applies each checked option: delete TAF.DB, link the DIS to the
    ''' configuration, split the TAF per comune. Every step appends to InfoScarico, which is shown
    ''' in Label1 and finally in a message box.
    ''' </summary>
    Sub ScaricaTafIntera()

        If ComboBox1.Text = "" Then
            MsgBox("Selezionare una Provincia!")
            Exit Sub
        End If

        SalvaConfiguraTAFMIS()

        SalvaArch2()

        Dim Adata
        ' The combo text is expected as "code,name"; a text with no comma leaves Adata with one
        ' element, so the Adata(1) reads below throw.
        Adata = Split(ComboBox1.Text, ",")
        LibrettoSplit.PregeoSiglaProvDiComp = Adata(0)

        Dim InfoScarico As String
        InfoScarico = "Scarico Misurate di : " & Adata(1) & " " & "(" & LibrettoSplit.PregeoSiglaProvDiComp & ")"

        Label1.Text = InfoScarico
        ' The download runs on the UI thread, so Refresh is what makes each new Label1 or Label9
        ' text appear before the next blocking call.
        Me.Refresh()
        Dim oProcess As New Process()

        '##################################### scarica DIST

        'Direttorio Remoto File
        Dim Indirizzo As String
        ' The request carries the province code followed by the digit 1 as the office id.
        Indirizzo = "http://www1.agenziaentrate.gov.it/servizi/TafDis/download.php?&tipofile=DIST&iduff=" & LibrettoSplit.PregeoSiglaProvDiComp & "1"

        'Direttorio File Locale
        FileRemoto = Indirizzo
        ' DownLoadDiretto reads FileRemoto and FileLocale, so both must be set before each call.
        FileLocale = DrivePregeoProg & "\pregeo\arch\DIST.zip"

        Clipboard.SetText(FileRemoto)

        ' Q starts at 0 and becomes 1 here. DownLoadDiretto is called once unconditionally, once
        ' more if the file is missing, and then in eight guarded blocks, so up to 10 tries. The
        ' counter shown only reaches 9, because the first two tries both show attempt 1.
        Dim Q As Integer
        Q += 1
        Label9.Text = "Tentativo N° " & Q
        Label9.Visible = True
        Me.Refresh()
        DownLoadDiretto()
        If Dir(FileLocale) = "" Then
            DownLoadDiretto()
        End If

        Q += 1
        Label9.Text = "Tentativo N° " & Q
        Me.Refresh()
        If Dir(FileLocale) = "" Then
            DownLoadDiretto()
        End If

        Q += 1
        Label9.Text = "Tentativo N° " & Q
        Me.Refresh()
        If Dir(FileLocale) = "" Then
            DownLoadDiretto()
        End If

        Q += 1
        Label9.Text = "Tentativo N° " & Q
        Me.Refresh()
        If Dir(FileLocale) = "" Then
            DownLoadDiretto()
        End If

        Q += 1
        Label9.Text = "Tentativo N° " & Q
        Me.Refresh()
        If Dir(FileLocale) = "" Then
            DownLoadDiretto()
        End If

        Q += 1
        Label9.Text = "Tentativo N° " & Q
        Me.Refresh()
        If Dir(FileLocale) = "" Then
            DownLoadDiretto()
        End If

        Q += 1
        Label9.Text = "Tentativo N° " & Q
        Me.Refresh()
        If Dir(FileLocale) = "" Then
            DownLoadDiretto()
        End If

        Q += 1
        Label9.Text = "Tentativo N° " & Q
        Me.Refresh()
        If Dir(FileLocale) = "" Then
            DownLoadDiretto()
        End If

        Q += 1
        Label9.Text = "Tentativo N° " & Q
        Me.Refresh()
        If Dir(FileLocale) = "" Then
            DownLoadDiretto()
        End If
        Label9.Visible = False

        ' Still no file after all tries: the failure is reported in Label1 and nothing else is
        ' done.
        If Dir(FileLocale) = "" Then
            InfoScarico = InfoScarico & "Scarico DIST di : " & Adata(1) & " " & "(" & LibrettoSplit.PregeoSiglaProvDiComp & ")" & "NON RIUSCITO!" & vbNewLine & vbNewLine & "Riprova. Di solito funziona!" & vbNewLine
            Label1.Text = InfoScarico
            Me.Refresh()
            Exit Sub
        End If

        ' Under 1000 bytes only adds a warning line; the 10485-byte test right after is the one
        ' that stops the run with a message box.
        If FileLen(FileLocale) < 1000 Then
            InfoScarico = InfoScarico & vbNewLine & "Il file DIST.ZIP di " & Adata(1) & " " & "(" & LibrettoSplit.PregeoSiglaProvDiComp & ")" & "POTREBBE NON ESSERE VALIDO!" & vbNewLine
            Label1.Text = InfoScarico
            Me.Refresh()
        End If

        If FileLen(FileLocale) < 10485 Then
            MsgBox("Il file scaricato non è corretto!")
            Exit Sub
        Else
            ' Bytes over 1024^2 give megabytes, e.g. 2621440 bytes / 1048576 = 2.50, shown as
            ' "2.50 MB".
            InfoScarico = InfoScarico & " " & Format((FileLen(FileLocale) / 1024 ^ 2), "#####0.00") & " MB" & vbNewLine
            Label1.Text = InfoScarico
            Me.Refresh()
        End If

        '##################################### scarica TAF
        InfoScarico = InfoScarico & "Scarico TAF di : " & Adata(1) & " " & "(" & LibrettoSplit.PregeoSiglaProvDiComp & ")"
        Label1.Text = InfoScarico
        Me.Refresh()

        'Direttorio Remoto File
        Indirizzo = "http://www1.agenziaentrate.gov.it/servizi/TafDis/download.php?&tipofile=TAF&iduff=" & LibrettoSplit.PregeoSiglaProvDiComp & "1"

        'Direttorio File Locale
        FileRemoto = Indirizzo
        FileLocale = DrivePregeoProg & "\pregeo\arch\TAF.zip"

        Clipboard.SetText(FileRemoto)

        ' Q is reset to 1 for TAF. The first call, the conditional retry and nine guarded blocks
        ' allow up to 11 tries, with the shown counter reaching 10.
        Q = 1
        Label9.Text = "Tentativo N° " & Q
        Label9.Visible = True
        Me.Refresh()
        DownLoadDiretto()
        If Dir(FileLocale) = "" Then
            DownLoadDiretto()
        End If

        Q += 1
        Label9.Text = "Tentativo N° " & Q
        Me.Refresh()
        If Dir(FileLocale) = "" Then
            DownLoadDiretto()
        End If

        Q += 1
        Label9.Text = "Tentativo N° " & Q
        Me.Refresh()
        If Dir(FileLocale) = "" Then
            DownLoadDiretto()
        End If

        Q += 1
        Label9.Text = "Tentativo N° " & Q
        Me.Refresh()
        If Dir(FileLocale) = "" Then
            DownLoadDiretto()
        End If

        Q += 1
        Label9.Text = "Tentativo N° " & Q
        Me.Refresh()
        If Dir(FileLocale) = "" Then
            DownLoadDiretto()
        End If

        Q += 1
        Label9.Text = "Tentativo N° " & Q
        Me.Refresh()
        If Dir(FileLocale) = "" Then
            DownLoadDiretto()
        End If

        Q += 1
        Label9.Text = "Tentativo N° " & Q
        Me.Refresh()
        If Dir(FileLocale) = "" Then
            DownLoadDiretto()
        End If

        Q += 1
        Label9.Text = "Tentativo N° " & Q
        Me.Refresh()
        If Dir(FileLocale) = "" Then
            DownLoadDiretto()
        End If

        Q += 1
        Label9.Text = "Tentativo N° " & Q
        Me.Refresh()
        If Dir(FileLocale) = "" Then
            DownLoadDiretto()
        End If

        Q += 1
        Label9.Text = "Tentativo N° " & Q
        Me.Refresh()
        If Dir(FileLocale) = "" Then
            DownLoadDiretto()
        End If
        Label9.Visible = False

        If Dir(FileLocale) = "" Then
            InfoScarico = InfoScarico & "Scarico TAF di : " & Adata(1) & " " & "(" & LibrettoSplit.PregeoSiglaProvDiComp & ")" & "NON RIUSCITO!" & vbNewLine & vbNewLine & "Riprova. Di solito funziona!" & vbNewLine
            Label1.Text = InfoScarico
            Me.Refresh()
            Exit Sub
        End If

        ' The TAF has only the 10485-byte limit, with no separate warning tier.
        If FileLen(FileLocale) < 10485 Then
            MsgBox("Il file scaricato non è corretto!")
            Exit Sub
        Else
            InfoScarico = InfoScarico & " " & Format((FileLen(FileLocale) / 1024 ^ 2), "#####0.00") & " MB" & vbNewLine
            Label1.Text = InfoScarico
            Me.Refresh()
        End If

        '############ Estraggo DIST E TAF ###################
        InfoScarico = InfoScarico & "Esplodi Taf-Mis di : " & Adata(1) & " " & "(" & Adata(0) & ")" & vbNewLine
        Label1.Text = InfoScarico
        Me.Refresh()

        Dim DestinationDirectory As String
        DestinationDirectory = CartellaOK_Geo & "\temp"

        ' Old .TAF and .DIS files are removed from temp with a wildcard Kill. This matters because
        ' ExtractToDirectory throws when a file it writes already exists, and because the Dir
        ' pattern below must find the newly extracted file.
        If Dir(DestinationDirectory & "\*.TAF") <> "" Then
            Kill(DestinationDirectory & "\*.TAF")
        End If
        If Dir(DestinationDirectory & "\*.DIS") <> "" Then
            Kill(DestinationDirectory & "\*.DIS")
        End If

        If Dir(DrivePregeoProg & "\pregeo\arch\DIST.zip") = "" Then
            MsgBox("Fallito lo scarico di " & LibrettoSplit.PregeoSiglaProvDiComp)
            Exit Sub
        End If

        ZipFile.ExtractToDirectory(DrivePregeoProg & "\pregeo\arch\DIST.zip", DestinationDirectory)

        'Recupera Il Nome File e Crea Backup del Nuovo DIS in \pregeo\arch\ e per Pregeo in \FIDUCIAL\DATI\ e col Nome PRE.DIS   
        NomeFileDis = Dir(DestinationDirectory & "\*.DIS")

        FileCopy(DestinationDirectory & "\" & NomeFileDis, DrivePregeoProg & "\pregeo\arch\" & NomeFileDis)
        InfoScarico = InfoScarico & "Creato : " & DrivePregeoProg & "\pregeo\arch\" & NomeFileDis & vbNewLine
        Label1.Text = InfoScarico
        Me.Refresh()

        ' The data folder copy is named from the first two characters of the extracted name, e.g.
        ' XY1234.DIS becomes XY.DIS.
        FileCopy(DestinationDirectory & "\" & NomeFileDis, DrivePregeoProg & "\FIDUCIAL\DATI\" & Mid(NomeFileDis, 1, 2) & ".DIS")
        InfoScarico = InfoScarico & "Creato : " & DrivePregeoProg & "\fiducial\dati\" & Mid(NomeFileDis, 1, 2) & ".DIS" & vbNewLine
        Label1.Text = InfoScarico

        ZipFile.ExtractToDirectory(DrivePregeoProg & "\pregeo\arch\TAF.zip", DestinationDirectory)
        NomeFileTaf = Dir(DestinationDirectory & "\*.TAF")
        FileCopy(DestinationDirectory & "\" & NomeFileTaf, DrivePregeoProg & "\pregeo\arch\" & NomeFileTaf)
        InfoScarico = InfoScarico & "Creato : " & DrivePregeoProg & "\pregeo\arch\" & NomeFileTaf & vbNewLine
        Label1.Text = InfoScarico

        ' The _COMUNI.DAT line is added to the report before the file is actually written below.
        InfoScarico = InfoScarico & "Creato : " & DrivePregeoProg & "\pregeo\arch\" & LibrettoSplit.PregeoSiglaProvDiComp & "_COMUNI.DAT" & vbNewLine
        Label1.Text = InfoScarico

        Me.Refresh()

        Dim sContentsCOMUNI As String
        sContentsCOMUNI = ""
        Dim A As Long
        ' Each ListBox2 row built by AggiornaComuneCombo1 becomes one line of the province's
        ' _COMUNI.DAT file.
        For A = 0 To ListBox2.Items.Count - 1
            sContentsCOMUNI = sContentsCOMUNI & ListBox2.Items(A) & vbNewLine
        Next

        My.Computer.FileSystem.WriteAllText(DrivePregeoProg & "\pregeo\arch\" & LibrettoSplit.PregeoSiglaProvDiComp & "_COMUNI.DAT", sContentsCOMUNI, False, System.Text.Encoding.ASCII)

        'Cancellazione Taf.db
        Dim B As Long
        ' When CheckBox1 is checked, TAF.DB in the data folder is deleted, and only if it is
        ' present.
        If CheckBox1.Checked = True Then
            If Dir(DrivePregeoProg & "\FIDUCIAL\DATI\TAF.DB") <> "" Then
                Kill(DrivePregeoProg & "\FIDUCIAL\DATI\TAF.DB")
                InfoScarico = InfoScarico & vbNewLine & "Eliminato file " & DrivePregeoProg & "\fiducial\dati\TAF.DB!" & vbNewLine
                Label1.Text = InfoScarico
                Me.Refresh()
            End If
        End If

        If CheckBox2.Checked = True Then
            ' MisurateAssociate now points at the archived DIS copy, and SalvaProvinciaCompetenza
            ' is called after it is set. The ListBox3 reload then shows whatever PregeoINI holds
            ' after that call.
            MisurateAssociate = DrivePregeoProg & "\pregeo\arch\" & NomeFileDis
            Label10.Text = DrivePregeoProg & "\pregeo\arch\" & NomeFileDis
            InfoScarico = InfoScarico & "Aggiornato Distanze in " & PercorsoWindows & "\pregeo.ini!" & vbNewLine
            InfoScarico = InfoScarico & "Aggiornato Provincia in " & DrivePregeoProg & "\Pregeo\Default!" & vbNewLine

            Label1.Text = InfoScarico
            SalvaProvinciaCompetenza()
            Me.Refresh()

            ' Carichiamo di Nuovo il PREGEO.INI
            ListBox3.Items.Clear()
            SplitPregeoINI = Split(PregeoINI, vbNewLine)
            For A = 0 To UBound(SplitPregeoINI)
                ListBox3.Items.Add(SplitPregeoINI(A))
            Next A
        End If

        '######################################################
        '###  Qui la DIVISIONE DEL TAF PER COMUNE ###
        If CheckBox3.Checked = True Then

            Dim Tutto As String = My.Computer.FileSystem.ReadAllText(DrivePregeoProg & "\pregeo\arch\" & NomeFileTaf)
            Dim Lunghezza As Integer
            Dim contents As String


            ' Legge il file e vede di che lunghezza è il record
            Dim objReader As System.IO.StreamReader
            ' The record length is taken from the first line plus 2 for its CR LF, so a
            ' 250-character first line gives a stride of 252.
            objReader = IO.File.OpenText(DrivePregeoProg & "\pregeo\arch\" & NomeFileTaf)
            Lunghezza = Len(objReader.ReadLine) + 2
            objReader.Close()

            Dim Comune As String

            Dim Piccolo As String
            Dim ListaTaf As New List(Of String)
            Dim DaA As Long
            Dim DaB As Long
            Dim Codice As Long

            ListBox8.Items.Clear()
            ListBox7.Items.Clear()

            ' The first five characters, trimmed, of the first record are the comune code that the
            ' grouping starts from.
            Comune = Trim(Mid(Tutto, 1, 5))
            DaA = Len(Tutto)
            contents = ""
            For DaB = 1 To DaA Step Lunghezza
                ' The slice is always 250 characters, whatever the stride. With a 252 stride the
                ' CR LF is left out, and each record is written back with its own CR LF.
                Piccolo = Mid(Tutto, DaB, 250)

                ' Records are grouped by their trimmed first five characters. When the code
                ' changes, the buffered group is written to <code>.TAF, replacing any earlier
                ' file, and the new record starts the next group. E.g. codes A, A, B write A.TAF
                ' with two records when the third record is read.
                If Trim(Mid(Piccolo, 1, 5)) = Comune Then
                    ListaTaf.Add(Piccolo)
                Else
                    Codice = ListaTaf.Count - 1
                    Dim FileComune As String
                    FileComune = DrivePregeoProg & "\FIDUCIAL\DATI\" & Comune & ".TAF"
                    Dim objWriter As System.IO.StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(FileComune, False, System.Text.Encoding.ASCII)
                    For B = 0 To Codice
                        objWriter.Write(ListaTaf(B) & vbCrLf)
                    Next B
                    objWriter.Close()
                    ListaTaf.Clear()
                    ListBox8.Items.Add(Comune)
                    Comune = Trim(Mid(Piccolo, 1, 5))
                    ListaTaf.Add(Piccolo)
                End If

            Next DaB

            'Scrive l'ultimo Comune del file
            If ListaTaf.Count > 0 And Len(Piccolo) > 5 Then
                Dim objWriterUltimo As System.IO.StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(DrivePregeoProg & "\FIDUCIAL\DATI\" & Comune & ".TAF", False, System.Text.Encoding.ASCII)
                For B = 0 To ListaTaf.Count - 1
                    objWriterUltimo.Write(ListaTaf(B) & vbCrLf)
                Next B
                objWriterUltimo.Close()
                ListBox8.Items.Add(Comune)
            End If

            InfoScarico = InfoScarico & "Creato TAF per Comuni in " & DrivePregeoProg & "\FIDUCIAL\dati\" & vbNewLine
            Label1.Text = InfoScarico
            Me.Refresh()
            '################################################################################

            If File.Exists(DrivePregeoProg & "\pregeo\arch\" & NomeFileDis) = False Then
                MessageBox.Show("Il file " & NomeFileDis & " non esiste!")
                Exit Sub
            End If

            Label9.Text = "Attendere. Prego."
            Label9.Visible = True
            Me.Refresh()
            GeneraMisUmana()

            Label9.Visible = False

            InfoScarico = InfoScarico & "Creato : " & DrivePregeoProg & "\FIDUCIAL\dati\" & Mid(NomeFileDis, 1, 2) & ".DDD"
            Label1.Text = InfoScarico

        End If
        InfoScarico = InfoScarico & vbNewLine
        Label1.Text = InfoScarico

        ' Rebuilds ListBox9 so that a .DDD just created appears.
        CaricaListaMisurate()

        InfoScarico = InfoScarico & "Fatto!"
        Label1.Text = InfoScarico


        MsgBox(InfoScarico)

    End Sub

    Private Sub Button21_Click(ByVal sender As Object, ByVal e As EventArgs)
        System.Diagnostics.Process.Start("www.vallatra.it/OK_AutoTipologie/OK_TAFMIS.htm")
    End Sub
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBox1.SelectedIndexChanged

        AggiornaComuneCombo1()

    End Sub

    ''' <summary>
    ''' Rebuilds ListBox2 from the fixed-column rows in ListBox5. Characters 25-26 must equal the
    ''' province code taken before the first comma. A match becomes "code|chars 2-5|char 1|chars
    ''' 63-66|chars 29-62|". With an empty combo text the code is empty, and only rows shorter than
    ''' 25 characters match.
    ''' </summary>
    Sub AggiornaComuneCombo1()

        Dim B As Long
        Dim Provincia As String
        Dim Adata
        Adata = Split(ComboBox1.Text, ",")

        Provincia = Adata(0)

        Button4.Text = "Scarica (TAF - MIS) " & ComboBox1.Text

        ListBox2.Items.Clear()
        For B = 0 To ListBox5.Items.Count - 1
            If Mid(ListBox5.Items(B), 25, 2) = Provincia Then
                ListBox2.Items.Add(Provincia & "|" & Mid(ListBox5.Items(B), 2, 4) & "|" & Microsoft.VisualBasic.Left(ListBox5.Items(B), 1) & "|" & Mid(ListBox5.Items(B), 63, 4) & "|" & Mid(ListBox5.Items(B), 29, 34) & "|")
            End If
        Next B

    End Sub
    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As EventArgs)
        System.Diagnostics.Process.Start("http://www.vallatra.it")
    End Sub
    ''' <summary>
    ''' Walks ListBox4 rows split on "|". A row passes when field 1 is 10 or less and the field
    ''' before the trailing one is "RC". If its field 2 also equals the field before that, it gets
    ''' "X+|X|" appended. E.g. "x|3|7|9|7|RC|" gives fields x,3,7,9,7,RC and an empty last one, so
    ''' it passes and becomes "x|3|7|9|7|RC|X+|X|".
    ''' </summary>
    Sub VerificaRigheSetteChiuse()
        Dim A As Long
        Dim S As String
        Dim Divisione
        Dim MessaggioCarteggio As String
        Dim Temporanea
        Dim DefaultCarteggio As String = MappaliDaStralciare

        For A = 0 To ListBox4.Items.Count - 1
            S = ListBox4.Items(A)
            Divisione = Split(S, "|")

            If Val(Divisione(1)) <= 10 And Divisione(UBound(Divisione) - 1) = "RC" Then
                If Divisione(2) = Divisione(UBound(Divisione) - 2) Then  'Contorno Chiuso

                    ' The user is asked only while the default holds a comma; an answer without a
                    ' comma is then reused for every later closed row without asking again.
                    If InStr(DefaultCarteggio, ",") > 0 Then

                        MessaggioCarteggio = "Indica UNA Particella Madre"
                        Dim Titolo As String = "Contorno Chiuso"
                        Dim DefaultResponse As String = DefaultCarteggio
                        Temporanea = InputBox(MessaggioCarteggio, Titolo, DefaultResponse)
                        If Temporanea Is "" Then
                            Exit Sub
                        End If
                        DefaultCarteggio = Temporanea
                    End If

                    S = S & DefaultCarteggio & "+" & "|" & DefaultCarteggio & "|"

                    ListBox4.Items(A) = S
                End If
            End If
        Next A

    End Sub

    '#######################################################################################################################################################################'
    '########################################################### APRE MODULO ###############################################################################################''
    '#######################################################################################################################################################################'
    Private Sub ToolStripButton2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton2.Click
        ' AttivaModulo reads ModuloDaAttivare, so the name is set first; the form is then
        ' disposed.
        ModuloDaAttivare = "OK_GeoETM.EXE"
        AttivaModulo()
        Me.Dispose()
    End Sub
    '#######################################################################################################################################################################'
    '########################################################### APRE MODULO ###############################################################################################''
    '#######################################################################################################################################################################'

    Private Sub ListBox9_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ListBox9.SelectedIndexChanged
        ' Clearing or deselecting the list raises this event with index -1, which must not be used
        ' to build a path.
        If ListBox9.SelectedIndex < 0 Then Exit Sub
        Dim cFile As String
        cFile = DrivePregeoProg & "\FIDUCIAL\DATI\" & ListBox9.Items(ListBox9.SelectedIndex)
        System.Diagnostics.Process.Start("NOTEPAD.EXE", """" & cFile & """")
    End Sub
    ''' <summary>
    ''' The opened file is named from the first two characters of the combo text and exists only
    ''' after a download has written it.
    ''' </summary>
    Private Sub ListBox2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ListBox2.Click
        Dim cFile As String
        cFile = DrivePregeoProg & "\pregeo\arch\" & Microsoft.VisualBasic.Left(ComboBox1.Text, 2) & "_COMUNI.DAT"

        System.Diagnostics.Process.Start("NOTEPAD.EXE", """" & cFile & """")
    End Sub
    '#######################################################################################################################################################################'
    '########################################################### APRE MODULO ###############################################################################################''
    '#######################################################################################################################################################################'
    Private Sub ToolStripButton4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton4.Click
        ModuloDaAttivare = "OK_Monografie"
        AttivaModulo()
        Me.Dispose()
    End Sub
    '#######################################################################################################################################################################'
    '########################################################### APRE MODULO ###############################################################################################''
    '#######################################################################################################################################################################'
    Private Sub ListBox8_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ListBox8.Click
        ' Without a selection EsportaFiducial88 would index ListBox8 with -1, so the user is told
        ' to pick or download first.
        If ListBox8.SelectedIndex < 0 Then
            MsgBox("Seleziona un file TAF o scarica una Provincia.")
            Exit Sub
        End If

        EsportaFiducial88()

        Dim cFile As String
        cFile = CartellaOK_Geo & "\temp\Fiducial88.TXT"

        System.Diagnostics.Process.Start("NOTEPAD.EXE", """" & cFile & """")
    End Sub

    ''' <summary>
    ''' Reads the selected comune's TAF in 252-character steps, matching the 250 characters plus CR
    ''' LF written per record by the split. Each 251-character slice goes to DecoTaf through the
    ''' shared TempTaf, and its TempOtto and TempOttoAlt results become two output lines. E.g. a
    ''' 504-character file gives two records and four lines.
    ''' </summary>
    Sub EsportaFiducial88()
        Dim cFile As String
        cFile = DrivePregeoProg & "\FIDUCIAL\DATI\" & ListBox8.Items(ListBox8.SelectedIndex) & ".TAF"
        ListBox1.Items.Clear()

        Dim Tutto As String = My.Computer.FileSystem.ReadAllText(cFile)
        Dim Lunghezza As Long
        Lunghezza = Len(Tutto)

        Dim A As Long

        Dim Piccolo As String

        cFile = ""

        For A = 1 To Lunghezza Step 252
            Piccolo = Mid(Tutto, A, 251)
            TempTaf = Piccolo
            DecoTaf()
            cFile = cFile & TempOtto & vbNewLine & TempOttoAlt & vbNewLine
        Next A

        My.Computer.FileSystem.WriteAllText(CartellaOK_Geo & "\temp\Fiducial88.TXT", cFile, False, System.Text.Encoding.ASCII)

    End Sub
    ''' <summary>
    ''' Each of the three check boxes saves all three states whenever any one changes.
    ''' </summary>
    Private Sub CheckBox3_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox3.CheckedChanged
        SalvaConfiguraTAFMIS()
    End Sub

    Private Sub CheckBox2_CheckedChanged_1(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged
        SalvaConfiguraTAFMIS()
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        SalvaConfiguraTAFMIS()
    End Sub

    ''' <summary>
    ''' The file opened depends on the version string; any other version leaves cFile empty.
    ''' </summary>
    Private Sub ListBox3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ListBox3.Click
        Dim cFile As String = ""
        Select Case VersionePregeo
            Case "PREGEO 10.00-G,APAG 2.15"
                cFile = DrivePregeoProg & "\pregeo\exe\pregeo.config"
            Case "PREGEO 10.00-G,APAG 2.12"
                cFile = PercorsoWindows & "\pregeo.ini"
        End Select

        System.Diagnostics.Process.Start("NOTEPAD.EXE", """" & cFile & """")
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs)
        Exit Sub
    End Sub
    ''' <summary>
    ''' An empty last segment after the final backslash means nothing is linked, e.g. an empty label
    ''' or a text ending in "\".
    ''' </summary>
    Private Sub Label10_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label10.Click
        Dim cFile As String = Label10.Text
        Dim Divisione = Split(cFile, "\")
        If Divisione(UBound(Divisione)) = "" Then
            MsgBox("Nessuna Misurata associata a Pregeo|")
            Exit Sub
        End If

        cFile = Label10.Text
        System.Diagnostics.Process.Start("NOTEPAD.EXE", """" & cFile & """")
    End Sub

    Private Sub Label8_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label8.Click
        ' Unlike the toolbar handlers that start a module, this one leaves the form open.
        ModuloDaAttivare = "OK_Misurate.exe"
        AttivaModulo()
        Exit Sub
    End Sub

    Private Sub Label5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label5.Click
        Dim p As Process
        p = Process.Start("xdg-open", """" & DrivePregeoProg & "\FIDUCIAL\DATI""")
    End Sub

    Private Sub ListBox8_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ListBox8.SelectedIndexChanged
        Exit Sub
    End Sub

    Private Sub Label1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label1.Click
        ' Writes the current report text to a temp file so that it can be opened in an editor;
        ' ASCII encoding writes any non-ASCII character as "?".
        My.Computer.FileSystem.WriteAllText(CartellaOK_Geo & "\temp\InfoScaricoTAF_DIS.TXT", Label1.Text, False, System.Text.Encoding.ASCII)
        System.Diagnostics.Process.Start("NOTEPAD.EXE", """" & CartellaOK_Geo & "\temp\InfoScaricoTAF_DIS.TXT""")
    End Sub

    Private Sub ToolStripButton5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton5.Click
        ModuloDaAttivare = "OK_Misurate"
        AttivaModulo()
        Me.Dispose()
    End Sub
    Private Sub ListBox2_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ListBox2.SelectedIndexChanged
        Exit Sub
    End Sub

    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        TornaAGeomappa()
        Me.Dispose()
    End Sub

    Private Sub ToolStripButton8_Click(sender As Object, e As EventArgs) Handles ToolStripButton8.Click
        ScattaUnaFoto()
    End Sub

    Private Sub Label3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label3.Click
        Exit Sub
    End Sub

    Private Sub ToolStripButton9_Click(sender As Object, e As EventArgs) Handles ToolStripButton9.Click
        ' Form2 opens as a modal dialog, so this form waits until it is closed.
        Form2.ShowDialog()
    End Sub

    Private Sub ToolStripButton10_Click(sender As Object, e As EventArgs) Handles ToolStripButton10.Click
        Dim wsh
        ' Uses the scripting shell COM object to create or replace a desktop shortcut that points
        ' at this executable.
        wsh = New WScriptShell
        Dim shortcut
        shortcut = wsh.CreateShortcut(My.Computer.FileSystem.SpecialDirectories.Desktop & "\TAF Misurate.lnk")
        shortcut.TargetPath = Application.ExecutablePath
        shortcut.Save()
    End Sub

    Private Sub Label7_Click(sender As Object, e As EventArgs) Handles Label7.Click
        MsgBox("La lista dei Comuni è solo per Informazione!")
    End Sub

    Private Sub ToolStripButton12_Click(sender As Object, e As EventArgs)
        Exit Sub
    End Sub

    Private Sub ListBox3_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ListBox3.SelectedIndexChanged
        Exit Sub
    End Sub

    ''' <summary>
    ''' Writes the three check box states as "True" or "False", one per line, in the order that
    ''' CaricaConfiguraTAFMIS reads them back.
    ''' </summary>
    Sub SalvaConfiguraTAFMIS()
        If Not IsHandleCreated Then Exit Sub ' not while InitializeComponent sets the boxes, before the load has read the file
        Dim Dato As String = CheckBox1.Checked & vbNewLine _
                           & CheckBox2.Checked & vbNewLine _
                           & CheckBox3.Checked & vbNewLine
        My.Computer.FileSystem.WriteAllText(CartellaOK_Geo & "\OK_TAFMIS.TXT", Dato, False, System.Text.Encoding.ASCII)
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As Object, ByVal e As EventArgs)
        Exit Sub
    End Sub

    Sub CaricaConfiguraTAFMIS()

        Dim Divisione
        Dim Dato As String

        If Dir(CartellaOK_Geo & "\OK_TAFMIS.TXT") <> "" Then
            Dato = My.Computer.FileSystem.ReadAllText(CartellaOK_Geo & "\OK_TAFMIS.TXT")
            ' The extra CR LF adds trailing empty elements after the stored lines. Each text is
            ' converted implicitly to Boolean, so anything other than True or False text throws.
            Divisione = Split(Dato & vbCrLf, vbNewLine)
            ' Each assignment that changes a box raises CheckedChanged, which rewrites the file
            ' while the later boxes still hold their old values. After the third line the file
            ' again matches what was read.
            CheckBox1.Checked = Divisione(0)
            CheckBox2.Checked = Divisione(1)
            CheckBox3.Checked = Divisione(2)
        End If

    End Sub

    Sub GeneraTafUmana()

        If NomeFileTaf = "" Then Exit Sub

        Dim A As Long
        Dim Comune As String
        ' Genera Il TAF delle Misurate del Comune
        Dim contents As String
        Dim Lunghezza As Long
        Dim CodiceIstat As String
        Dim PossibileComune As String

        Dim Colonna As Long
        Dim Codice As Long  'Numero di Colonna o Codice Nativo
        Dim CodiceT As String
        Dim Riga As String

        Dim ListaTaf As List(Of String)
        Dim StoCarattere As Boolean

        Dim appoggioCodice() As Boolean
        Dim appoggio5()
    End Sub
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        TornaAGeomappa()
    End Sub
    Private Sub ListBox3_ForeColorChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ListBox3.ForeColorChanged

    End Sub
    ''' <summary>
    ''' After TornaAGeomappa is called, End stops the process, so nothing after closing runs in this
    ''' program.
    ''' </summary>
    Private Sub Form1_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        TornaAGeomappa()
        End
    End Sub
End Class
