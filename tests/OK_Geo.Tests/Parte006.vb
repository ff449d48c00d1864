' In the program's namespace, so that its forms and modules are named as the program names them.
Namespace Global.OK_Estratti

''' <summary>
''' Each test starts from Apri, which rebuilds the Pregeo extracts folder and opens a fresh Form9.
''' The test then drives that form through its controls, queued answers (Risposte, FileScelti,
''' RispostaMessaggio) and the recorded Messaggi and ProgrammiAvviati.
''' </summary>
Public Class Parte006
    ''' <summary>
    ''' The constant is a seven-record extract: header 0, PARTICELLA, the 7 record, two 8 points,
    ''' SCALAORIGINARIA and INQUADRAMENTO. Its header gives the archive name
    ''' RM_H5010_12_20230907_0000041. RM is the province and H5010 and 12 are copied as they are.
    ''' The date 07092023 is reversed to 20230907, and T 0000041/2023 gives 0000041. The number 7
    ''' asserted for ListBox2 is this record count.
    ''' </summary>
    Private Const EMP As String = "0|07092023|T 0000041/2023|H5010|12|0|RM|PUB|SN|ABCDEF|" & vbCrLf & "6|PARTICELLA|123|0|SEMIN|0|0|" & vbCrLf &
        "7|3|1|2|3|" & vbCrLf & "8|1|4640000.000|2300000.000|" & vbCrLf & "8|2|4640010.000|2300000.000|" & vbCrLf &
        "6|SCALAORIGINARIA|2000|" & vbCrLf & "6|INQUADRAMENTO|4640000.000|2300000.000|2000|0|0|0|" & vbCrLf

    ''' <summary>Writes NOME.EMP (EMP with the province changed to Provincia) and a 20x10 NOME.PNG.</summary>
    Private Sub Estratto(Cartella As String, Nome As String, Optional Provincia As String = "RM")
        ' The tests read /proc and run sh, so the host is Unix-like, and there "\" is an ordinary
        ' file-name character. Turning it into "/" makes a folder written in the program's style,
        ' such as a path built on CartellaOK_Geo, land in the real directory.
        Cartella = Replace(Cartella, "\", "/")
        Directory.CreateDirectory(Cartella)
        ' "|RM|PUB|" occurs only in the header record, so only the province field changes. For
        ' example, Provincia "MI" gives "...|12|0|MI|PUB|...", which is what sends MI_ALTRO to
        ' ASEDM/MI in ArchiviaTutti.
        File.WriteAllText(Path.Combine(Cartella, Nome & ".EMP"), Replace(EMP, "|RM|PUB|", "|" & Provincia & "|PUB|"))
        ' The 20x10 size is what ElencaEMostraEstratto reads back as "Dim.PNG 20x10".
        Using Immagine As New Drawing.Bitmap(20, 10)
            Immagine.Save(Path.Combine(Cartella, Nome & ".PNG"), Drawing.Imaging.ImageFormat.Png)
        End Using
    End Sub

    ''' <summary>The extracts folder as the program names it.</summary>
    Private Function PregeoEstratti() As String
        ' The result is built with a literal "\" rather than Path.Combine. The tests compare it
        ' character by character with paths the program writes into files and command lines.
        Return OK_Estratti.Pregeo.DrivePregeoProg & "\pregeo\estratti"
    End Function

    Private Function Estratti() As String
        ' The same extracts folder, written in this host's own separators. Tests create and
        ' inspect the extract files here.
        Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "Pregeo", "pregeo", "estratti")
    End Function

    ''' <summary>The Pregeo extracts folder with RM_PROVA (and the given others), Form9 shown with the
    ''' licence check done (refused, Logato 0), then Logato = 1 as a test may.</summary>
    Private Function Apri(ParamArray Altri() As String) As Form9
        Prepara()
        ' Deleting the folder starts each test with only the extracts it writes. Files left by
        ' another test (A.PDF, SOLO.PNG, NUOVO.*) would otherwise show up in the exact lists
        ' asserted from ListBox1.
        If Directory.Exists(Estratti()) Then Directory.Delete(Estratti(), True)
        Estratto(Estratti(), "RM_PROVA")
        For Each Nome As String In Altri
            ' The first two letters name the province, so "MI_ALTRO" is written with MI and
            ' "ZZ_ULTIMO" with ZZ.
            Estratto(Estratti(), Nome, Left(Nome, 2))
        Next
        ' ToList takes a copy first, because disposing a form removes it from OpenForms while the
        ' loop runs. A form left open by an earlier test would otherwise still be there beside the
        ' new one.
        For Each Vecchia As Form9 In Application.OpenForms.OfType(Of Form9).ToList()
            Vecchia.Dispose()
        Next
        Dim F As New Form9
        Mostra(F)
        ' A value of 0 right after showing the form means the licence check ran and refused.
        ' Setting it to 1 afterwards lets the gated commands work; EsportaDXF shows that 10 gives
        ' the demo refusal instead.
        Assert.Equal(0, TEMPOSCADUTO.Logato)
        TEMPOSCADUTO.Logato = 1
        Return F
    End Function

    Private Function Seleziona(F As Form9, Nome As String) As Form9
        ' IndexOf gives -1 for a name not listed, and that clears the selection rather than
        ' failing. Returning F lets a test chain a click onto the selection.
        F.ListBox1.SelectedIndex = F.ListBox1.Items.IndexOf(Nome)
        Return F
    End Function

    ''' <summary>Runs Azione and returns the command line of the process it started whose command
    ''' line holds Nome (a program of Application.StartupPath), ending that process. A program of
    ''' the suite not built beside the test is stood in, while the job runs, by a script that waits.</summary>
    Private Function Avviato(Nome As String, Azione As Action) As String
        Dim Programma As String = Path.Combine(Application.StartupPath, Nome)
        Dim Finto As Boolean = Not File.Exists(Programma)
        If Finto Then
            File.WriteAllText(Programma, "#!/bin/sh" & vbLf & "while :; do sleep 1; done" & vbLf)
            Process.Start("chmod", "+x """ & Programma & """").WaitForExit()
        End If
        Dim Riga As String = ""
        ' The test's own process id is used below to accept only processes started directly by
        ' this test.
        Dim Io As Integer = Process.GetCurrentProcess().Id
        Dim Guardia As New Threading.Thread(
            Sub()
                ' The watcher tries 300 times, 100 ms apart, so about 30 seconds at most. If no
                ' match appears, Riga stays "" and the caller's assertion fails on that.
                For Prova As Integer = 1 To 300
                    For Each Cartella As String In Directory.GetDirectories("/proc")
                        Try
                            ' cmdline separates arguments with NUL characters. Replacing them with
                            ' spaces turns it into one searchable line such as "Estratti2DXF.exe
                            ' <path>".
                            Dim Comando As String = File.ReadAllText(Cartella & "/cmdline").Replace(vbNullChar, " ")
                            ' The process name in stat sits inside parentheses and may hold
                            ' spaces, so the fields are taken after the last ")". The first of
                            ' those is the state, and the second (index 1) is the parent id.
                            If Comando.Contains(Nome) AndAlso Split(File.ReadAllText(Cartella & "/stat").Split(")"c).Last().Trim(), " ")(1) = CStr(Io) Then
                                Riga = Comando
                                Process.GetProcessById(CInt(Path.GetFileName(Cartella))).Kill()
                                Exit Sub
                            End If
                        Catch ex As Exception
                        End Try
                    Next
                    Threading.Thread.Sleep(100)
                Next
            End Sub)
        Guardia.Start()
        Try
            ' Azione runs on the test's own thread while the watcher polls in parallel. Join then
            ' waits for a match or for the 30 seconds to end, so Riga is final before it is
            ' returned.
            Azione()
            Guardia.Join()
        Finally
            If Finto Then File.Delete(Programma)
        End Try
        Return Riga
    End Function

    <Fact>
    Public Sub ElencaEMostraEstratto()
        Dim F = Seleziona(Apri("RM_SENZA"), "RM_PROVA.PNG")
        Assert.Equal("Dim.PNG 20x10  Scale 2000-2000 ANNO 2023", F.Label5.Text)
        Assert.Equal("Provincia Estratto:RM,ROMA", F.Label13.Text)
        Assert.Equal("6|PARTICELLA|123|0|SEMIN|0|0|", F.ListBox5.Items(0))
        ' ArchiviaWEGIS: a WEGIS extract that is shown goes into the archive.
        Assert.True(File.Exists(OK_Geo.CartellaOK_Geo & "/ASEDM/RM/RM_H5010_12_20230907_0000041.PNG"))
        ' An EMP whose last line has no line break reads the same.
        File.WriteAllText(Path.Combine(Estratti(), "RM_SENZA.EMP"), EMP.TrimEnd())
        ' RM_SENZA.EMP is rewritten without its final line break and must still yield the same
        ' label.
        Assert.Equal("Dim.PNG 20x10  Scale 2000-2000 ANNO 2023", Seleziona(F, "RM_SENZA.PNG").Label5.Text)
        F.RadioButton1.Checked = True
        Seleziona(F, "RM_PROVA.EMP")
        ' One item per EMP record: seven, both with and without a final line break.
        Assert.Equal(7, F.ListBox2.Items.Count)
        Assert.Equal(7, Seleziona(F, "RM_SENZA.EMP").ListBox2.Items.Count)
        Assert.False(F.PictureBox1.Visible)
        ' A real PDF opens in the viewer, once; it is not shown as text.
        File.WriteAllText(Path.Combine(Estratti(), "A.PDF"), "%PDF-1.4" & vbLf & "%%EOF")
        ' Clicking the folder label reads the folder again, which is how a file written by the
        ' test gets listed.
        Clic(F.Label1)
        F.RadioButton5.Checked = True
        Seleziona(F, "A.PDF")
        Assert.Empty(Messaggi)
        ' Splitting on "A.PDF" gives one more piece than it has occurrences, so this counts
        ' exactly one launch.
        Assert.Equal(1, Split(ProgrammiAvviati(), "A.PDF").Length - 1)
    End Sub

    <Fact>
    Public Sub FiltriDiRicerca()
        Dim F = Seleziona(Apri("MI_ALTRO"), "RM_PROVA.PNG")
        ' This file is empty and has no province prefix; it must survive the filters that follow.
        File.WriteAllText(Path.Combine(Estratti(), "SOLO.PNG"), "")
        Clic(F.Label1)
        ' This is the answer to the prompt that the ListBox6 click opens. Lower-case "mi" still
        ' keeps MI_ALTRO.PNG.
        Risposte.Enqueue("mi")
        F.ListBox6.SelectedIndex = 0
        Clic(F.ListBox6)
        Assert.Equal({"MI_ALTRO.PNG", "SOLO.PNG"}, F.ListBox1.Items.Cast(Of String).ToArray())
        ' The selected extract is filtered out: Associa asks for one.
        F.ToolStripButton7.PerformClick()
        Assert.Equal("Selezionare un EStratto!", Messaggi.Last())
        F.ToolStripButton4.PerformClick()
        Assert.Equal({"SOLO.PNG"}, F.ListBox1.Items.Cast(Of String).ToArray())
        ' The province shown under the list keeps that province's extracts.
        Clic(F.Label1)
        ' RM_PROVA is selected before clicking the province label, so the province shown under the
        ' list is RM.
        Clic(Seleziona(F, "RM_PROVA.PNG").Label4)
        Assert.Equal({"RM_PROVA.PNG", "SOLO.PNG"}, F.ListBox1.Items.Cast(Of String).ToArray())
    End Sub

    <Fact>
    Public Sub CopiaZipEImporta()
        Dim F = Seleziona(Apri("ZZ_ULTIMO"), "RM_PROVA.PNG")
        ' An extract of the folder itself is not copied onto itself.
        FileScelti.Enqueue(Path.Combine(Estratti(), "RM_PROVA.EMP"))
        F.ToolStripButton1.PerformClick()
        Assert.Equal({"Impossibile copiare su se stessi!"}, Messaggi)
        F.ToolStripButton10.PerformClick()
        Seleziona(F, "ZZ_ULTIMO.PNG").ToolStripButton10.PerformClick()
        Dim Zip As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "copia.zip")
        FileScelti.Enqueue(Zip)
        ' The zip is saved to the queued path. The next button then empties COPIA, as the
        ' assertion after it checks.
        F.ToolStripButton25.PerformClick()
        F.ToolStripButton22.PerformClick()
        Assert.Empty(Directory.GetFiles(OK_Geo.CartellaOK_Geo & "/risorse/COPIA"))
        Clic(F.Label9)
        FileScelti.Enqueue(Zip)
        F.ToolStripButton1.PerformClick()
        ' One extract of the two comes in: the EMP with the PNG of its name (on this host Dir finds
        ' RM_PROVA.EMP and ZZ_ULTIMO.PNG first).
        Dim EMP = Directory.GetFiles(OK_Geo.CartellaOK_Geo & "/ASEDM", "*.EMP").Single()
        Assert.Equal(Path.GetFileName(Path.ChangeExtension(EMP, "PNG")), F.ListBox1.SelectedItem)
        Assert.Single(Directory.GetFiles(OK_Geo.CartellaOK_Geo & "/ASEDM", "*.PNG"))
        ' An EMP without its PNG comes in alone, from a ZIP or by itself; a ZIP without an EMP brings nothing.
        Dim Casa As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        Estratto(Casa & "/solo", "SOLO")
        ' Moving the PNG away leaves emp.zip holding only SOLO.EMP and png.zip holding only
        ' SOLO.PNG.
        Directory.CreateDirectory(Casa & "/png") : File.Move(Casa & "/solo/SOLO.PNG", Casa & "/png/SOLO.PNG")
        IO.Compression.ZipFile.CreateFromDirectory(Casa & "/solo", Casa & "/emp.zip")
        IO.Compression.ZipFile.CreateFromDirectory(Casa & "/png", Casa & "/png.zip")
        ' The order matters: the second-to-last message belongs to the SOLO.EMP import and the
        ' last to png.zip. emp.zip and SOLO.EMP import the same name, so there are two EMP files:
        ' the earlier one plus SOLO.
        For Each Scelto As String In {"/emp.zip", "/solo/SOLO.EMP", "/png.zip"}
            FileScelti.Enqueue(Casa & Scelto)
            F.ToolStripButton1.PerformClick()
        Next
        ' There are two EMP files: the one from copia.zip and SOLO.EMP, which both emp.zip and the
        ' direct import bring in under one name.
        Assert.Equal(2, Directory.GetFiles(OK_Geo.CartellaOK_Geo & "/ASEDM", "*.EMP").Length)
        Assert.StartsWith("SOLO.EMP importato in ", Messaggi(Messaggi.Count - 2))
        Assert.Equal("Nessun EMP nell'archivio!", Messaggi.Last())
    End Sub

    <Fact>
    Public Sub IncollaDaCopia()
        Dim F = Seleziona(Apri(), "RM_PROVA.PNG")
        F.ToolStripButton10.PerformClick()
        Clic(F.Label9)
        F.ToolStripButton14.PerformClick()
        Assert.Contains("RM_PROVA.EMP", F.ListBox3.Items.Cast(Of String))
    End Sub

    <Fact>
    Public Sub AssociaDaArchivioConProvincia()
        Dim F = Apri()
        ' The extract is written into the archive's MI folder, with MI in its header.
        Estratto(OK_Geo.CartellaOK_Geo & "/ASEDM/MI", "MI_X", "MI")
        F.ListBox7.SelectedIndex = 0
        Seleziona(F, "MI_X.PNG")
        ' Yes answers the confirmation that the associate command asks for.
        RispostaMessaggio = DialogResult.Yes
        F.ToolStripButton7.PerformClick()
        Assert.True(F.IsDisposed)
        Assert.Equal(PregeoEstratti() & "\MI_X.EMP", File.ReadAllText(OK_Geo.CartellaOK_Geo & "/temp/ESTRATTOASSOCIATO.txt"))
        Assert.True(File.Exists(Path.Combine(Estratti(), "MI_X.PNG")))
        ' The Default file ends up holding the associated extract's province followed by a line
        ' break.
        Assert.Equal("MI" & vbCrLf, File.ReadAllText(Pregeo.DrivePregeoProg & "/pregeo/Default"))
        ' Started again, it selects the extract, now in the Pregeo folder, and associates it there.
        Dim G = Apri2()
        Assert.Equal("MI_X.PNG", G.ListBox1.SelectedItem)
        G.ToolStripButton7.PerformClick()
        Assert.True(G.IsDisposed)
    End Sub

    <Fact>
    Public Sub TornaAGeomappaTogieAssociato()
        Dim F = Seleziona(Apri(), "RM_PROVA.PNG")
        ' A leftover ESTRATTOASSOCIATO.txt is planted here, and the return command must delete it.
        File.WriteAllText(OK_Geo.CartellaOK_Geo & "/temp/ESTRATTOASSOCIATO.txt", "x")
        F.ToolStripButton6.PerformClick()
        Assert.False(File.Exists(OK_Geo.CartellaOK_Geo & "/temp/ESTRATTOASSOCIATO.txt"))
        Assert.Equal(PregeoEstratti() & "\RM_PROVA.PNG", File.ReadAllText(OK_Geo.CartellaOK_Geo & "/temp/EstrattoDefault.TXT"))
        ' The next start selects the same extract again.
        Assert.Equal("RM_PROVA.PNG", Apri2().ListBox1.SelectedItem)
    End Sub

    ''' <summary>
    ''' Opens a new Form9 without resetting folders or Logato, so the state a test left behind
    ''' carries over to the next start.
    ''' </summary>
    Private Function Apri2() As Form9
        Dim F As New Form9
        Mostra(F)
        Return F
    End Function

    <Fact>
    Public Sub EsportaDXF()
        Dim F = Seleziona(Apri(), "RM_PROVA.PNG")
        ' At 10 the export is refused with the demo message; at 1 it starts Estratti2DXF.exe with
        ' the EMP path.
        TEMPOSCADUTO.Logato = 10
        F.ToolStripButton2.PerformClick()
        Assert.StartsWith("Versione Demo!", Messaggi(0))
        TEMPOSCADUTO.Logato = 1
        Assert.Contains("Estratti2DXF.exe " & PregeoEstratti() & "\RM_PROVA.EMP", Avviato("Estratti2DXF.exe", Sub() F.ToolStripButton2.PerformClick()))
    End Sub

    <Fact>
    Public Sub ApriInOKGeoVisualizza()
        Dim F = Seleziona(Apri(), "RM_PROVA.PNG")
        Assert.Contains("OK_GeoVisualizza.exe " & PregeoEstratti() & "\RM_PROVA.PNG", Avviato("OK_GeoVisualizza.exe", Sub() Clic(F.PictureBox1)))
    End Sub

    <Fact>
    Public Sub StampaNotepadGuidaPregeo()
        Dim F = Seleziona(Apri(), "RM_PROVA.PNG")
        ' Each of these four commands starts a program, whose command line ProgrammiAvviati
        ' records for the assertions below.
        F.ToolStripButton15.PerformClick()
        F.ToolStripButton3.PerformClick()
        Clic(F.Label8)
        F.ToolStripButton27.PerformClick()
        Dim Avviati As String = ProgrammiAvviati()
        Assert.Contains("xdg-open " & PregeoEstratti() & "\RM_PROVA.PNG", Avviati)
        Assert.Contains("notepad " & PregeoEstratti() & "\RM_PROVA.EMP", Avviati)
        Assert.Contains("xdg-open http://www.geolibretti.example/OK_GeoLibretti/ASEDM.htm", Avviati)
        Assert.Contains("pregeo.exe", Avviati)
    End Sub

    <Fact>
    Public Sub Rinomina()
        Dim F = Seleziona(Apri(), "RM_PROVA.PNG")
        ' The queued name renames both files of the extract, the EMP and the PNG.
        Risposte.Enqueue("NUOVO")
        F.ToolStripButton9.PerformClick()
        Assert.Equal({"NUOVO.EMP", "NUOVO.PNG"}, F.ListBox3.Items.Cast(Of String).OrderBy(Function(N) N).ToArray())
    End Sub

    <Fact>
    Public Sub ArchiviaTutti()
        Dim F = Apri("MI_ALTRO")
        ' Each extract goes to the archive folder of the province in its header. RM_PROVA and
        ' MI_ALTRO have the same number, yet they don't clash because they land in RM and MI.
        F.ToolStripButton11.PerformClick()
        Assert.True(File.Exists(OK_Geo.CartellaOK_Geo & "/ASEDM/MI/MI_H5010_12_20230907_0000041.EMP"))
        Assert.True(File.Exists(OK_Geo.CartellaOK_Geo & "/ASEDM/RM/RM_H5010_12_20230907_0000041.PNG"))
        ' Index 1 is ASEDM\RM, as SaltiDiCartella shows. Archiving from the archive itself is
        ' refused.
        F.ListBox7.SelectedIndex = 1
        F.ToolStripButton11.PerformClick()
        Assert.StartsWith("Archiviazione Impossibile!", Messaggi.Last())
    End Sub

    <Fact>
    Public Sub NuovoNumeroEDoppione()
        Dim F = Seleziona(Apri("ZZ_ULTIMO"), "ZZ_ULTIMO.PNG")
        ' The new number is the header's 0000041 plus one. It is written both into the file name
        ' and into "T 0000042/2023".
        F.ToolStripButton5.PerformClick()
        Assert.Equal("ZZ_H5010_12_20230907_0000042.PNG", F.ListBox1.SelectedItem)
        Assert.StartsWith("0|07092023|T 0000042/2023|", File.ReadAllText(Path.Combine(Estratti(), "ZZ_H5010_12_20230907_0000042.EMP")))
        ' The reduced copy takes the next number, 0000043, and keeps two lines, while 0000042
        ' keeps all seven.
        F.ToolStripButton17.PerformClick()
        Assert.Equal("ZZ_H5010_12_20230907_0000043.PNG", F.ListBox1.SelectedItem)
        Assert.Equal(2, File.ReadAllLines(Path.Combine(Estratti(), "ZZ_H5010_12_20230907_0000043.EMP")).Length)
        Assert.Equal(7, File.ReadAllLines(Path.Combine(Estratti(), "ZZ_H5010_12_20230907_0000042.EMP")).Length)
        ' Listed as another type (an SMP beside it), and with no line break after its last line, the
        ' new copy is reduced all the same.
        File.WriteAllText(Path.Combine(Estratti(), "RM_PROVA.SMP"), "")
        File.WriteAllText(Path.Combine(Estratti(), "RM_PROVA.EMP"), EMP.TrimEnd())
        Clic(F.Label1) : F.RadioButton3.Checked = True
        Seleziona(F, "RM_PROVA.SMP").ToolStripButton17.PerformClick()
        ' The second line of the reduced copy is the INQUADRAMENTO record, even though the source
        ' has no final line break.
        Assert.Equal("6|INQUADRAMENTO|4640000.000|2300000.000|2000|0|0|0|", File.ReadAllLines(Path.Combine(Estratti(), "RM_H5010_12_20230907_0000042.EMP"))(1))
    End Sub

    <Fact>
    Public Sub Elimina()
        Dim F = Seleziona(Apri("MI_ALTRO"), "RM_PROVA.PNG")
        F.ToolStripButton32.PerformClick()
        ' Deleting the selected extract removes both its EMP and its PNG, while the other extract
        ' stays.
        Assert.Equal({"MI_ALTRO.EMP", "MI_ALTRO.PNG"}, Directory.GetFiles(Estratti()).Select(Function(N) Path.GetFileName(N)).OrderBy(Function(N) N).ToArray())
    End Sub

    <Fact>
    Public Sub SaltiDiCartella()
        Dim F = Apri()
        Clic(F.Label16)
        ' Label1 shows the folder in the program's backslash form, which is why the comparison
        ' uses "\".
        Assert.Equal(OK_Geo.CartellaOK_Geo & "\ASEDM\PDF", F.Label1.Text)
        F.ListBox7.SelectedIndex = 1
        Assert.Equal(OK_Geo.CartellaOK_Geo & "\ASEDM\RM", F.Label1.Text)
        F.ToolStripButton16.PerformClick()
        Assert.Equal({"RM_PROVA.PNG"}, F.ListBox1.Items.Cast(Of String).ToArray())
    End Sub

    <Fact>
    Public Sub StrumentiUnBit()
        Dim F = Apri("RM_VAX")
        F.ToolStripButton20.PerformClick()
        Assert.Equal({"RM_VAX.PNG"}, F.ListBox1.Items.Cast(Of String).ToArray())
        F.ToolStripButton26.PerformClick()
        Assert.False(F.Label15.Visible)
        ' After this command, the PNG on disk is stored as 1-bit indexed.
        F.ToolStripButton28.PerformClick()
        Using Immagine As New Drawing.Bitmap(Path.Combine(Estratti(), "RM_VAX.PNG"))
            Assert.Equal(Drawing.Imaging.PixelFormat.Format1bppIndexed, Immagine.PixelFormat)
        End Using
    End Sub

    <Fact>
    Public Sub RendiAutoallestitoELibretto()
        Dim F = Seleziona(Apri(), "RM_PROVA.PNG")
        RispostaMessaggio = DialogResult.Yes
        ' The last record is kept also when the file does not end with a line break.
        File.WriteAllText(Path.Combine(Estratti(), "RM_PROVA.EMP"), EMP.TrimEnd())
        ' The header becomes AUTOALLESTITO, and the PARTICELLA and SCALAORIGINARIA records are
        ' dropped. The other four records are kept in order, the last one included.
        F.ToolStripButton8.PerformClick()
        Assert.Equal("0|AUTOALLESTITO|0|0|0|0|0|0|0|0|" & vbCrLf & "7|3|1|2|3|" & vbCrLf & "8|1|4640000.000|2300000.000|" & vbCrLf & "8|2|4640010.000|2300000.000|" & vbCrLf & "6|INQUADRAMENTO|4640000.000|2300000.000|2000|0|0|0|" & vbCrLf, File.ReadAllText(Path.Combine(Estratti(), "RM_PROVA.EMP")))
        ' In the Pregeo folder the libretto is refused. The same extract copied to ASEDM\RM is
        ' accepted.
        F.ToolStripButton19.PerformClick()
        Assert.StartsWith("Operazione non permessa", Messaggi.Last())
        FileCopy(Path.Combine(Estratti(), "RM_PROVA.EMP"), OK_Geo.CartellaOK_Geo & "/ASEDM/RM/RM_PROVA.EMP")
        FileCopy(Path.Combine(Estratti(), "RM_PROVA.PNG"), OK_Geo.CartellaOK_Geo & "/ASEDM/RM/RM_PROVA.PNG")
        F.ListBox7.SelectedIndex = 1
        Seleziona(F, "RM_PROVA.PNG")
        F.ToolStripButton19.PerformClick()
        Assert.Equal("Automatizzazione Libretto", Messaggi.Last())
        Assert.Equal("RM_PROVA.PNG", Pregeo.LibrettoSplit.EstrattoNome)
        Dim Libretto As New Form4
        Mostra(Libretto)
        Libretto.Button1.PerformClick()
        ' The first DAT line is skipped. In what follows, the points come before the 7 record,
        ' unlike their order in the EMP.
        Assert.Equal({"8|1|4640000.000|2300000.000|", "8|2|4640010.000|2300000.000|", "7|3|1|2|3|"}, File.ReadAllLines(OK_Geo.CartellaOK_Geo & "/ASEDM/RM/RM_PROVA.DAT").Skip(1).ToArray())
    End Sub

    <Fact>
    Public Sub InfoFotoDesktop()
        Dim F = Apri()
        F.ToolStripButton18.PerformClick()
        Assert.Equal("Informazioni", Messaggi.Last())
        F.ToolStripButton13.PerformClick()
        ' The photo command saves a Foto_*.PNG into OK_Geo's temp folder.
        Assert.NotEmpty(Directory.GetFiles(OK_Geo.CartellaOK_Geo & "/temp", "Foto_*.PNG"))
        F.ToolStripButton21.PerformClick()
        ' The desktop launcher written on this host runs the program through mono.
        Assert.Contains("Exec=mono", File.ReadAllText(My.Computer.FileSystem.SpecialDirectories.Desktop & "/Gestione Estratti.desktop"))
        Seleziona(F, "RM_PROVA.PNG").ToolStripButton24.PerformClick()
        Assert.Equal("Il modulo OK_SalvaIstantanea.EXE non è installato!", Messaggi.Last())
    End Sub
End Class

End Namespace
