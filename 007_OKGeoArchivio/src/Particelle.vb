' Keeps a folder of parcel archives, one text file per key, named PARTICELLE-<field 3>-<field
' 4>.txt, each holding lines that contain "6|PARTICELLA|". On load the folder is created and
' SoloParticelle fills ListBox1 with the archive file names. Choosing a file loads its lines into
' ListBox2, and choosing a line shows it in TextBox1. The toolbar imports from .EMP extracts, XML
' visure (through NomePartNML) or P7M files (through an external converter), and exports ListBox2
' to the clipboard or a temp file. Each import ends by calling SoloParticelle, so ListBox1
' reflects the folder after the new writes.
Imports System.IO
Public Class Particelle
    ''' <summary>
    ''' The path ends with a backslash, so a file name can be appended to it directly, as every
    ''' method here does.
    ''' </summary>
    Public CartellaParticelle As String = CartellaOK_Geo & "\ARCHIVI\Particelle\"
    Private Sub Particelle_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' CreateDirectory does nothing when the folder already exists; the folder must exist
        ' before SoloParticelle calls GetFiles on it.
        IO.Directory.CreateDirectory(CartellaParticelle)
        SoloParticelle()
        ' The count covers only the files SoloParticelle lists, which are those over 10 bytes.
        Label1.Text = "Numero File : " & ListBox1.Items.Count.ToString

    End Sub
    ''' <summary>
    ''' Merges the "6|PARTICELLA|" lines of every .EMP file in a chosen folder into the archive file
    ''' keyed by fields 3 and 4 of that file's first line, adding only lines not already stored.
    ''' </summary>
    Public Sub CaricaParticelleDaEstratti()

        Dim Puntatore, TestoEstratto, TestoArchivio As String

        Dim w As Long
        Dim i As Long
        Dim s As Object
        Dim x As Object
        FolderBrowserDialog1.Description = "Seleziona la cartella EStratti"
        FolderBrowserDialog1.ShowDialog()
        Puntatore = FolderBrowserDialog1.SelectedPath
        ' A cancelled dialog leaves SelectedPath empty, and nothing is changed.
        If Trim(Puntatore) = "" Then Exit Sub

        ListBox1.Items.Clear()

        For Each foundFile As String In My.Computer.FileSystem.GetFiles(Puntatore)
            ' The test is case-insensitive and matches ".EMP" anywhere in the full path, not only
            ' as the extension.
            If InStr(UCase(foundFile), ".EMP") Then ListBox1.Items.Add(foundFile)
        Next
        For w = 0 To ListBox1.Items.Count - 1
            TestoEstratto = My.Computer.FileSystem.ReadAllText(ListBox1.Items(w))
            TestoArchivio = ""
            x = Split(TestoEstratto, vbCrLf)

            ' The appended "|||" adds three empty fields, so s(3) always exists and s(4) needs one
            ' "|" in the header: "A|B" gives A, B, "", "", "", while "A" gives only four elements.
            s = Split(x(0) & "|||", "|")

            ' An extract whose header contains AUTOALLESTITO is skipped and writes no archive.
            If InStr(x(0), "AUTOALLESTITO") > 0 Then
            Else
                ' Dir returns "" for a missing file, and the archive then starts empty.
                If Dir(CartellaParticelle & "PARTICELLE-" & s(3) & "-" & s(4) & ".txt") = "" Then
                Else
                    TestoArchivio = My.Computer.FileSystem.ReadAllText(CartellaParticelle & "PARTICELLE-" & s(3) & "-" & s(4) & ".txt")
                End If


                ' The last element is whatever follows the final CRLF: empty when the file ends
                ' with a newline, else the last line.
                For i = 0 To UBound(x)
                    If InStr(x(i), "6|PARTICELLA|") > 0 Then
                        ' The match is on whole stored lines, each ending with CRLF.
                        If InStr(vbCrLf & TestoArchivio, vbCrLf & x(i) & vbCrLf) > 0 Then
                            'nn faccio nulla
                        Else
                            ' TestoArchivio grows inside the loop, so a line repeated within the
                            ' same extract is also stored only once.
                            TestoArchivio = TestoArchivio & x(i) & vbCrLf
                        End If
                    End If

                Next

                ' The whole archive file is rewritten in UTF-8, as ReadAllText reads it back.
                My.Computer.FileSystem.WriteAllText(CartellaParticelle & "PARTICELLE-" & s(3) & "-" & s(4) & ".txt", TestoArchivio, False, System.Text.Encoding.UTF8)
            End If


        Next w

        SoloParticelle()


    End Sub
    ''' <summary>
    ''' Rebuilds ListBox1 from the archive folder and clears ListBox2, whose contents belong to the
    ''' previous selection. The ".TXT" test ignores case, but the "PARTICELLE-" prefix must match
    ''' exactly.
    ''' </summary>
    Public Sub SoloParticelle()
        ListBox1.Items.Clear()
        ListBox2.Items.Clear()
        For Each foundFile As String In My.Computer.FileSystem.GetFiles(CartellaParticelle)
            If InStr(UCase(foundFile), ".TXT") > 0 And InStr(foundFile, IO.Path.DirectorySeparatorChar & "PARTICELLE-") > 0 Then
                Dim S, T
                S = Split(foundFile, IO.Path.DirectorySeparatorChar)
                ' The last piece of the split path is the bare file name. Files of 10 bytes or
                ' less are left out of the list.
                If FileLen(foundFile) > 10 Then ListBox1.Items.Add(S(UBound(S)))

            End If

        Next
    End Sub
    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        ' SelectedIndex is -1 when nothing is selected, for example after SoloParticelle clears
        ' the list.
        If ListBox1.SelectedIndex < 0 Then Exit Sub
        ListBox2.Items.Clear()
        Me.Text = "Archivio Particelle : " & ListBox1.Items.Item(ListBox1.SelectedIndex)
        Dim w As Long, x As Object
        x = Split(My.Computer.FileSystem.ReadAllText(CartellaParticelle & ListBox1.Items(ListBox1.SelectedIndex)), vbCrLf)
        ' The last split element is dropped: "a" CRLF "b" CRLF splits to a, b, "" and adds a and
        ' b. A final line with no CRLF is dropped too.
        For w = 0 To UBound(x) - 1
            ListBox2.Items.Add(x(w))
        Next
        ' Only adjacent duplicates are removed, so a, a, b, a becomes a, b, a. Walking backwards
        ' keeps RemoveAt from shifting items not yet visited.
        For w = ListBox2.Items.Count - 1 To 1 Step -1
            If ListBox2.Items(w) = ListBox2.Items(w - 1) Then
                ListBox2.Items.RemoveAt(w)
            End If
        Next
        Label2.Text = "Particelle : " & ListBox2.Items.Count.ToString
    End Sub
    Private Sub ListBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox2.SelectedIndexChanged
        If ListBox2.SelectedIndex < 0 Then Exit Sub
        TextBox1.Text = ListBox2.Items.Item(ListBox2.SelectedIndex)
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click

        Dim proc As Process

        proc = Process.Start("xdg-open", """" & CartellaParticelle.TrimEnd("\"c) & """")
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs)



    End Sub

    ''' <summary>
    ''' Turns each ListBox2 line into tab-separated text: "|", "," and the space after "per" become
    ''' tabs, so "6|PARTICELLA|12,5" becomes four tab-separated fields.
    ''' </summary>
    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        Clipboard.Clear()
        Dim w As Long
        Dim Riga As String
        Dim Buffer As String = ""
        For w = 0 To ListBox2.Items.Count - 1
            Riga = ListBox2.Items(w)
            Riga = Replace(Riga, "|", vbTab)
            Riga = Replace(Riga, "per ", "per" & vbTab)
            Riga = Replace(Riga, ",", vbTab)
            Buffer = Buffer & Riga & vbCrLf
        Next w
        ' With an empty list the clipboard stays cleared and no message appears.
        If Buffer = "" Then Exit Sub
        Clipboard.SetText(Buffer)
        MsgBox("Fatto!", MsgBoxStyle.Exclamation)
    End Sub

    ''' <summary>
    ''' Copies the distinct ListBox2 lines to the clipboard and to
    ''' CartellaOK_Geo\temp\particelle.TXT, then opens that file in Notepad.
    ''' </summary>
    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        Dim w As Long
        Dim Riga As String = ""
        ArchivioDitte = ""
        For w = 0 To ListBox2.Items.Count - 1
            Riga = ListBox2.Items(w)
            ' The test is a substring search, so a line is also skipped when it appears inside an
            ' earlier line: "6|PARTICELLA|1" after "6|PARTICELLA|12" is left out.
            If InStr(ArchivioDitte, Riga) > 0 Then
            Else
                ArchivioDitte = ArchivioDitte & Riga & vbCrLf
            End If


        Next w
        Clipboard.Clear()
        If ArchivioDitte = "" Then Exit Sub
        Clipboard.SetText(ArchivioDitte)
        ' ASCII encoding writes each non-ASCII character as "?".
        My.Computer.FileSystem.WriteAllText(CartellaOK_Geo & "\temp\particelle.TXT", ArchivioDitte, False, System.Text.Encoding.ASCII)
        Dim proc As Process
        proc = Process.Start("NOTEPAD.EXE", """" & CartellaOK_Geo & "\temp\particelle.TXT""")
        ' The form waits here until the editor is closed.
        proc.WaitForExit()

    End Sub

    Private Sub ToolStripButton8_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripButton9_Click(sender As Object, e As EventArgs) Handles ToolStripButton9.Click
        ' This form is disposed before EsploraVisure opens as a modal dialog.
        Me.Dispose()
        EsploraVisure.ShowDialog()

    End Sub

    Private Sub ToolStripButton2_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton2.Click

        Dim openFileDialog1 As New OpenFileDialog()
        openFileDialog1.Filter = "Visura XML (*.XML)|*.XML"
        openFileDialog1.Multiselect = False
        openFileDialog1.RestoreDirectory = False
        ' This later assignment wins, so several files can be selected.
        openFileDialog1.Multiselect = True

        If openFileDialog1.ShowDialog() = DialogResult.OK Then

            Dim w As Int32
            Label3.Visible = True
            ' Refresh paints Label3 before the import loop holds the UI thread.
            Me.Refresh()
            With Mappale
                For w = 0 To openFileDialog1.FileNames.Count - 1
                    NomePartNML(openFileDialog1.FileNames(w))
                Next
            End With

            Label3.Visible = False
            SoloParticelle()

        End If

    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        ' When ContinuaSiNo is True, End stops the whole application; otherwise only this form is
        ' disposed.
        If ContinuaSiNo = True Then End
        Me.Dispose()
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click

        ScattaUnaFoto()
    End Sub

    Private Sub Particelle_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Closing the form follows the same rule as ToolStripButton3.
        If ContinuaSiNo = True Then End
    End Sub

    ''' <summary>
    ''' Copies the chosen P7M files into CartellaOK_Geo\P7M, runs P7m_XML.exe there and waits for
    ''' it, then passes every XML file found in that folder to NomePartNML.
    ''' </summary>
    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        IO.Directory.CreateDirectory(CartellaOK_Geo & "\P7M")
        IO.Directory.CreateDirectory(CartellaOK_Geo & "\ARCHIVI\CXF")
        Dim openFileDialog1 As New OpenFileDialog()
        Dim x
        Dim w As Int32
        Dim DatoXML As String

        openFileDialog1.Title = "Indica i file P7m da analizzare"
        openFileDialog1.Filter = "Particelle P7m|*.P7m"
        openFileDialog1.Multiselect = True
        openFileDialog1.FilterIndex = 1
        openFileDialog1.RestoreDirectory = False
        If openFileDialog1.ShowDialog() = DialogResult.OK Then
            Label3.Visible = True


            Me.Refresh()


            Dim ListaFile
            ListaFile = openFileDialog1.FileNames
            For w = 0 To UBound(ListaFile)
                FileRemoto = ListaFile(w)
                ' A file already inside CartellaOK_Geo\P7M would be copied onto itself, so it is skipped.
                If InStr(UCase(Replace(FileRemoto, "\", "/")), UCase(Replace(CartellaOK_Geo & "\P7M\", "\", "/"))) > 0 Then
                    MsgBox("Impossibile copiare i file su se stessi!")
                Else
                    FileCopy(FileRemoto, CartellaOK_Geo & "\P7M\" & Path.GetFileName(FileRemoto))
                End If
            Next w

            ' The converter is copied next to the P7M files and started from there; without it, no
            ' XML list is built.
            If Dir(Application.StartupPath & "\P7m_XML.exe") <> "" Then
                FileCopy(Application.StartupPath & "\P7m_XML.exe", CartellaOK_Geo & "\P7M\P7m_XML.exe")

                Dim processx As Process
                processx = Process.Start(CartellaOK_Geo & "\P7M\P7m_XML.exe")
                processx.WaitForExit()
                processx.Close()
                ' Every .XML file in CartellaOK_Geo\P7M is imported, including files left there by earlier
                ' runs, not only those from this selection.
                For Each foundFile As String In My.Computer.FileSystem.GetFiles(CartellaOK_Geo & "\P7M\")

                    If IO.Path.GetExtension(UCase(foundFile)) = ".XML" Then
                        ' DatoXML starts as Nothing, which &= treats as an empty string.
                        DatoXML &= foundFile & vbCrLf
                    End If
                Next
            Else
                MsgBox("Il file " & vbCrLf & Application.StartupPath & "\P7m_XML.exe" & vbCrLf & "NON è stato trovato!")
            End If

            ChDir(CartellaOK_Geo)

        End If

        ' After a cancelled dialog DatoXML is Nothing, and Split gives one empty element, so the
        ' loop below runs zero times.
        x = Split(DatoXML, vbCrLf)
        ' The trailing empty element after the last CRLF is skipped.
        For w = 0 To UBound(x) - 1
            NomePartNML(x(w))
        Next

        SoloParticelle()

        Label3.Visible = False
        Me.Refresh()

    End Sub

    Private Sub ToolStripButton10_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Particelle_HelpButtonClicked(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        System.Diagnostics.Process.Start("xdg-open", "https://www.geoguida.example/guida/16_OK_GeoArchivio_Particelle.pdf")
    End Sub

    Private Sub Particelle_DragLeave(sender As Object, e As EventArgs) Handles Me.DragLeave

    End Sub

    ' Valori PDF da importare/trasformare

    Private Sub ToolStripButton8_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton8.Click

        ' Runs pdftotext.exe from the application folder on each chosen PDF, one at a time, with
        ' no window, waiting for each run to end.
        Dim openFileDialog1 As New OpenFileDialog()
        Dim w As Int32

        Dim FileP7m As Object

        openFileDialog1.Title = "Indica la Visura PDF da analizzare"
        openFileDialog1.Filter = "Particella da PDF|*.PDF"
        openFileDialog1.Multiselect = True
        openFileDialog1.FilterIndex = 1
        openFileDialog1.RestoreDirectory = False
        If openFileDialog1.ShowDialog() = DialogResult.OK Then

            Dim DatiEstratti As String

            Dim ListaFile
            Dim NomePDFin As String
            Dim NomePDFout As String
            Dim PDFtoTXT As String = Application.StartupPath & "\pdftotext.exe"

            ListaFile = openFileDialog1.FileNames

            For w = 0 To UBound(ListaFile)
                FileRemoto = ListaFile(w)

                NomePDFin = FileRemoto
                NomePDFout = IO.Path.ChangeExtension(FileRemoto, "TXT")

                Dim cmd As New Process()

                With cmd
                    .StartInfo.FileName = PDFtoTXT
                    ' The input path is quoted so that paths with spaces reach the tool as one
                    ' argument.
                    .StartInfo.Arguments = String.Format("""{0}""", NomePDFin)
                    .StartInfo.UseShellExecute = False
                    .StartInfo.RedirectStandardOutput = True
                    .StartInfo.CreateNoWindow = True
                End With


                cmd.Start()
                cmd.WaitForExit()
                cmd.Close()

            Next

        End If
    End Sub
End Class
