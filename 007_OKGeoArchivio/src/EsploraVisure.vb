' Lets the user browse cadastral survey XML files, either bare names from the
' CartellaOK_Geo\ARCHIVI\XML archive or full paths picked by the user, all listed in ListBox2.
' Choosing an entry runs CaricaDafile, which calls LetturaXML on the file and then renders the
' fields of the shared Mappale record three ways: labelled lines in ListBox1, the same lines as
' one text in TextBox1, and label-tab-value rows in TextBox2. The radio buttons pick which view is
' shown. Toolbar buttons import files, archive a selected external file under a name built from
' Mappale, copy the values to the clipboard, and convert p7m files through an external helper.
Imports System.ComponentModel
Imports System.IO

Public Class EsploraVisure

    Private zoom As Single = 1.0F
    Private offsetX As Single = 0
    Private offsetY As Single = 0
    Private isDragging As Boolean = False
    Private lastMousePos As Point

    Private Sub EsploraVisure_Load(sender As Object, e As EventArgs) Handles Me.Load
        CaricaArchivio()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        ScattaUnaFoto()
    End Sub

    ''' <summary>
    ''' The dialog ends up multi-select, because the later assignment wins. On OK the list holds
    ''' full paths, which CaricaDafile and ToolStripButton1 tell apart from archive entries by their
    ''' slashes. On cancel the archive list is reloaded.
    ''' </summary>
    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        Dim OFD As New OpenFileDialog

        OFD.Filter = "Visura XML (*.XML)|*.XML"
        OFD.Multiselect = False
        OFD.RestoreDirectory = False
        OFD.Multiselect = True

        If OFD.ShowDialog = Windows.Forms.DialogResult.OK Then
            ListBox2.Items.Clear()
            ListBox2.Items.AddRange(OFD.FileNames)
        Else
            CaricaArchivio()
        End If
    End Sub

    Public Sub CaricaDafile()
        Dim r As Integer, a As String, b

        ListBox1.Items.Clear()

        With Mappale

            ' FileRemoto is shared state, so later code sees the path of the last opened visura.
            FileRemoto = ListBox2.Items(ListBox2.SelectedIndex)
            ' Archive entries are bare file names while imported entries are full paths, so a name
            ' with neither a backslash nor a slash is resolved inside ARCHIVI\XML.
            If InStr(FileRemoto, "\") = 0 And InStr(FileRemoto, "/") = 0 Then FileRemoto = CartellaOK_Geo & "\ARCHIVI\XML\" & FileRemoto
            LetturaXML(FileRemoto)

            ListBox1.Items.Add("📄 Titolo Visura: " & .TitoloDiVisura)
            ListBox1.Items.Add("Data: " & .VisuraData)
            ListBox1.Items.Add("Ora:  " & .VisuraOra)

            ' === Identificativo Immobile ===
            ListBox1.Items.Add(vbCrLf & "📌 Identificativo Immobile:")
            ListBox1.Items.Add("Provincia:     " & .SiglaProvincia)
            ListBox1.Items.Add("Codice Comune: " & .CodiceComune)
            ListBox1.Items.Add("Comune:        " & .NomeComune)
            ListBox1.Items.Add("Foglio:        " & .Foglio)
            ListBox1.Items.Add("Particella:    " & .NomeParticella)
            ListBox1.Items.Add("Partita:       " & .Partita)

            ' === Classamento ===
            ListBox1.Items.Add("🏞 Classamento:")
            ListBox1.Items.Add("Qualità:             " & .Qualita)
            ListBox1.Items.Add("Classe:              " & .Classe)
            ListBox1.Items.Add("Superficie:          " & .SuperficieNominale)
            ListBox1.Items.Add("Reddito Dominicale: €" & .RedditoDominicale)
            ListBox1.Items.Add("Reddito Agrario:    €" & .RedditoAgrario)

            ' === Intestatari ===
            .SNSR = "SN"
            ' The loop stops one short of UBound because the piece after a trailing vbCrLf is
            ' empty. For example, "A" & vbCrLf & "B" & vbCrLf splits into three items, and only
            ' "A" and "B" are listed.
            b = Split(.Intestati, vbCrLf)
            ListBox1.Items.Add("👥 Intestatari:")
            For r = 0 To UBound(b) - 1
                ListBox1.Items.Add(b(r))
            Next

            TextBox1.Text = ""
            a = ""
            ' TextBox1 gets every ListBox1 line in order, each ending in vbCrLf, so it always
            ' matches the list view.
            For r = 0 To ListBox1.Items.Count - 1
                a = a & ListBox1.Items(r) & vbCrLf
            Next
            TextBox1.Text = a

            ' Crea l'elenco trasforma ":" in un Tab in TextBox2
            TextBox2.Text = ""
            a = ""
            For r = 0 To ListBox1.Items.Count - 1
                ' The value is all the text after the first colon; a line without one has an empty value.
                b = Split(ListBox1.Items(r), ":", 2)
                ' The limit of 2 keeps any later colons in the value. For example, "Ora:  10:30"
                ' becomes "Ora", a tab, then "10:30". A heading such as "👥 Intestatari:" gets an
                ' empty value.
                If UBound(b) = 0 Then b = {b(0), ""}
                a = a & Trim(b(0)) & vbTab & Trim(b(1)) & vbCrLf
            Next
            TextBox2.Text = a

        End With
    End Sub

    Private Sub RadioButton3_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton3.CheckedChanged
        Visualizza()
    End Sub

    ''' <summary>
    ''' Exactly one of the three views is made visible. If no radio button is checked, the
    ''' visibility stays as it was.
    ''' </summary>
    Public Sub Visualizza()
        If RadioButton1.Checked = True Then
            TextBox1.Visible = True
            TextBox2.Visible = False
            ListBox1.Visible = False
        ElseIf RadioButton2.Checked = True Then
            TextBox1.Visible = False
            TextBox2.Visible = False
            ListBox1.Visible = True
        ElseIf RadioButton3.Checked = True Then
            TextBox1.Visible = False
            TextBox2.Visible = True
            ListBox1.Visible = False
        End If
    End Sub

    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        Visualizza()
    End Sub

    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        Visualizza()
    End Sub

    Private Sub ListBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox2.SelectedIndexChanged
        If ListBox2.SelectedIndex < 0 Then
            ' Clearing the list fires this event too, with nothing left to choose.
            If ListBox2.Items.Count > 0 Then MsgBox("Seleziona la Visura da aprire!")
            Exit Sub
        End If
        CaricaDafile()
    End Sub

    ''' <summary>
    ''' Archives only an externally picked file. Its new name uses the Mappale fields filled when
    ''' the entry was selected, which opened it through CaricaDafile. A bare name means the file is
    ''' already in the archive.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Dim G As String

        If ListBox2.SelectedIndex < 0 Then
            MsgBox("Selezionare una Visura!")
            Exit Sub
        End If

        FileRemoto = ListBox2.Items(ListBox2.SelectedIndex)

        If InStr(FileRemoto, "\") = 0 And InStr(FileRemoto, "/") = 0 Then
            MsgBox("Visura già in Archivio!")
            Exit Sub
        End If

        With Mappale
            ' For example, title T, province PV, commune C1, sheet 5, parcel 12 and a date give
            ' "T_PV_C1_5_12_<date>.XML". Any character in these fields becomes part of the file
            ' name.
            G = .TitoloDiVisura & "_" & .SiglaProvincia & "_" & .CodiceComune & "_" & .Foglio & "_" & .NomeParticella & "_" & .VisuraData & ".XML"
        End With
        ' CreateDirectory does nothing if the folder exists, so the copy always has a target
        ' folder.
        Directory.CreateDirectory(CartellaOK_Geo & "\ARCHIVI\XML")
        'Copia la visura in archivio
        FileCopy(ListBox2.Items(ListBox2.SelectedIndex), CartellaOK_Geo & "\ARCHIVI\XML\" & G)

    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        CaricaArchivio()
    End Sub

    ''' <summary>
    ''' Stores only the file names, not paths. The extension is compared after UCase, so ".xml" and
    ''' ".XML" both match.
    ''' </summary>
    Public Sub CaricaArchivio()
        Dim percorsofile As String
        ListBox2.Items.Clear()
        For Each percorsofile In My.Computer.FileSystem.GetFiles(CartellaOK_Geo & "\ARCHIVI\XML")
            If IO.Path.GetExtension(UCase(percorsofile)) = ".XML" Then
                ListBox2.Items.Add(IO.Path.GetFileName(percorsofile))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds a single row of values for pasting into a spreadsheet row. It uses the same
    ''' split-at-first-colon rule as TextBox2, but drops the labels, and every value, the last
    ''' included, is followed by a tab.
    ''' </summary>
    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        ' Copia i parametri per inserimento oricontale
        'Usato per l'inserimento oricontale di più visure
        Dim T As String, a As String
        Dim b
        Dim l As Integer
        For l = 0 To ListBox1.Items.Count - 1
            a = ListBox1.Items(l)
            b = Split(a, ":", 2)
            If UBound(b) = 0 Then b = {b(0), ""}
            T = T & Trim(b(1)) & vbTab
        Next
        Clipboard.SetText(T)
        MsgBox("Fatto.")
    End Sub

    ''' <summary>
    ''' Copies the chosen p7m files into CartellaOK_Geo\P7M, runs P7m_XML.exe there, then passes
    ''' each XML file found in that folder to NomePartNML before refreshing the archive list.
    ''' </summary>
    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        Dim OFD As New OpenFileDialog, K As Integer, XML As String, R
        Dim PR As Process

        Directory.CreateDirectory(CartellaOK_Geo & "\P7M")
        Directory.CreateDirectory(CartellaOK_Geo & "\ARCHIVI\CXF")

        With OFD
            .Title = "Indica i file P7m da analizzare" ' Titolo della finestra di dialogo
            .Filter = "Particelle P7m|*.P7m"
            .Multiselect = True
            .FilterIndex = 1
            .RestoreDirectory = False
            ' Mostra la finestra di dialogo
            If .ShowDialog() = DialogResult.OK Then
                R = .FileNames
                For K = 0 To UBound(R)
                    FileRemoto = R(K)
                    'Copia tutti i file in CartellaOK_Geo\P7M
                    If InStr(UCase(Replace(FileRemoto, "\", "/")), UCase(Replace(CartellaOK_Geo & "\P7M\", "\", "/"))) = 0 Then
                        FileCopy(FileRemoto, CartellaOK_Geo & "\P7M\" & Path.GetFileName(FileRemoto))
                    Else
                        MsgBox("Impossibile copiare i file su se stessi!")
                    End If
                Next
                If Dir(Application.StartupPath & "\P7m_XML.exe") <> "" Then
                    FileCopy(Application.StartupPath & "\P7m_XML.exe", CartellaOK_Geo & "\P7M\P7m_XML.exe")
                    ' The helper is copied beside the p7m files and the form waits for it to exit,
                    ' so the XML files it leaves in CartellaOK_Geo\P7M exist before the folder is scanned.
                    PR = Process.Start(CartellaOK_Geo & "\P7M\P7m_XML.exe")
                    PR.WaitForExit()
                    PR.Close()
                    ' Legge il percorso file di tutti i file XML
                    For Each percorsofile In My.Computer.FileSystem.GetFiles(CartellaOK_Geo & "\P7M\")
                        If IO.Path.GetExtension(UCase(percorsofile)) = ".XML" Then
                            XML = XML & percorsofile & vbCrLf
                        End If
                    Next
                Else
                    MsgBox("Il file " & vbCrLf & Application.StartupPath & "\P7m_XML.exe" & vbCrLf & "NON è stato trovato!")
                End If
                ChDir(CartellaOK_Geo)
                ListBox2.Items.Clear()
                R = Split(XML, vbCrLf)
                ' UBound minus one skips the empty piece after the final vbCrLf.
                For K = 0 To UBound(R) - 1
                    NomePartNML(R(K))
                Next
            End If
        End With

        CaricaArchivio()
    End Sub

    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' When ContinuaSiNo is True, End stops the whole application at once. Otherwise only this form
    ''' is disposed.
    ''' </summary>
    Private Sub EsploraVisure_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        If ContinuaSiNo = True Then
            End
        Else
            MyBase.Dispose()
        End If
    End Sub

End Class
