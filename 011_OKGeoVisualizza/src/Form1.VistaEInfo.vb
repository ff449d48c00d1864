' Connects the map form's toolbar buttons, menu items, keyboard and mouse wheel to shared view and
' command routines, and builds plain-text reports from the loaded data. Toolbar, menu and keyboard
' zoom and pan requests all end in the same ZoomPiu, ZoomMeno, Sposta_* and Zoom_Tutto calls. Most
' drawing and info tools set ComandoTAG and hand over to EseguiComandoTAG. The view lives in the
' shared CentroX, CentroY and Scala fields, which the wheel handler and undo change directly
' before calling Ridisegna2. The report routines write their text under the temp folder of
' CartellaOK_Geo and open it in the text editor, and some also copy it to the clipboard.
Imports System.Text
Imports System.Drawing.Drawing2D
Imports System

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        ZoomMeno()
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ZoomPiu()
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        Sposta_Sinistra()
    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        Sposta_Destra()
    End Sub

    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        Sposta_Alto()
    End Sub

    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        Sposta_Basso()
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        Zoom_Tutto()
    End Sub

    ''' <summary>
    ''' Zooms around the cursor rather than the picture centre, so the map point under the mouse
    ''' stays under it after the scale changes.
    ''' </summary>
    Private Sub PictureBox1_MouseWheel(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseWheel

        ' CentroX and CentroY are the map coordinates of the picture's top-left corner, with map y
        ' growing upward, so pixel Y is subtracted; these two values are the map point under the
        ' cursor.
        Dim CX_VECCHIO As Double = CentroX + (e.X / Scala)
        Dim CY_VECCHIO As Double = CentroY - (e.Y / Scala)

        ' Each notch changes Scala by Scala/FattoreDiZoom in either direction, and a Delta of zero
        ' leaves Scala unchanged.
        Select Case e.Delta
            Case Is > 0
                Scala = Scala + (Scala / FattoreDiZoom)
            Case Is < 0
                Scala = Scala - (Scala / FattoreDiZoom)
        End Select
        ' Re-anchors the corner so the saved point maps back to the same pixel: with CentroX 100,
        ' e.X 200 and Scala going from 2 to 2.5, the point is 200 and the new CentroX is 200 - 80
        ' = 120.
        CentroX = CX_VECCHIO - e.X / Scala
        CentroY = CY_VECCHIO + e.Y / Scala
        Ridisegna2()
    End Sub

    ''' <summary>
    ''' Every key, including those with no case, ends in Me.Refresh.
    ''' </summary>
    Private Sub Form1_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown

        Dim CentroXPrec As Double = CentroX + PictureBox1.Width / Scala / 2
        Dim CentroYPrec As Double = CentroY - PictureBox1.Height / Scala / 2

        Select Case e.KeyCode

            Case Keys.Escape
                InterrompiComando()

            Case Keys.Subtract
                ZoomMeno()

            Case Keys.Add
                ZoomPiu()

            Case Keys.Right
                Sposta_Destra()

            Case Keys.Left
                Sposta_Sinistra()

            Case Keys.Up
                Sposta_Alto()

            Case Keys.Down
                Sposta_Basso()

            Case Keys.NumPad6
                Sposta_Destra()
            Case Keys.NumPad4
                Sposta_Sinistra()
            Case Keys.NumPad5
                Zoom_Tutto()
            Case Keys.NumPad8
                Sposta_Alto()
            Case Keys.NumPad2
                Sposta_Basso()
            Case Keys.NumPad0
                ' Only acts when at least one raster is loaded.
                If RasterTot > 0 Then LimitiImmagine(0)
            Case Keys.E
                ' Flipping the sign toggles EstrattoSiNo between 1 and -1; a value of 0 would stay
                ' 0.
                EstrattoSiNo = EstrattoSiNo * -1
                Ridisegna2()

            Case Keys.NumPad7
                Ridisegna2()

            Case Keys.NumPad9

        End Select
        Me.Refresh()
    End Sub

    Private Sub TuttoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TuttoToolStripMenuItem.Click
        Zoom_Tutto()
    End Sub

    Private Sub ZoomToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ZoomToolStripMenuItem1.Click
        ZoomPiu()
    End Sub

    Private Sub ZoomToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ZoomToolStripMenuItem2.Click
        ZoomMeno()
    End Sub

    ''' <summary>
    ''' The modified flag and the undo snapshot are taken right after the command is started.
    ''' </summary>
    Private Sub DisegnaContornoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DisegnaContornoToolStripMenuItem.Click
        ComandoTAG = DisegnaContornoToolStripMenuItem.Tag
        EseguiComandoTAG()
        SalvaModificheEstrattoSiNo = 1
        Salvaundo()
    End Sub

    Private Sub AnnullaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AnnullaToolStripMenuItem.Click

        ' Index 0 means there is no earlier snapshot, so only the message is shown and nothing is
        ' restored.
        If SorryIndice = 0 Then
            MsgBox("Ciucco!")
        Else
            SorryIndice = SorryIndice - 1

            ' Counts and text buffers are zeroed before the stored snapshot Sorry(SorryIndice) is
            ' handed to SeparaProposta and CaricaEstrattoOriginale.
            NumeroParticelle = 0
            PuntoNumero = 0
            NumeroFabb = 0
            NumeroLinee = 0
            NumeroLineeTrat = 0
            NumeroMisurate = 0
            NumeroSchemA = 0
            NumeroLineeTrat = 0
            NumeroLineeP = 0
            Proposta = ""
            Libretto = ""
            LibrettoSplit.Estratto = Sorry(SorryIndice)
            SeparaProposta(LibrettoSplit.Estratto)

            ' The view centre and scale are kept across the reload so that undo does not move the map.
            Dim CentroXPrec As Double = CentroX
            Dim CentroYPrec As Double = CentroY
            Dim ScalaPrec As Double = Scala

            ' This reload runs between saving and restoring the view fields, so whatever it sets
            ' for the view is overwritten.
            CaricaEstrattoOriginale()

            CentroX = CentroXPrec
            CentroY = CentroYPrec
            Scala = ScalaPrec

            Ridisegna2()
        End If
    End Sub

    Private Sub ScalaToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub GraficaRasterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GraficaRasterToolStripMenuItem.Click
        ' The rendered image is put on the clipboard before the module named in ModuloDaAttivare
        ' is started, so it is there when that module runs.
        Clipboard.Clear()
        Clipboard.SetImage(Ridisegna.Image1)
        ModuloDaAttivare = "OK_SalvaIstantanea.exe" : AttivaModulo()
    End Sub

    Private Sub CongelaScongelaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CongelaScongelaToolStripMenuItem.Click
        Form10.Show()
    End Sub


    ''' <summary>
    ''' Collects two or three trailing fields from "7|" records in three sources, EMP, Proposta and
    ''' TempNuoviContorni, into one tab-separated text with a "-" line before the third source.
    ''' </summary>
    Public Sub InfoAree()

        Dim INFO As String
        Dim x As Integer
        Dim SplitRighe As Object
        x = 0
        SplitRighe = Split(Module1.EMP, vbNewLine)

        ' Stops at UBound-1, so the last piece after the final newline is never read; if the text
        ' ends with a newline, that piece is empty.
        For x = 0 To UBound(SplitRighe) - 1
            ' Takes records that start with "7|", are not "7|0|" and contain no capital L anywhere
            ' in the line.
            If Mid(SplitRighe(x), 1, 2) = "7|" And Mid(SplitRighe(x), 1, 4) <> "7|0|" And InStr(SplitRighe(x), "L") < 1 Then
                Dim INFOSPLIT As Object
                INFOSPLIT = Split(SplitRighe(x), "|")
                ' Fields are counted from the end: for "7|3|A|B|C|" the pieces end with "B", "C"
                ' and an empty one, so UBound-2 gives B and UBound-1 gives C.
                INFO = INFO & INFOSPLIT(UBound(INFOSPLIT) - 2) & vbTab & vbTab & INFOSPLIT(UBound(INFOSPLIT) - 1) & vbNewLine
            End If
        Next

        SplitRighe = Split(Proposta, vbNewLine)
        For x = 0 To UBound(SplitRighe) - 1
            If Mid(SplitRighe(x), 1, 2) = "7|" And Mid(SplitRighe(x), 1, 4) <> "7|0|" And InStr(SplitRighe(x), "L") < 1 Then
                Dim INFOSPLIT As Object
                INFOSPLIT = Split(SplitRighe(x), "|")
                ' Proposta lines get an extra column, the field at UBound-3, between the same two
                ' fields.
                INFO = INFO & INFOSPLIT(UBound(INFOSPLIT) - 2) & vbTab & INFOSPLIT(UBound(INFOSPLIT) - 3) & vbTab & INFOSPLIT(UBound(INFOSPLIT) - 1) & vbNewLine
            End If
        Next

        INFO = INFO & "-" & vbNewLine

        SplitRighe = Split(TempNuoviContorni, vbNewLine)
        For x = 0 To UBound(SplitRighe) - 1
            ' Unlike the first two sources, these lines are not filtered on the letter L.
            If Mid(SplitRighe(x), 1, 2) = "7|" And Mid(SplitRighe(x), 1, 4) <> "7|0|" Then
                Dim INFOSPLIT As Object
                INFOSPLIT = Split(SplitRighe(x), "|")
                INFO = INFO & INFOSPLIT(UBound(INFOSPLIT) - 2) & vbTab & INFOSPLIT(UBound(INFOSPLIT) - 1) & vbNewLine
            End If
        Next

        Clipboard.Clear()
        Clipboard.SetText(INFO)
        ' The file is overwritten each time, in ASCII, and the path is quoted so folders with
        ' spaces still open.
        My.Computer.FileSystem.WriteAllText(CartellaOK_Geo & "\temp\INFO.TXT", INFO, False, System.Text.Encoding.ASCII)
        Dim s As String
        s = CartellaOK_Geo & "\temp\INFO.TXT"
        Process.Start("NOTEPAD.EXE", """" & s & """")

    End Sub


    Private Sub InterrompiComandoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InterrompiComandoToolStripMenuItem.Click
        InterrompiComando()
    End Sub

    Private Sub InquadramentoRasterEstrattoManualeToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripButton20_Click(sender As Object, e As EventArgs) Handles ToolStripButton32.Click
        Dim s As Object
        Dim l As Object
        ' No Windows Script Host here: the shortcut is a desktop launcher file of this executable.
        s = System.Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        System.IO.Directory.CreateDirectory(s)
        l = s & "\Anteprima Grafica.desktop"
        ' The Exec line quotes the executable path so a path with spaces stays one argument, and
        ' an existing launcher with this name is replaced.
        My.Computer.FileSystem.WriteAllText(l, "[Desktop Entry]" & vbLf & "Type=Application" & vbLf & "Name=Anteprima Grafica" & vbLf & "Exec=mono """ & Application.ExecutablePath & """" & vbLf, False, System.Text.Encoding.ASCII)
    End Sub

    Private Sub DisegnaPuntoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DisegnaPuntoToolStripMenuItem.Click
        ComandoTAG = DisegnaPuntoToolStripMenuItem.Tag
        EseguiComandoTAG()
        SalvaModificheEstrattoSiNo = 1
    End Sub

    Private Sub ToolStripButton22_Click(sender As Object, e As EventArgs)
        InterrompiComando()
    End Sub

    ''' <summary>
    ''' These toolbar buttons carry their command name in Tag, and EseguiComandoTAG dispatches on
    ''' it.
    ''' </summary>
    Private Sub ToolStripButton35_Click(sender As Object, e As EventArgs) Handles ToolStripButton35.Click
        ComandoTAG = ToolStripButton35.Tag
        EseguiComandoTAG()
    End Sub

    Private Sub ToolStripButton41_Click(sender As Object, e As EventArgs) Handles ToolStripButton41.Click
        ComandoTAG = ToolStripButton41.Tag
        EseguiComandoTAG()
    End Sub

    Private Sub ToolStripButton42_Click(sender As Object, e As EventArgs) Handles ToolStripButton42.Click
        ComandoTAG = ToolStripButton42.Tag
        EseguiComandoTAG()
    End Sub

    Private Sub ToolStripButton36_Click(sender As Object, e As EventArgs) Handles ToolStripButton36.Click
        ComandoTAG = ToolStripButton36.Tag
        EseguiComandoTAG()
    End Sub

    Private Sub ToolStripButton37_Click(sender As Object, e As EventArgs) Handles ToolStripButton37.Click
        ComandoTAG = ToolStripButton37.Tag
        EseguiComandoTAG()
    End Sub

    Private Sub ToolStripButton38_Click(sender As Object, e As EventArgs) Handles ToolStripButton38.Click
        ComandoTAG = ToolStripButton38.Tag
        EseguiComandoTAG()
    End Sub
    Private Sub ToolStripButton39_Click(sender As Object, e As EventArgs) Handles ToolStripButton39.Click
        ComandoTAG = ToolStripButton39.Tag
        EseguiComandoTAG()
    End Sub

    Private Sub ToolStripButton40_Click(sender As Object, e As EventArgs) Handles ToolStripButton40.Click
        ComandoTAG = ToolStripButton40.Tag
        EseguiComandoTAG()
    End Sub

    Private Sub DistanzaToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles DistanzaToolStripMenuItem1.Click
        ' This command name is a literal rather than read from the item's Tag.
        ComandoTAG = "INFODISTANZA"
        EseguiComandoTAG()
    End Sub

    Private Sub ElencoDistanzeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ElencoDistanzeToolStripMenuItem.Click
        Dim s As String
        ' Only opens the file; its contents are whatever was last written to that path.
        s = CartellaOK_Geo & "\temp\DISTANZE.txt"
        Process.Start("NOTEPAD.EXE", """" & s & """")
    End Sub

    ''' <summary>
    ''' Lists every line containing "6|PARTICELLA" with two fields reformatted as fixed 10-character
    ''' labels.
    ''' </summary>
    Private Sub AreeToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles AreeToolStripMenuItem1.Click

        Dim x As Integer
        Dim FOR_CONTROSIGLE As Object
        Dim RISULTATO As String
        RISULTATO = ""
        ' SplitEMP being Nothing means no data has been split yet, so the user is told and nothing
        ' is written.
        If SplitEMP Is Nothing Then
            MsgBox("Nessuna Particella nel Libretto o nell'Estratto!")
            Exit Sub
        End If
        For x = 0 To UBound(SplitEMP) - 1
            If InStr(SplitEMP(x), "6|PARTICELLA") > 0 Then
                FOR_CONTROSIGLE = Split(SplitEMP(x), "|")
                ' Matching lines need at least seven fields; with a second-to-last field "SUP" and
                ' field 5 "123", field 5 becomes "SUP=123" padded with spaces to 10 characters,
                ' and longer text is cut at 10.
                FOR_CONTROSIGLE(5) = Strings.Left(FOR_CONTROSIGLE(UBound(FOR_CONTROSIGLE) - 1) & "=" & FOR_CONTROSIGLE(5) & "          ", 10)
                FOR_CONTROSIGLE(6) = Strings.Left("SG=" & FOR_CONTROSIGLE(6) & "          ", 10)
                RISULTATO = RISULTATO & Join(FOR_CONTROSIGLE, vbTab) & vbNewLine
            End If
        Next

        ' An empty or blank result leaves the clipboard and INFO.TXT untouched.
        If Trim(RISULTATO) = "" Then Exit Sub

        Clipboard.Clear()
        Clipboard.SetText(RISULTATO)
        My.Computer.FileSystem.WriteAllText(CartellaOK_Geo & "\temp\INFO.TXT", RISULTATO, False, System.Text.Encoding.ASCII)
        ' The result variable is reused to hold the file path once its text has been written.
        RISULTATO = CartellaOK_Geo & "\temp\INFO.TXT"
        Process.Start("NOTEPAD.EXE", """" & RISULTATO & """")
    End Sub

    Private Sub MisurateDaUnPFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MisurateDaUnPFToolStripMenuItem.Click
        ' Only arms the mode and shows the prompt; the point is handled by whichever code reads
        ' Comando_Disegno.
        Comando_Disegno = Info_MisurateDa1PF
        Label1.Text = "Info Misurate da 1 PF" & vbNewLine & "Indica il PF"
        Label1.Visible = True
    End Sub

    Private Sub PuntoToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles PuntoToolStripMenuItem2.Click
        ComandoTAG = "INFOPUNTO"
        EseguiComandoTAG()
    End Sub

    ''' <summary>
    ''' Writes one tab-separated line per point, skipping points whose Codice is KILL, then opens
    ''' the list.
    ''' </summary>
    Public Sub ElencaPunti()
        Dim P As Long
        Dim PUNTI_Type As String
        For P = 0 To PuntoTot - 1
            If Punto(P).Codice <> "KILL" Then
                ' Columns run Nome, Y1, X1, Z1, so Y comes before X; numbers use the current
                ' culture's ToString.
                PUNTI_Type = PUNTI_Type & Punto(P).Nome & vbTab & Punto(P).Y1.ToString & vbTab & Punto(P).X1.ToString & vbTab & Punto(P).Z1.ToString & vbTab & Punto(P).Descrizione & vbTab & Punto(P).Codice & vbNewLine
            End If
        Next
        ' Turns comma decimal separators into dots, but it also changes any comma in names,
        ' descriptions or codes.
        PUNTI_Type = Replace(PUNTI_Type, ",", ".")
        FileLocale = CartellaOK_Geo & "\temp\INFO_ElencoPunti.TXT"
        My.Computer.FileSystem.WriteAllText(FileLocale, PUNTI_Type, False, System.Text.Encoding.ASCII)
        Process.Start("NOTEPAD.EXE", """" & FileLocale & """")
    End Sub

End Class
