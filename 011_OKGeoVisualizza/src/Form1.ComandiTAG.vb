Imports System.IO.Compression
Imports System.Data.SqlClient
Imports System.IO
Imports System.Net.Sockets
Imports System.Text
Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the command name from the shared field ComandoTAG, so callers must assign it first, as
    ''' the click handlers below do with a control's Tag. Picking commands store a mode constant in
    ''' Comando_Disegno and show the step prompt in Label1. Layer and display commands flip a flag
    ''' and call Ridisegna2. ELENCOPUNTI runs its routine at once and leaves Comando_Disegno as it
    ''' was.
    ''' </summary>
    Public Sub EseguiComandoTAG()

        ' Tags are upper-cased before matching, so they match in any case; a tag with no Case here
        ' does nothing.
        Select Case UCase(ComandoTAG)

            Case "PUNTOMEDIO"
                ' Points are switched on before the redraw so they are visible when the user picks
                ' them; Comando_Disegno is set only after the redraw.
                Configura.PuntiSiNo = 1
                Ridisegna2()
                Comando_Disegno = Punto_Medio
                Label1.Text = "Punto Medio" & vbCrLf & "Primo Punto"
                Label1.Visible = True

            Case "DISEGNAPUNTOTOP"
                ' The dialog is modal, so the ContinuaSiNo test below reads whatever it left when
                ' closed. The prompt then shows Configura.NuovoNomePunto and
                ' Configura.NuovaDescrizione.
                NomePunto.ShowDialog()
                ' ContinuaSiNo = -1 means the name dialog was cancelled: the command is cleared
                ' and nothing is redrawn.
                If ContinuaSiNo = -1 Then
                    Comando_Disegno = 0
                    Exit Sub
                End If

                ' Unlike the other point commands, this case does not set Configura.PuntiSiNo, so
                ' the redraw keeps the current point visibility.
                Ridisegna2()
                Comando_Disegno = Disegno_Punto_Top
                Label1.Text = "Disegna Punto" & vbCrLf & "Indica il Punto " & Str(Configura.NuovoNomePunto) &
                          vbCrLf & Configura.NuovaDescrizione
                Label1.Visible = True

            ' Same pattern as PUNTOMEDIO: points forced visible, redraw, then the mode and the
            ' first-point prompt.
            Case "INFODISTANZA"
                Configura.PuntiSiNo = 1
                Ridisegna2()
                Comando_Disegno = Info_Distanza2P
                Label1.Text = "Info Distanza 2p" & vbCrLf & "Primo Punto"
                Label1.Visible = True

            Case "PUNTOALLINEATO"
                Configura.PuntiSiNo = 1
                Ridisegna2()
                Comando_Disegno = Punto_Allineato
                Label1.Text = "Punto Allineato" & vbCrLf & "Primo Punto"
                Label1.Visible = True
            Case "PUNTOSQUADRO"
                Configura.PuntiSiNo = 1
                Ridisegna2()
                Comando_Disegno = Punto_Squadro
                Label1.Text = "Punto Squadro" & vbCrLf & "Primo Punto"
                Label1.Visible = True
            Case "PUNTODISTANZA"
                Configura.PuntiSiNo = 1
                Ridisegna2()
                Comando_Disegno = Punto_Distanza
                Label1.Text = "Punto Distanza" & vbCrLf & "Primo Punto"
                Label1.Visible = True
            Case "PUNTOSPOSTA"
                Configura.PuntiSiNo = 1
                Ridisegna2()
                Comando_Disegno = Punto_Sposta
                Label1.Text = "Punto SPOSTA" & vbCrLf & "DAL Punto"
                Label1.Visible = True

            Case "PUNTOELIMINA"
                Configura.PuntiSiNo = 1
                Ridisegna2()
                Comando_Disegno = Punto_Elimina
                Label1.Text = "Punto ELIMINA" & vbCrLf & "Indica il Punto"
                Label1.Visible = True
            Case "PUNTORINOMINA"
                ' Same cancel check as DISEGNAPUNTOTOP. Here points are forced visible only after
                ' the dialog was confirmed, and the new name is appended to the prompt as it
                ' stands.
                NomePunto.ShowDialog()
                If ContinuaSiNo = -1 Then
                    Comando_Disegno = 0
                    Exit Sub
                End If
                Configura.PuntiSiNo = 1
                Ridisegna2()
                Comando_Disegno = Punto_Rinomina
                Label1.Text = "Punto RINOMINA" & vbCrLf & "Indica il Punto " & Configura.NuovoNomePunto
                Label1.Visible = True
            Case "INFO_AREA"
                ' Emptied so the area uses only the points picked during this command.
                ListaGaussx.Clear()
                ListaGaussy.Clear()
                Configura.PuntiSiNo = 1
                ' AntiAliasing is set before Ridisegna2, so this redraw already uses -1, one of
                ' the two values the ANTIALIASING case switches between.
                AntiAliasing = -1
                Ridisegna2()
                Comando_Disegno = Info_Area
                Label1.Text = "Info Area" & vbCrLf & "Seleziona Punto"
                Label1.Visible = True

            Case "ELIMINAPIXEL"
                ' Pixel commands need a selected raster (index 0 or more); they neither redraw nor
                ' change point visibility.
                If RasterSelezionato < 0 Then
                    ' On this early exit Comando_Disegno and Label1 keep whatever the previous
                    ' command left in them.
                    MsgBox("Seleziona un Raster!")
                    Exit Sub
                End If
                Comando_Disegno = EliminaPixel
                Label1.Text = "Elimina Pixel" & vbCrLf & "Seleziona Pixel"
                Label1.Visible = True
            Case "COLORAPIXEL"
                If RasterSelezionato < 0 Then
                    MsgBox("Seleziona un Raster!")
                    Exit Sub
                End If
                Comando_Disegno = ColoraPixel
                Label1.Text = "Colora Pixel" & vbCrLf & "Seleziona Pixel"
                Label1.Visible = True
            Case "MOSTRACOLOREPIXEL"
                If RasterSelezionato < 0 Then
                    MsgBox("Seleziona un Raster!")
                    Exit Sub
                End If
                Comando_Disegno = MostraColorePixel
                Label1.Text = "Mostra Colore Pixel" & vbCrLf & "Seleziona Pixel"
                Label1.Visible = True
                ' Only this pixel command resets PrimoPunto.
                PrimoPunto = 0
            Case "SELEZIONAPIXEL"
                If RasterSelezionato < 0 Then
                    MsgBox("Seleziona un Raster!")
                    Exit Sub
                End If
                Comando_Disegno = SelezionaPixel
                Label1.Text = "Seleziona Finestra" & vbCrLf & "Primo Punto"
                Label1.Visible = True

            Case "TESTOPIXEL"
                If RasterSelezionato < 0 Then
                    MsgBox("Seleziona un Raster!")
                    Exit Sub
                End If
                Comando_Disegno = TestoPixel
                Label1.Text = "Disegna Testo" & vbCrLf & "Indica Posizione"
                Label1.Visible = True

            ' As in INFO_AREA, AntiAliasing is forced to -1 before the redraw, so the redraw uses
            ' it.
            Case "SCALA_GRAFICA2"
                Configura.PuntiSiNo = 1
                AntiAliasing = -1
                Ridisegna2()
                Comando_Disegno = Scala_Grafica2
                Label1.Text = "Scala Grafica" & vbCrLf & "Primo Punto"
                Label1.Visible = True

            ' Unlike the pixel commands, this raster command does not test RasterSelezionato
            ' before setting its mode.
            Case "SPOSTARASTER2P"
                Configura.PuntiSiNo = 1
                Ridisegna2()
                Comando_Disegno = Sposta_Raster2p
                Label1.Text = "Dal Punto ..." & vbCrLf & "Primo Punto"
                Label1.Visible = True

            ' The three cases from here set modes for points on contours and extracted points.
            ' Each forces points visible before its redraw.
            Case "DISEGNA_PUNTO_SU_CONTORNO"
                Configura.PuntiSiNo = 1
                Ridisegna2()
                Comando_Disegno = Disegno_Punto_SU_Contorno
                Label1.Text = "Punto su Contorno" & vbCrLf & "Primo Punto"
                Label1.Visible = True

            Case "ELIMINA_PUNTO_ESTRATTO"
                Configura.PuntiSiNo = 1
                Ridisegna2()
                Comando_Disegno = Elimina_Punto_Estratto
                Label1.Text = "Elimina Punto Estratto" & vbCrLf & "Indica il Punto"
                Label1.Visible = True

            Case "SPOSTAPUNTOESTRATTO"
                Configura.PuntiSiNo = 1
                Ridisegna2()
                Comando_Disegno = SpostaPuntoEstratto
                Label1.Text = "Sposta Punto Estratto" & vbCrLf & "Dal Punto ..."
                Label1.Visible = True

            ' Runs ElencaPunti directly, with no redraw, no prompt and no change of mode.
            Case "ELENCOPUNTI"
                ElencaPunti()

            ' CORNICE and CORNICE2 show the same prompt text, so only Comando_Disegno tells them
            ' apart.
            Case "CORNICE"
                Configura.PuntiSiNo = 1
                Ridisegna2()
                Comando_Disegno = Cornice
                Label1.Text = "Cornice" & vbCrLf & "Primo Punto"
                Label1.Visible = True
                ' Set after Ridisegna2, unlike INFO_AREA and SCALA_GRAFICA2, so this redraw still
                ' uses the previous AntiAliasing value. The -1 applies from the next redraw.
                AntiAliasing = -1

            Case "CORNICE2"
                Configura.PuntiSiNo = 1
                Ridisegna2()
                Comando_Disegno = Cornice2
                Label1.Text = "Cornice" & vbCrLf & "Primo Punto"
                Label1.Visible = True
                AntiAliasing = -1

            ' INFOPUNTO and INFOPUNTO1 follow the same steps and differ only in mode and prompt
            ' text.
            Case "INFOPUNTO"
                Configura.PuntiSiNo = 1
                Ridisegna2()
                Comando_Disegno = Info_Punto
                Label1.Text = "Info Punto" & vbCrLf & "Indica il Punto"
                Label1.Visible = True
            Case "PUNTOPIEDE"
                Configura.PuntiSiNo = 1
                Ridisegna2()
                Comando_Disegno = Punto_Piede
                Label1.Text = "Punto Piede" & vbCrLf & "Primo Punto"
                Label1.Visible = True
            Case "INFOPUNTO1"
                Configura.PuntiSiNo = 1
                Ridisegna2()
                Comando_Disegno = Info_Punto1
                Label1.Text = "INQUADRAMENTO" & vbCrLf & "Indica Incrocio Parametratura Nota:"
                Label1.Visible = True

            Case "PUNTISINO"
                ' Layer toggles use -1 and 1; any value other than -1, including 0, becomes -1.
                If Configura.PuntiSiNo = -1 Then
                    Configura.PuntiSiNo = 1
                Else
                    Configura.PuntiSiNo = -1
                End If
                ' Every picking command above sets PuntiSiNo back to 1, so hiding points here
                ' lasts only until the next such command.
                Ridisegna2()
            Case "MAPPASINO"
                ' Same -1/1 toggle as PUNTISINO. A starting value of 0 becomes -1 on the first
                ' press.
                If MappaSino = -1 Then
                    MappaSino = 1
                Else
                    MappaSino = -1
                End If
                Ridisegna2()
            Case "ESTRATTOSINO"
                If EstrattoSiNo = -1 Then
                    EstrattoSiNo = 1
                Else
                    EstrattoSiNo = -1
                End If
                Ridisegna2()
            Case "MISURATESINO"
                If MisurateSiNo = -1 Then
                    MisurateSiNo = 1
                Else
                    MisurateSiNo = -1
                End If
                Ridisegna2()
            Case "PROPOSTASINO"
                If PropostaSiNo = -1 Then
                    PropostaSiNo = 1
                Else
                    PropostaSiNo = -1
                End If
                Ridisegna2()

            ' INFO_AREA, SCALA_GRAFICA2, CORNICE and CORNICE2 force -1, so a press of this toggle
            ' after one of them gives 1.
            Case "ANTIALIASING"
                If AntiAliasing = -1 Then
                    AntiAliasing = 1
                Else
                    AntiAliasing = -1
                End If
                Ridisegna2()

            ' Both drawing commands below force points visible so the user can pick existing
            ' points.
            Case "DISEGNAPUNTOESTRATTO"
                Configura.PuntiSiNo = 1
                Ridisegna2()
                Comando_Disegno = Disegna_Punto_Estratto
                Label1.Text = "Disegna Punto Estratto" & vbCrLf & "Indica il Punto"
                Label1.Visible = True

            Case "DISEGNACONTORNO"
                Configura.PuntiSiNo = 1
                Ridisegna2()
                Comando_Disegno = Disegna_Particella
                Label1.Text = "Disegna Contorno" & vbCrLf & "Indica un Punto"
                Label1.Visible = True
            ' Same -1/1 toggle. Unlike INGOMBRODISEGNO, nothing is recomputed before the redraw.
            Case "CONTORNOMAPPA"
                If ContornoMappa = -1 Then
                    ContornoMappa = 1
                Else
                    ContornoMappa = -1
                End If
                Ridisegna2()
            Case "INGOMBRODISEGNO"
                If IngombroDisegno = -1 Then
                    IngombroDisegno = 1
                    ' Limits are recomputed only when the outline is switched on, before the
                    ' redraw that draws it.
                    CalcolaLimitiDisegno()
                Else
                    IngombroDisegno = -1
                End If
                Ridisegna2()
            Case "MOSTRAAREEPARTICELLE"
                ' This flag toggles between 0 and 1, not -1 and 1, and the proposal layer is
                ' forced on in both branches.
                If MostraNomeProposta = 0 Then
                    PropostaSiNo = 1
                    MostraNomeProposta = 1
                Else
                    PropostaSiNo = 1
                    MostraNomeProposta = 0
                End If
                Ridisegna2()

        End Select
    End Sub

    ''' <summary>
    ''' Handlers of this shape route a control to EseguiComandoTAG through its Tag, so the Tag text
    ''' must equal one of the Case names there, in any case. An unmatched Tag does nothing.
    ''' </summary>
    Private Sub ToolStripButton22_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton22.Click
        ComandoTAG = ToolStripButton22.Tag
        EseguiComandoTAG()
    End Sub

    ''' <summary>
    ''' Opens a job chosen by the user. On Cancel, NomeDelFile keeps its previous value and nothing
    ''' is loaded.
    ''' </summary>
    Private Sub ToolStripMenuItem22_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem22.Click

        ' CreateDirectory does nothing when the folder already exists, so this is harmless on
        ' every call.
        Directory.CreateDirectory(CartellaOK_Geo & "\LavoriAperti")
        Dim FD As New OpenFileDialog
        FD.Title = "Indica il File da Caricare"
        FD.Filter = "PellaRix file (*.TGF)|*.TGF"

        ' The dialog starts in the lavori folder, where CaricaLavoro also puts the unpacked job
        ' folders.
        FD.InitialDirectory = CartellaOK_Geo & "\lavori\"
        If FD.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            NomeDelFile = FD.FileName
            CaricaLavoro()
        End If
    End Sub

    ''' <summary>
    ''' Works from the shared field NomeDelFile, which callers set first. It copies the .TGF to temp
    ''' as a .ZIP, extracts it into ZIPUNZIP, and copies the extracted folder into
    ''' lavori\&lt;name&gt;. It then records the source path and calls the loading routines.
    ''' </summary>
    Public Sub CaricaLavoro()
        ' Dir returns an empty string when the file does not exist.
        If Dir(NomeDelFile) <> "" Then

            ' ZipFile.ExtractToDirectory throws if a file it would write already exists in the
            ' target folder.
            RifareZipUnzip()
            ' The job file is a zip archive under another extension, e.g. JOB1.TGF is copied as
            ' temp\JOB1.ZIP.
            FileLocale = CartellaOK_Geo & "\temp\" & IO.Path.GetFileNameWithoutExtension(NomeDelFile) & ".ZIP"
            ' A zero-length file starts a new job: the folder is created and nothing is extracted.
            ' Both branches set CartellaLavoro to lavori\<name>.
            If FileLen(NomeDelFile) = 0 Then
                MsgBox("Nuovo Lavoro!")
                CartellaLavoro = CartellaOK_Geo & "\lavori\" & IO.Path.GetFileNameWithoutExtension(NomeDelFile)
                Directory.CreateDirectory(CartellaLavoro)

            Else
                CartellaLavoro = CartellaOK_Geo & "\lavori\" & IO.Path.GetFileNameWithoutExtension(NomeDelFile)
                ' Extraction works on this temp copy, not on the user's file.
                FileCopy(NomeDelFile, FileLocale)
                ' Reads from FileLocale into ZIPUNZIP, which RifareZipUnzip prepares above.
                ' Without that step, names left from an earlier job would make this call throw.
                ZipFile.ExtractToDirectory(FileLocale, CartellaOK_Geo & "\ZIPUNZIP")

                ' Expects the archive to hold one top-level folder, taken as the first name Dir
                ' returns in ZIPUNZIP.
                FileRemoto = CartellaOK_Geo & "\ZIPUNZIP\" & Dir(CartellaOK_Geo & "\ZIPUNZIP\*.*", FileAttribute.Directory)

                ' Existing files in the job folder are overwritten.
                My.Computer.FileSystem.CopyDirectory(FileRemoto, CartellaLavoro, True)
            End If
            ' Records the source path in ASCII, so non-ASCII characters in it are written as '?'.
            My.Computer.FileSystem.WriteAllText(CartellaLavoro & "\NomeDelFile.TXT", NomeDelFile, False, System.Text.Encoding.ASCII)
            ' Both routines run only after CartellaLavoro is set and filled. UltimoFileAperto gets
            ' the original .TGF path, not the temp copy.
            CaricaCartellaLavoro()
            UltimoFileAperto(NomeDelFile)
        Else
            ' On a missing file only the message is shown. CartellaLavoro and the loaded job stay
            ' as they were.
            MsgBox("Il file : " & vbCrLf & NomeDelFile & vbCrLf & "Non esiste!")
        End If

    End Sub

    ''' <summary>
    ''' Same Tag routing as ToolStripButton22. The menu item's Tag chooses the command.
    ''' </summary>
    Private Sub ElencoPuntiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ElencoPuntiToolStripMenuItem.Click
        ComandoTAG = ElencoPuntiToolStripMenuItem.Tag
        EseguiComandoTAG()
    End Sub

    ''' <summary>
    ''' Routed by Tag like the handler above, so this item runs whichever case matches its Tag.
    ''' </summary>
    Private Sub PuntoToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles PuntoToolStripMenuItem3.Click
        ComandoTAG = PuntoToolStripMenuItem3.Tag
        EseguiComandoTAG()
    End Sub

    Private Sub PuntoMedioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PuntoMedioToolStripMenuItem.Click
        ComandoTAG = PuntoMedioToolStripMenuItem.Tag
        EseguiComandoTAG()
    End Sub

    Private Sub PuntoAllineatoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PuntoAllineatoToolStripMenuItem.Click
        ComandoTAG = PuntoAllineatoToolStripMenuItem.Tag
        EseguiComandoTAG()
    End Sub

    Private Sub PuntoSquadroToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PuntoSquadroToolStripMenuItem.Click
        ComandoTAG = PuntoSquadroToolStripMenuItem.Tag
        EseguiComandoTAG()
    End Sub

    ''' <summary>
    ''' Runs the near-point check directly, without going through ComandoTAG.
    ''' </summary>
    Private Sub PuntiViciniToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PuntiViciniToolStripMenuItem.Click
        PuntiViciniEstratto()
    End Sub

    ''' <summary>
    ''' Compares every pair among the first PuntoNumero entries of PuntoNome, PuntoX and PuntoY, so
    ''' the work grows with the square of the count. Close pairs go to a text report, which is
    ''' opened in Notepad, and are drawn as lines.
    ''' </summary>
    Sub PuntiViciniEstratto()
        'determina punti vicini

        Dim PX1, PY1, PX2, PY2, D As Double
        ' Loop counters, used directly as array indices.
        Dim I1, I2 As Long
        ' With no close pairs the report holds only this header and a blank line. The header calls
        ' the 0.1 limit used below "10 cm".
        Dim INFO As String = "Ricerca Punti Vicini < 10 cm" & vbCrLf & vbCrLf
        ' Each unordered pair is compared once; with fewer than two points the loops do not run.
        For I1 = 0 To PuntoNumero - 2
            For I2 = I1 + 1 To PuntoNumero - 1

                ' Only pairs where both names contain "%" are checked.
                If InStr(PuntoNome(I1), "%") > 0 And InStr(PuntoNome(I2), "%") > 0 Then

                    PX1 = PuntoX(I1)
                    PY1 = PuntoY(I1)
                    PX2 = PuntoX(I2)
                    PY2 = PuntoY(I2)
                    ' Plain Euclidean distance; (0,0) and (0.06,0.08) give exactly 0.1, which the
                    ' strict test below leaves out.
                    D = Sqrt((PX1 - PX2) ^ 2 + (PY1 - PY2) ^ 2)
                    ' For example, points at (0,0) and (0.03,0.04) give D = 0.05, so the pair is
                    ' reported and linked.
                    If D < 0.1 Then

                        ' Each close pair is also drawn as a line on the PUNTIVICINI layer.
                        AggiungiLinea(PX1, PY1, 0, PX2, PY2, 0, "PUNTIVICINI")
                        ' Format follows the regional settings; the comma is replaced so the
                        ' decimal separator is always a dot, e.g. 0.05 prints as 0.050.
                        INFO = INFO & PuntoNome(I1) & "-" & PuntoNome(I2) & " = " &
                     Replace(Format(D, "####0.000"), ",", ".") & vbCrLf

                    End If
                End If
            Next I2
        Next I1
        ' Overwrites the previous report each run; the temp folder must already exist.
        My.Computer.FileSystem.WriteAllText(CartellaOK_Geo & "\temp\INFO.TXT", INFO, False, System.Text.Encoding.ASCII)

        Dim NomeFileTesto As String

        ' Same path as the file just written, passed below in quotes so a folder with spaces stays
        ' one argument.
        NomeFileTesto = CartellaOK_Geo & "\temp\INFO.TXT"
        ' Notepad is started by name; the process is not waited on.

        Dim StartProgramProcessInfo As New ProcessStartInfo("NOTEPAD.EXE", """" & NomeFileTesto & """")
        Dim m_StartProgramProcess = New Process
        m_StartProgramProcess.StartInfo = StartProgramProcessInfo
        m_StartProgramProcess.Start()

    End Sub

    ''' <summary>
    ''' Calls VerificaParticelleAdiacenti directly, without going through ComandoTAG or
    ''' EseguiComandoTAG.
    ''' </summary>
    Private Sub ParticelleAdiacentiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ParticelleAdiacentiToolStripMenuItem.Click
        VerificaParticelleAdiacenti()
    End Sub

End Class
