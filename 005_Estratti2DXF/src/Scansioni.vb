' Processes the PDFs waiting in CartellaOK_Geo\ASEDM\PDF one at a time. ScansionePDF hands the
' selected PDF to an external converter, runs the image routines and reads the values they leave
' in DecoMappa to fill the form's text boxes. Each change to those boxes rebuilds a target name in
' TextBox1 through ComponiNome. Button1 then archives the PDF, its PNG and an EMP text under that
' name and scans the next PDF. The town list in ListBox3 supplies the first seven characters of
' the name through the lookup in CaricaDatiDaText2. The steps share form-level state: NomeFilePNG
' holds the current PDF's full path and Label12 holds the EMP text, so archiving relies on a scan
' of the same PDF having run first.
Imports System.IO

Public Class Scansioni
    Private Sub Scansioni_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' PictureBox1 sits 60 pixels right of ListBox1, fills the rest of the form's width and
        ' takes half its height; PictureBox2, which later shows the cropped bottom strip, spans
        ' the full width under ListBox3.
        PictureBox1.Left = ListBox1.Width + ListBox1.Left + 60
        PictureBox1.Width = Me.Width - PictureBox1.Left
        PictureBox1.Height = Me.Height / 2

        PictureBox2.Top = ListBox3.Top + ListBox3.Height + 20
        PictureBox2.Left = 1
        PictureBox2.Width = Me.Width

        ListBox1.Items.Clear()
        ElencoPDF()
        ' Pregeo.Comuni is loaded even when Comuni.TXT exists, but it is read only in the fallback
        ' branch below.
        Pregeo.CaricaComuni()
        Dim testo As String
        Dim ListaComuni
        Dim ct As Integer
        Dim ListaComuni3 = Split(Pregeo.Comuni, "@")
        ListBox3.Items.Clear()
        ' When the cfg folder has no Comuni.TXT, a copy shipped beside the executable seeds it.
        ' From then on the editable cfg copy is the one read.
        If Dir(OK_Geo.CartellaOK_Geo & "\risorse\cfg\Comuni.TXT", vbNormal) = "" And Dir(Application.StartupPath & "\Comuni.TXT", vbNormal) <> "" Then
            FileCopy(Application.StartupPath & "\Comuni.TXT", OK_Geo.CartellaOK_Geo & "\risorse\cfg\Comuni.TXT")
        End If
        If Dir(OK_Geo.CartellaOK_Geo & "\risorse\cfg\Comuni.TXT", vbNormal) <> "" Then
            testo = My.Computer.FileSystem.ReadAllText(OK_Geo.CartellaOK_Geo & "\risorse\cfg\Comuni.TXT")
            ListaComuni = Split(testo, vbCrLf)
            ListBox3.Items.Clear()
            ' The first line (the header) and blank lines are not added; the last line is, with or
            ' without a final CrLf.
            For ct = 1 To UBound(ListaComuni)
                If Trim(ListaComuni(ct)) <> "" Then ListBox3.Items.Add(ListaComuni(ct))
            Next
        Else
            ' Fallback source: every "@" piece except the first and the last is a fixed-width
            ' record. Characters 3 to 63 of the piece hold the code (1-4), name (5-23), province
            ' sigla (24-25) and province (28-61).
            For ct = 1 To UBound(ListaComuni3) - 1
                testo = Mid(ListaComuni3(ct), 3, 61)
                Dim cod_comune = Mid(testo, 1, 4)
                Dim Nome_Comune = Mid(testo, 5, 19)
                Dim Provincia = Mid(testo, 28, 34)
                Dim sigla_provincia = Mid(testo, 24, 2)
                ' Both sources give items shaped SS_CCCC_NAME_PROVINCE. ComponiNome takes the
                ' first seven characters of an item, and the lookup and ListBox3_Click read field
                ' index 2.
                ListBox3.Items.Add(sigla_provincia & "_" & cod_comune & "_" & Nome_Comune & "_" & Provincia)
            Next
        End If
        ' This overwrites the "ESTRATTI pdf N" text just set by ElencoPDF with the bare count.
        Label8.Text = ListBox1.Items.Count.ToString
        If ListBox1.Items.Count > 0 Then
            ListBox1.SelectedIndex = 0
            ScansionePDF()
        End If
        TextBox2.Select()
    End Sub

    ''' <summary>
    ''' Refills ListBox1 with the full path of each PDF in ASEDM\PDF. These paths become
    ''' NomeFilePNG, and the archive and rename steps derive every sibling PNG, EMP and destination
    ''' from them.
    ''' </summary>
    Public Sub ElencoPDF()
        ListBox1.Items.Clear()
        For Each nomefile As String In My.Computer.FileSystem.GetFiles(OK_Geo.CartellaOK_Geo & "\ASEDM\PDF")
            ' Upper-casing lets ".pdf" and ".PDF" both be listed. Other files in the folder,
            ' including the PNGs made beside the PDFs, are skipped.
            If UCase(Path.GetExtension(nomefile)) = ".PDF" Then
                ListBox1.Items.Add(nomefile)
            End If
        Next
        Label8.Text = "ESTRATTI pdf " & ListBox1.Items.Count.ToString
    End Sub

    Private Sub TextBox2_TextChanged(sender As Object, e As EventArgs) Handles TextBox2.TextChanged
        CaricaDatiDaText2()
    End Sub
    ''' <summary>
    ''' Runs on every keystroke in TextBox2. The first pass wants an exact match on the third "_"
    ''' field, spaces removed from both. The second accepts the typed text at the start of any field
    ''' after an underscore, ignoring spaces and apostrophes on both sides. The first hit in sorted
    ''' order wins. With no hit the box turns yellow and a message is shown.
    ''' </summary>
    Sub CaricaDatiDaText2()
        Dim ct As Integer
        Dim cod_comune As String
        Dim ParolaDestra As String = Replace(TextBox2.Text, " ", "")
        Dim ParolaSinistra
        Dim provo As String

        For ct = 0 To ListBox3.Items.Count - 1
            provo = ListBox3.Items(ct)
            provo = Replace(provo, " ", "")
            ' Index 2 is the name field of an SS_CCCC_NAME_PROVINCE item. Spaces are gone from
            ' both sides, so "SAN MARCO" typed as "SANMARCO" still matches exactly.
            ParolaSinistra = Split(provo, "_")
            provo = Trim(ParolaSinistra(2))
            If provo = ParolaDestra Then
                cod_comune = ParolaSinistra(1)
                ListBox3.SelectedIndex = ct
                ComponiNome()
                ' ContinuaSiNo is a shared flag: 1 after a hit, -1 when no town was found.
                ContinuaSiNo = 1
                Exit Sub
            End If
        Next

        For ct = 0 To ListBox3.Items.Count - 1
            provo = ListBox3.Items(ct)
            provo = Replace(provo, " ", "")
            provo = Replace(provo, "'", "")
            ParolaSinistra = Split(provo, "_")
            ' The leading "_" anchors the typed text to the start of a field. "ANO" does not match
            ' "_MILANO_", but "MIL" does. The typed text can also match the start of the code or
            ' province field.
            If InStr(provo, "_" & Replace(ParolaDestra, "'", "")) > 0 Then
                cod_comune = ParolaSinistra(1)
                ListBox3.SelectedIndex = ct
                ComponiNome()
                ContinuaSiNo = 1
                Exit Sub
            End If
        Next
        TextBox2.BackColor = Color.Yellow
        MsgBox("Comune non trovato!")
        ContinuaSiNo = -1
        TextBox1.Select()
    End Sub
    ''' <summary>
    ''' Builds the archive name in TextBox1 from the selected town and the date, sheet, attachment,
    ''' type and TextBox9 boxes. Every one of those boxes calls it on change, so it runs many times
    ''' while a scan fills them. It does nothing until a town is selected.
    ''' </summary>
    Sub ComponiNome()
        If ListBox3.SelectedIndex < 0 Then
            Exit Sub
        End If
        Dim Giorno As String
        Dim Mese As String
        Dim Anno As String
        Dim Foglio As String
        Dim Allegato As String
        Dim numero_intero As Integer
        Dim nome_it() As String
        ' Index 0 and indexes 13 to 15 stay empty; the month number is the array index.
        ReDim nome_it(15)

        nome_it(1) = "GENNAIO"
        nome_it(2) = "FEBBRAIO"
        nome_it(3) = "MARZO"
        nome_it(4) = "APRILE"
        nome_it(5) = "MAGGIO"
        nome_it(6) = "GIUGNO"
        nome_it(7) = "LUGLIO"
        nome_it(8) = "AGOSTO"
        nome_it(9) = "SETTEMBRE"
        nome_it(10) = "OTTOBRE"
        nome_it(11) = "NOVEMBRE"
        nome_it(12) = "DICEMBRE"

        If IsNumeric(TextBox5.Text) Then
            Mese = Format(Val(TextBox5.Text), "00")
        Else
            Mese = (TextBox5.Text)
            For numero_intero = 1 To 12
                ' The loop does not stop at a hit, so the last matching month wins. "GI" is found
                ' in MAGGIO and GIUGNO, giving "06". Text matching no month is kept as typed.
                If InStr(nome_it(numero_intero), TextBox5.Text) > 0 Then
                    Mese = Format(numero_intero, "00")
                End If
            Next
        End If
        Giorno = TextBox4.Text
        ' The day is always two characters: "5" becomes "05", and "123" becomes "23".
        Giorno = Microsoft.VisualBasic.Right("00" & TextBox4.Text, 2)

        ' A year below 100 is taken as 1900s: "85" becomes "1985". Any other value is used as
        ' typed.
        If Val(TextBox6.Text) < 100 Then
            Anno = "19" & TextBox6.Text
        Else
            Anno = TextBox6.Text
        End If
        Allegato = TextBox8.Text
        If Allegato = "" Then
            Allegato = "0"
        End If
        ' Sheet 12 with attachment "A" gives "0012A"; with an empty attachment it gives "00120".
        Foglio = Format(Val(TextBox3.Text), "0000") & Allegato
        ' Writing "0" fires TextBox9_TextChanged, which re-enters ComponiNome once. That inner
        ' call sees "0" and builds the same name.
        If TextBox9.Text = "" Then
            TextBox9.Text = "0"
        End If
        ' Example: an item starting "XX_A123", TextBox9 "0", sheet "00120", date 1985-01-12 and
        ' type "VAX" give "XX_A1230_00120_19850112_VAX.PDF".
        TextBox1.Text = Mid(ListBox3.Items(ListBox3.SelectedIndex), 1, 7) & TextBox9.Text & "_" & Foglio & "_" & Anno & Mese & Giorno & "_" & TextBox7.Text & ".PDF"
        TextBox2.BackColor = Color.White
    End Sub

    Private Sub TextBox3_TextChanged(sender As Object, e As EventArgs) Handles TextBox3.TextChanged
        ComponiNome()
    End Sub

    Private Sub TextBox4_TextChanged(sender As Object, e As EventArgs) Handles TextBox4.TextChanged
        ComponiNome()
    End Sub

    Private Sub TextBox5_TextChanged(sender As Object, e As EventArgs) Handles TextBox5.TextChanged
        ComponiNome()
    End Sub

    Private Sub TextBox6_TextChanged(sender As Object, e As EventArgs) Handles TextBox6.TextChanged
        ComponiNome()
    End Sub

    Private Sub TextBox7_TextChanged(sender As Object, e As EventArgs) Handles TextBox7.TextChanged
        ComponiNome()
    End Sub

    Private Sub ListBox3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox3.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Disabling the button keeps a second click from archiving while files are being moved.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Button1.Enabled = False
        If TextBox7.Text = "MOSAICATO" Then
            ArchiviaMosaicato()
        Else
            ArchiviaEstratto()
        End If

        ' The archived entry has been removed, so index 0 is the next PDF in the list, and it is
        ' scanned straight away.
        If ListBox1.Items.Count > 0 Then
            ListBox1.SelectedIndex = 0
            ScansionePDF()
        End If
        Button1.Enabled = True
        Button1.Select()

    End Sub
    ''' <summary>
    ''' Files the scanned PDF under the name in TextBox1: the PNG and an EMP go to a folder named
    ''' after the name's first two characters, and the PDF is moved there.
    ''' </summary>
    Public Sub ArchiviaEstratto()
        If Trim(TextBox1.Text) = "" Or ListBox1.SelectedIndex < 0 Then
            MsgBox("Seleziona un Estratto VAX!")

            Exit Sub
        End If
        ' Every image that may come from the scanned files is released first. Image.FromFile keeps
        ' its file locked until disposal, and the Kill calls below need those files free.
        ImmagineTot.Dispose()
        If PictureBox1.Image IsNot Nothing Then
            PictureBox1.Image.Dispose() : PictureBox1.Image = Nothing
        End If
        If PictureBox2.Image IsNot Nothing Then
            PictureBox2.Image.Dispose() : PictureBox2.Image = Nothing
        End If
        If DecoMappa.ImmagineComune IsNot Nothing Then
            DecoMappa.ImmagineComune.Dispose()
        End If
        If DecoMappa.ImmagineFOGLIO IsNot Nothing Then
            DecoMappa.ImmagineFOGLIO.Dispose()
        End If
        If DecoMappa.Immagine IsNot Nothing Then
            DecoMappa.Immagine.Dispose()
        End If

        If PictureBox3.Image IsNot Nothing Then
            PictureBox3.Image.Dispose() : PictureBox3.Image = Nothing
        End If
        If PictureBox4.Image IsNot Nothing Then
            PictureBox4.Image.Dispose() : PictureBox4.Image = Nothing
        End If

        Dim NomeFilePiano As String
        NomeFilePiano = Path.GetFileNameWithoutExtension(TextBox1.Text)
        ' The first two characters of the name, the province sigla from ComponiNome, choose the
        ' subfolder. "XX_A123..." goes to ASEDM\XX.
        FileRemoto = CartellaOK_Geo & "\ASEDM\" & Mid(NomeFilePiano, 1, 2) & "\" & NomeFilePiano & ".PNG"
        Directory.CreateDirectory(CartellaOK_Geo & "\ASEDM\" & Mid(NomeFilePiano, 1, 2))
        ' The message only warns; the archive carries on.
        If Dir(FileRemoto, vbNormal) <> "" Then
            MsgBox("Esistente!")
        End If

        ' The PNG beside the source PDF, produced during the scan, becomes the archived picture.
        FileCopy(Path.ChangeExtension(NomeFilePNG, "PNG"), FileRemoto)

        ' Label12 holds the EMP text built at the end of ScansionePDF. It is written as ASCII
        ' beside the PNG with the same base name.
        My.Computer.FileSystem.WriteAllText(Path.ChangeExtension(FileRemoto, "EMP"), Label12.Text, False, System.Text.Encoding.ASCII)


        ' The PDF is copied to the archive name and the source deleted, which amounts to a move.
        If Dir(CartellaOK_Geo & "\ASEDM\PDF\" & IO.Path.GetFileName(NomeFilePNG), vbNormal) <> "" Then
            FileCopy(CartellaOK_Geo & "\ASEDM\PDF\" & IO.Path.GetFileName(NomeFilePNG), Path.ChangeExtension(FileRemoto, "PDF"))
            Kill(CartellaOK_Geo & "\ASEDM\PDF\" & IO.Path.GetFileName(NomeFilePNG))
        End If

        ' The leftover PNG in ASEDM\PDF is removed, so the folder keeps only PDFs still to be
        ' filed.
        If Dir(CartellaOK_Geo & "\ASEDM\PDF\" & IO.Path.GetFileNameWithoutExtension(NomeFilePNG) & ".PNG", vbNormal) <> "" Then
            Kill(CartellaOK_Geo & "\ASEDM\PDF\" & IO.Path.GetFileNameWithoutExtension(NomeFilePNG) & ".PNG")
        End If

        ' Only the list entry is removed; ListBox1 is not reread.
        ListBox1.Items.RemoveAt(ListBox1.SelectedIndex)
        Label8.Text = ListBox1.Items.Count.ToString
    End Sub
    ''' <summary>
    ''' Mosaic counterpart of ArchiviaEstratto. It copies the page images left in
    ''' CartellaOK_Geo\docs instead of the single PNG, and writes to the "0 Solo Mosaicati" folder.
    ''' </summary>
    Public Sub ArchiviaMosaicato()
        If Trim(TextBox1.Text) = "" Or ListBox1.SelectedIndex < 0 Then
            MsgBox("Seleziona un Estratto VAX!")

            Exit Sub
        End If
        ImmagineTot.Dispose()
        If PictureBox1.Image IsNot Nothing Then
            PictureBox1.Image.Dispose() : PictureBox1.Image = Nothing
        End If
        If PictureBox2.Image IsNot Nothing Then
            PictureBox2.Image.Dispose() : PictureBox2.Image = Nothing
        End If
        If DecoMappa.ImmagineComune IsNot Nothing Then
            DecoMappa.ImmagineComune.Dispose()
        End If
        If DecoMappa.ImmagineFOGLIO IsNot Nothing Then
            DecoMappa.ImmagineFOGLIO.Dispose()
        End If
        If DecoMappa.Immagine IsNot Nothing Then
            DecoMappa.Immagine.Dispose()
        End If

        If PictureBox3.Image IsNot Nothing Then
            PictureBox3.Image.Dispose() : PictureBox3.Image = Nothing
        End If
        If PictureBox4.Image IsNot Nothing Then
            PictureBox4.Image.Dispose() : PictureBox4.Image = Nothing
        End If

        Dim NomeFilePiano As String
        NomeFilePiano = Path.GetFileNameWithoutExtension(TextBox1.Text)
        Dim ct As Integer
        ' Up to six page images are kept, each with the archive name plus its page number:
        ' NAME1.PNG, NAME2.PNG and so on. Missing numbers are skipped.
        For ct = 1 To 6
            If Dir(CartellaOK_Geo & "\docs\Immagine" & ct.ToString & ".PNG", vbNormal) <> "" Then
                FileCopy(CartellaOK_Geo & "\docs\" & "Immagine" & ct.ToString & ".PNG", CartellaOK_Geo & "\ASEDM\0 Solo Mosaicati\" & NomeFilePiano & ct.ToString & ".PNG")
            End If
        Next

        ' The EMP places the first picture, the one the scan analysed, so it takes that picture's
        ' name; the PDF is moved beside the pictures under the new name.
        My.Computer.FileSystem.WriteAllText(CartellaOK_Geo & "\ASEDM\0 Solo Mosaicati\" & NomeFilePiano & "1.EMP", Label12.Text, False, System.Text.Encoding.ASCII)
        If Dir(CartellaOK_Geo & "\ASEDM\PDF\" & IO.Path.GetFileName(NomeFilePNG), vbNormal) <> "" Then
            FileCopy(CartellaOK_Geo & "\ASEDM\PDF\" & IO.Path.GetFileName(NomeFilePNG), CartellaOK_Geo & "\ASEDM\0 Solo Mosaicati\" & NomeFilePiano & ".PDF")
            Kill(CartellaOK_Geo & "\ASEDM\PDF\" & IO.Path.GetFileName(NomeFilePNG))
        End If

        If Dir(CartellaOK_Geo & "\ASEDM\PDF\" & IO.Path.GetFileNameWithoutExtension(NomeFilePNG) & ".PNG", vbNormal) <> "" Then
            Kill(CartellaOK_Geo & "\ASEDM\PDF\" & IO.Path.GetFileNameWithoutExtension(NomeFilePNG) & ".PNG")
        End If

        ListBox1.Items.RemoveAt(ListBox1.SelectedIndex)
        Label8.Text = ListBox1.Items.Count.ToString
    End Sub
    ''' <summary>
    ''' Enter moves through the fields in this order: town, sheet (3), attachment (8), day (4),
    ''' month (5), year (6), type (7), then Button1.
    ''' </summary>
    Private Sub TextBox2_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox2.KeyDown
        If e.KeyValue = Keys.Enter Then
            TextBox3.Focus()

        End If
    End Sub

    Private Sub TextBox3_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox3.KeyDown
        If e.KeyValue = Keys.Enter Then
            TextBox8.Focus()

        End If
    End Sub

    Private Sub TextBox4_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox4.KeyDown
        If e.KeyValue = Keys.Enter Then
            TextBox5.Focus()

        End If
    End Sub

    Private Sub TextBox5_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox5.KeyDown
        If e.KeyValue = Keys.Enter Then
            TextBox6.Focus()

        End If
    End Sub

    Private Sub TextBox6_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox6.KeyDown
        If e.KeyValue = Keys.Enter Then
            TextBox7.Focus()

        End If
    End Sub

    Private Sub TextBox7_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox7.KeyDown
        If e.KeyValue = Keys.Enter Then
            Button1.Focus()

        End If
    End Sub

    Private Sub TextBox8_TextChanged(sender As Object, e As EventArgs) Handles TextBox8.TextChanged
        ComponiNome()
    End Sub

    Private Sub TextBox8_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox8.KeyDown
        If e.KeyValue = Keys.Enter Then
            TextBox4.Focus()

        End If
    End Sub

    ''' <summary>
    ''' Selecting the whole text on focus lets the next keystroke replace a value filled in by the
    ''' scan. The other GotFocus handlers do the same.
    ''' </summary>
    Private Sub TextBox3_GotFocus(sender As Object, e As EventArgs) Handles TextBox3.GotFocus
        If Not String.IsNullOrEmpty(TextBox3.Text) Then
            TextBox3.SelectionStart = 0
            TextBox3.SelectionLength = TextBox3.Text.Length
        End If

    End Sub

    Private Sub TextBox4_GotFocus(sender As Object, e As EventArgs) Handles TextBox4.GotFocus
        If Not String.IsNullOrEmpty(TextBox4.Text) Then
            TextBox4.SelectionStart = 0
            TextBox4.SelectionLength = TextBox4.Text.Length
        End If

    End Sub

    Private Sub TextBox8_GotFocus(sender As Object, e As EventArgs) Handles TextBox8.GotFocus
        If Not String.IsNullOrEmpty(TextBox8.Text) Then
            TextBox8.SelectionStart = 0
            TextBox8.SelectionLength = TextBox8.Text.Length
        End If

    End Sub

    Private Sub TextBox5_GotFocus(sender As Object, e As EventArgs) Handles TextBox5.GotFocus
        If Not String.IsNullOrEmpty(TextBox5.Text) Then
            TextBox5.SelectionStart = 0
            TextBox5.SelectionLength = TextBox5.Text.Length
        End If

    End Sub

    Private Sub TextBox6_GotFocus(sender As Object, e As EventArgs) Handles TextBox6.GotFocus
        If Not String.IsNullOrEmpty(TextBox6.Text) Then
            TextBox6.SelectionStart = 0
            TextBox6.SelectionLength = TextBox6.Text.Length
        End If

    End Sub

    Private Sub TextBox7_GotFocus(sender As Object, e As EventArgs) Handles TextBox7.GotFocus
        If Not String.IsNullOrEmpty(TextBox7.Text) Then
            TextBox7.SelectionStart = 0
            TextBox7.SelectionLength = TextBox7.Text.Length
        End If

    End Sub

    Private Sub Scansioni_Resize(sender As Object, e As EventArgs) Handles Me.Resize

    End Sub
    ''' <summary>
    ''' Scans the selected PDF. It clears the previous images, converts the PDF through
    ''' PDFtoIMG.exe, runs the image routines, then fills the form and builds the EMP text in
    ''' Label12. Archiving reads all of this.
    ''' </summary>
    Sub ScansionePDF()
        ' Resetting TextBox9 to "0" already triggers ComponiNome with the boxes as the last PDF
        ' left them. They are refilled further down.
        TextBox9.Text = "0"
        Dim data As String
        Dim ct As Integer
        Dim ArrayDati
        data = ""

        ' The images are disposed before docs is emptied, because images loaded from those files
        ' would otherwise keep them locked.
        If PictureBox1.Image IsNot Nothing Then
            PictureBox1.Image.Dispose() : PictureBox1.Image = Nothing
        End If
        If PictureBox2.Image IsNot Nothing Then
            PictureBox2.Image.Dispose() : PictureBox2.Image = Nothing
        End If
        If DecoMappa.ImmagineComune IsNot Nothing Then
            DecoMappa.ImmagineComune.Dispose()
        End If
        If DecoMappa.ImmagineFOGLIO IsNot Nothing Then
            DecoMappa.ImmagineFOGLIO.Dispose()
        End If
        If DecoMappa.Immagine IsNot Nothing Then
            DecoMappa.Immagine.Dispose()
        End If

        If PictureBox3.Image IsNot Nothing Then
            PictureBox3.Image.Dispose() : PictureBox3.Image = Nothing
        End If
        If PictureBox4.Image IsNot Nothing Then
            PictureBox4.Image.Dispose() : PictureBox4.Image = Nothing
        End If

        ' CartellaOK_Geo\docs is emptied so images left from the previous PDF are neither counted
        ' nor copied as the new ones.
        Directory.CreateDirectory(CartellaOK_Geo & "\docs")
        If Dir(CartellaOK_Geo & "\docs\*.*", vbNormal) <> "" Then
            Kill(CartellaOK_Geo & "\docs\*.*")
        End If
        ' With nothing selected, index 0 is chosen so the lookup below has a valid row.
        If ListBox1.Items.Count > 0 Then
            ct = ListBox1.SelectedIndex
            If ct < 0 Then
                ListBox1.SelectedIndex = 0
            End If
        End If
        NomeFilePNG = ListBox1.Items(ListBox1.SelectedIndex)

        If Dir(NomeFilePNG, vbNormal) = "" Then
            MsgBox("Non trovato il file : " & vbCrLf & vbCrLf & NomeFilePNG)
            Exit Sub
        End If

        ' The file date is only the starting value. The date parsing below reads ParolaData after
        ' Leggiscritte has run, so that call can replace it.
        DecoMappa.ParolaData = Format(FileDateTime(NomeFilePNG), "dd/MM/yyyy")

        ' The converter is started with no arguments. The copy under the fixed name
        ' docs\OK_pdftopng.PDF is the only way the selected PDF is handed to it.
        File.Copy(NomeFilePNG, CartellaOK_Geo & "\docs\OK_pdftopng.PDF", True)

        If Dir(Application.StartupPath & "\PDFtoIMG.exe", vbNormal) = "" Then
            MsgBox("Il file : " & Application.StartupPath & "\PDFtoIMG.exe" & vbCrLf & "Non è stato trovato!")
            Exit Sub
        End If

        ' Waiting for the converter makes sure the page images in docs exist before they are
        ' counted and read.
        Dim processo As Process = Process.Start(Application.StartupPath & "\PDFtoIMG.exe")
        processo.WaitForExit()
        processo.Dispose()
        NumeroFileInCartella(CartellaOK_Geo & "\docs")
        Label9.Text = "VAX " & DecoMappa.MosaicatoSiNo

        ' FileRemoto and FileLocale are shared fields. ArchiviaEstratto later reuses FileRemoto
        ' for its destination.
        FileRemoto = CartellaOK_Geo & "\docs\Immagine1.PNG"
        FileLocale = Path.ChangeExtension(NomeFilePNG, "PNG")
        ' A PNG left beside the PDF by an earlier scan is deleted, so the file loaded below is
        ' always the one written by the steps in between.
        If Dir(FileLocale, vbNormal) <> "" Then
            Kill(FileLocale)
        End If

        MakeTrasparent()

        ' The path separators are turned into "/" before loading.
        Dim ImmagineVera As Bitmap = CType(Image.FromFile(Replace(Path.ChangeExtension(NomeFilePNG, "PNG"), "\", "/")), Bitmap)
        ScalaAutomatica(ImmagineVera)
        Label10.Text = DecoMappa.NuparX.ToString
        Label11.Text = DecoMappa.NuparY.ToString

        Leggiscritte()
        PictureBox1.Image = Image.FromFile(Replace(Path.ChangeExtension(NomeFilePNG, "PNG"), "\", "/"))
        PictureBox2.Image = PictureBox1.Image

        ' A landscape copy is rotated upright, and the bottom seventh is cut out as a 1-bit image.
        ' For a height of 1400 the strip starts at y=1200 and is 198 pixels tall, 20 pixels
        ' narrower than the page.
        Dim immaginedainvertire As New Bitmap(PictureBox2.Image)
        If immaginedainvertire.Height < immaginedainvertire.Width Then
            immaginedainvertire.RotateFlip(RotateFlipType.Rotate90FlipNone)
        End If
        Dim rect3 As New Rectangle(1, immaginedainvertire.Height / 7 * 6, immaginedainvertire.Width - 20, immaginedainvertire.Height / 7 - 2)
        Dim Immaginetre = immaginedainvertire.Clone(rect3, Imaging.PixelFormat.Format1bppIndexed)

        PictureBox2.Image = Immaginetre
        immaginedainvertire.Dispose()

        ' Three date forms are accepted: "dd/MM/yyyy" (the file date), nine characters with a
        ' month abbreviation, or yyyyMMdd.
        If InStr(DecoMappa.ParolaData, "/") > 0 Then
            ArrayDati = Split(DecoMappa.ParolaData, "/")
            TextBox4.Text = ArrayDati(0)
            TextBox5.Text = ArrayDati(1)
            TextBox6.Text = Mid(ArrayDati(2), 1, 4)

        ElseIf Len(DecoMappa.ParolaData) = 9 Then
            TextBox4.Text = Mid(DecoMappa.ParolaData, 8, 2)
            TextBox6.Text = Mid(DecoMappa.ParolaData, 1, 4)
            Dim lettera_mese = Mid(DecoMappa.ParolaData, 5, 1)
            Select Case lettera_mese
                Case "F"
                    TextBox5.Text = "02"
                Case "L"
                    TextBox5.Text = "07"
                Case "N"
                    TextBox5.Text = "11"
                Case "S"
                    TextBox5.Text = "09"
                Case "O"
                    TextBox5.Text = "10"
                Case "D"
                    TextBox5.Text = "12"
                Case "G"
                    If Mid(DecoMappa.ParolaData, 7, 1) = "U" Then
                        TextBox5.Text = "06"
                    ElseIf Mid(DecoMappa.ParolaData, 7, 1) = "N" Then
                        TextBox5.Text = "01"
                    End If

                Case "M"
                    If Mid(DecoMappa.ParolaData, 7, 1) = "R" Then
                        TextBox5.Text = "03"
                    ElseIf Mid(DecoMappa.ParolaData, 7, 1) = "G" Then
                        TextBox5.Text = "05"
                    End If

                ' AGO is the only A month told apart by its sixth character; APR by its seventh.
                Case "A"
                    If Mid(DecoMappa.ParolaData, 7, 1) = "R" Then
                        TextBox5.Text = "04"
                    ElseIf Mid(DecoMappa.ParolaData, 6, 1) = "G" Then
                        TextBox5.Text = "08"
                    End If
                Case Else
                    MsgBox("Problemi con la Data: " & DecoMappa.ParolaData)
            End Select
        Else
            ' Example: "19850112" gives year "1985", month "01", day "12".
            TextBox4.Text = Mid(DecoMappa.ParolaData, 7, 2)
            TextBox5.Text = Mid(DecoMappa.ParolaData, 5, 2)
            TextBox6.Text = Mid(DecoMappa.ParolaData, 1, 4)
        End If

        PictureBox3.Image = DecoMappa.ImmagineComune
        PictureBox4.Image = DecoMappa.ImmagineFOGLIO
        Dim allegato = DecoMappa.ParolaFoglio
        If allegato = "" Then allegato = "0"
        Dim foglio = DecoMappa.ParolaFoglio

        ' A trailing letter is the attachment. "12A" gives attachment "A", Val gives 12, and Str
        ' gives " 12" with a leading space, which the Trim below removes.
        If Not IsNumeric(Microsoft.VisualBasic.Right(foglio, 1)) Then
            allegato = Microsoft.VisualBasic.Right(foglio, 1)
            foglio = Str(Val(foglio))
        Else
            allegato = "0"
        End If

        foglio = Trim(foglio)
        ' The letter found above reaches TextBox8. MosaicatoSiNo above 2 overrides both types, and
        ' "MOSAICATO" sends Button1_Click down the mosaic archive path.
        If DecoMappa.NuparX > 10 Or DecoMappa.NuparY > 10 Then

            TextBox7.Text = "INTERO"
        Else
            TextBox7.Text = "VAX"
        End If

        If DecoMappa.MosaicatoSiNo > 2 Then
            TextBox7.Text = "MOSAICATO"
        End If

        Dim comune1 As String = DecoMappa.ParolaComune
        ' Zeros in the town name are read as the letter O, then any other digits are dropped:
        ' "R0MA3" becomes "ROMA".
        comune1 = Replace(comune1, "0", "O")

        For ct = Len(comune1) To 1 Step -1
            Dim lettera = Mid(comune1, ct, 1)
            If IsNumeric(lettera) Then
                comune1 = Replace(comune1, lettera, "")
            End If
        Next
        ' Each assignment fires its TextChanged handler. TextBox2 runs the town lookup, which
        ' shows a message if nothing matches, and the sheet and attachment boxes each rebuild the
        ' name. The explicit ComponiNome then runs with every field set.
        TextBox2.Text = comune1
        TextBox3.Text = foglio
        TextBox8.Text = allegato
        ComponiNome()

        ' Two pipe-separated lines. Commas in the numbers become dots, so the text has dot
        ' decimals even where the culture writes a decimal comma.
        DecoMappa.EMP = "0|AUTOALLESTITO|0|0|0|0|0|0|0|0|" & vbCrLf
        DecoMappa.EMP = DecoMappa.EMP & "6|INQUADRAMENTO|" & Replace(DecoMappa.INORD.ToString, ",", ".") & "|" & Replace(DecoMappa.IEST.ToString, ",", ".") & "|" & Replace(DecoMappa.ScalaMappa.ToString, ",", ".") & "|0|0|0|" & vbCrLf
        Label12.Text = DecoMappa.EMP
        Button1.Enabled = True

    End Sub

    Private Sub TextBox2_GotFocus(sender As Object, e As EventArgs) Handles TextBox2.GotFocus
        If Not String.IsNullOrEmpty(TextBox2.Text) Then
            TextBox2.SelectionStart = 0
            TextBox2.SelectionLength = TextBox2.Text.Length
        End If

    End Sub

    Private Sub ListBox3_Click(sender As Object, e As EventArgs) Handles ListBox3.Click
        ' The name field after "SS_CCCC_", without spaces as the lookup compares it. Setting TextBox2
        ' then reruns the lookup.
        TextBox2.Text = Replace(Split(ListBox3.Items(ListBox3.SelectedIndex), "_")(2), " ", "")
    End Sub

    Private Sub ToolStripButton10_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripButton11_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton11.Click
        ' VerificaCarattere is a shared flag: this button sets it to 1 and ToolStripButton12 sets
        ' it to 0.
        VerificaCarattere = 1

    End Sub

    Private Sub ToolStripButton12_Click(sender As Object, e As EventArgs) Handles ToolStripButton12.Click
        VerificaCarattere = 0

    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Any click selects the first row again and rescans it, whichever row was clicked.
    ''' </summary>
    Private Sub ListBox1_Click(sender As Object, e As EventArgs) Handles ListBox1.Click
        If ListBox1.Items.Count > 0 Then
            ListBox1.SelectedIndex = 0
            ScansionePDF()
        End If
        TextBox2.Select()

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        ' Opens the scanned PNG in the viewer shipped beside the executable and blocks until the
        ' viewer closes.
        Dim processo As Process = Process.Start(Path.Combine(Application.StartupPath, "OK_GeoVisualizza.exe"), Path.ChangeExtension(NomeFilePNG, "PNG"))
        processo.WaitForExit()
    End Sub

    Private Sub TextBox9_TextChanged(sender As Object, e As EventArgs) Handles TextBox9.TextChanged
        ComponiNome()
    End Sub

    ''' <summary>
    ''' "Preponi data ai PDF": each PDF of the list (and its PNG) gets its file date, yyyyMMdd_, in
    ''' front of its name; then the list is read again and the first PDF scanned.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        For Each nomefile As String In ListBox1.Items
            ' Example: a PDF dated 12 January 1985 named "A.PDF" becomes "19850112_A.PDF", and its
            ' "A.PNG" becomes "19850112_A.PNG".
            Dim Data As String = Format(FileDateTime(nomefile), "yyyyMMdd") & "_"
            If Dir(Path.ChangeExtension(nomefile, "PNG"), vbNormal) <> "" Then Rename(Path.ChangeExtension(nomefile, "PNG"), CartellaOK_Geo & "\ASEDM\PDF\" & Data & Path.GetFileNameWithoutExtension(nomefile) & ".PNG")
            Rename(nomefile, CartellaOK_Geo & "\ASEDM\PDF\" & Data & Path.GetFileName(nomefile))
        Next
        ElencoPDF()
        If ListBox1.Items.Count > 0 Then
            ListBox1.SelectedIndex = 0
            ScansionePDF()
        End If
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        Me.Close()
    End Sub

    Private Sub ToolStripButton8_Click(sender As Object, e As EventArgs) Handles ToolStripButton8.Click
        ScattaUnaFoto()
    End Sub

    Private Sub ToolStripLabel1_Click(sender As Object, e As EventArgs) Handles ToolStripLabel1.Click
        ' Writes the town list, with a header line, back to Comuni.TXT and opens it in Notepad.
        ' After Notepad closes, the list is reloaded from the edited file.
        Dim testo As String = "SIGLA_CODICE_COMUNE_PROVINCIA" & vbCrLf
        Dim ct As Long
        For ct = 0 To ListBox3.Items.Count - 1
            testo = testo & Trim(ListBox3.Items(ct)) & vbCrLf
        Next
        My.Computer.FileSystem.WriteAllText(CartellaOK_Geo & "\risorse\cfg\Comuni.TXT", testo, False, System.Text.Encoding.ASCII)

        Dim processo As Process = Process.Start("notepad.exe", """" & CartellaOK_Geo & "\risorse\cfg\Comuni.TXT""")
        processo.WaitForExit()
        testo = My.Computer.FileSystem.ReadAllText(CartellaOK_Geo & "\risorse\cfg\Comuni.TXT")
        Dim ListaComuni = Split(testo, vbCrLf)
        ListBox3.Items.Clear()
        ' Starting at 1 skips the header written above, the same as in Load, and blank lines are
        ' not added.
        For ct = 1 To UBound(ListaComuni)
            If Trim(ListaComuni(ct)) <> "" Then
                ListBox3.Items.Add(ListaComuni(ct))
            End If
        Next

    End Sub


End Class
