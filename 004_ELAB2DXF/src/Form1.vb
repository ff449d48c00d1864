' The main window is a launcher for conversions between survey data and DXF drawings. On load it
' checks where it runs from, runs setup routines and reads the command line to open a dialog
' directly. Menu items, buttons and drag-and-drop all lead to a few procedures that prepare files
' and shared values (FileRemoto, Libretto2DXF, CartellaOK_Geo) before showing modal forms such as
' Dapregeoadxf and All2All. Libretto2DXF carries an "OUTDXF"-prefixed file name to Dapregeoadxf
' and is cleared once the dialog closes. The DXF-to-CSV route reads group-code/value pairs,
' collects point positions and texts on configured layers, and joins each point to a name, height
' and description.
Imports System.IO


Public Class Form1


    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim DesktopPath As String = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        ' The paths are compared in uppercase, so a case difference still counts as the Desktop.
        ' End stops the process before any setup below runs.
        If UCase(Application.StartupPath) = UCase(DesktopPath) Then
            MsgBox("Non è possibile installare sul Desktop!" & vbCrLf & "Utilizzare una cartella diversa.")
            End
        End If
        Me.Refresh()
        CreaCartellaOK_Geo()
        TempoScadutoNew()
        ' Logato = 10 labels the button "Demo"; any other value labels it "Attivo".
        If Logato = 10 Then
            ToolStripButton1.Text = "Demo"
        Else
            ToolStripButton1.Text = "Attivo"
        End If
        CreaCartellaOK_Geo()
        CaricaConfigurazione()
        ScaricaFileAggiornamento()
        CaricaRisorsePregeo()
        Me.AllowDrop = True

        Me.Refresh()
        ' Command() gives the whole argument text after the program name as one string.
        Dim Parametro As String = Command()

        ' Only the exact text "DaElaborazionePregeoADXF" takes the decoding path. Any argument
        ' that starts with "OUTDXF" is stored whole, prefix included, in Libretto2DXF before
        ' Dapregeoadxf opens.
        If Parametro = "DaElaborazionePregeoADXF" Then
            DaElaborazionePregeoADXF1()
        ElseIf Mid(Parametro, 1, 6) = "OUTDXF" Then
            Libretto2DXF = Parametro
            Dapregeoadxf.ShowDialog()
        End If

        ' Cleared after the dialog closes, so later menu openings of Dapregeoadxf find it empty.
        Libretto2DXF = ""

    End Sub

    Private Sub EstrattoVAXDXFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EstrattoVAXDXFToolStripMenuItem.Click
        DaElabPregeoADXF()
    End Sub

    Sub DaElabPregeoADXF()
        Dapregeoadxf.ShowDialog()
        ' Restarting runs Form1_Load again, with its setup and its command-line check.
        Application.Restart()
    End Sub

    Private Sub EstrattoAggiornamentoDXFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EstrattoAggiornamentoDXFToolStripMenuItem.Click
        DaXYZPregeoADXF()
    End Sub

    Sub DaXYZPregeoADXF()
        Dim Indice As Integer
        Dim Riga As String

        Dim DialogoFile As New OpenFileDialog()
        Dim S As String

        Dim Appoggio As Object
        Dim Estratto As Object

        DialogoFile.Title = "Seleziona un file XYZ esportato da Pregeo con il file DXF"
        DialogoFile.Filter = "XYZ files (*.XYZ)|*.XYZ"
        DialogoFile.FilterIndex = 1
        DialogoFile.RestoreDirectory = False

        If DialogoFile.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' Dir returns "" when nothing matches, so Kill runs only when the temp folder holds
            ' files.
            If Dir(CartellaOK_Geo & "\temp\*.*") <> "" Then
                Kill(CartellaOK_Geo & "\temp\*.*")
            End If
            FileRemoto = DialogoFile.FileName
            Riga = My.Computer.FileSystem.ReadAllText(FileRemoto)
            ' A field "9999." (a height not measured) becomes "0." before any field is split.
            Riga = Replace(Replace(Riga, " ", ""), ",9999.", ",0.")
            Riga = Replace(Riga, " ", "")

            ' The loop stops at UBound - 1, so the text after the last CRLF is left as it is. Each
            ' other line needs at least three comma fields, or Estratto(2) is out of range.
            Appoggio = Split(Riga, vbCrLf)
            For Indice = 0 To UBound(Appoggio) - 1
                Estratto = Split(Appoggio(Indice), ",")
                ' The second and third fields are swapped: "12,100.5,200.3,0." becomes
                ' "12,200.3,100.5,0.".
                S = Estratto(1)
                Estratto(1) = Estratto(2)
                Estratto(2) = S
                Appoggio(Indice) = Join(Estratto, ",")
            Next
            Riga = Join(Appoggio, vbCrLf)
            ' ASCII text overwrites any All2All.TXT left by an earlier run.
            My.Computer.FileSystem.WriteAllText(CartellaOK_Geo & "\risorse\cfg\All2All.TXT", Riga, False, System.Text.Encoding.ASCII)

            ' The old libretto is deleted first, so a stale one does not stay when the new DAT
            ' file is missing.
            If Dir(CartellaOK_Geo & "\risorse\cfg\Libretto_All2All.TXT") <> "" Then
                Kill(CartellaOK_Geo & "\risorse\cfg\Libretto_All2All.TXT")
            End If

            ' The libretto is looked for next to the XYZ file, with the same name and a DAT
            ' extension.
            If Dir(Path.ChangeExtension(FileRemoto, "DAT")) <> "" Then
                FileCopy(Path.ChangeExtension(FileRemoto, "DAT"), CartellaOK_Geo & "\risorse\cfg\Libretto_All2All.TXT")
            Else
                MsgBox("Il Libretto " & vbCrLf & Path.ChangeExtension(FileRemoto, "DAT" & vbCrLf & "Non è stato trovato." & vbCrLf & "Non sarà possibile disegnare lo schema del Libretto."))
            End If

            ' All2All opens only after both files in risorse\cfg have been written or removed.
            All2All.ShowDialog()

        End If
    End Sub

    Private Sub PreferenzeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PreferenzeToolStripMenuItem.Click
        ' TopMost is turned off while Preferenze is open so the dialog can come in front, then
        ' turned back on.
        TopMost = False
        Preferenze.ShowDialog()
        TopMost = True
    End Sub

    Private Sub Form1_HelpButtonClicked(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked

    End Sub

    Private Sub ToolStripButton8_Click(sender As Object, e As EventArgs) Handles ToolStripButton8.Click
        ScattaUnaFoto()
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ' Starts the contact module, then restarts so the Demo/Attivo state is read again.
        ModuloDaAttivare = "OK_modulodicontatto.exe"
        AttivaModulo()
        Application.Restart()

    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        End
    End Sub

    Private Sub Form1_DragDrop(sender As Object, e As DragEventArgs) Handles Me.DragDrop
        ' A dropped libretto (or its XYZ) goes to DXF as the OUTDXF command line does.
        For Each Trascinato As String In e.Data.GetData(DataFormats.FileDrop)
            Libretto2DXF = "OUTDXF" & Trascinato
            Dapregeoadxf.ShowDialog()
        Next
        Libretto2DXF = ""
    End Sub

    Private Sub Form1_DragEnter(sender As Object, e As DragEventArgs) Handles Me.DragEnter
        ' Only a file list gets the Copy effect; any other data keeps the effect None and the drop
        ' is refused.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    Private Sub EstrattoWegisZIPToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EstrattoWegisZIPToolStripMenuItem.Click

    End Sub

    Private Sub MappaPDFDXFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MappaPDFDXFToolStripMenuItem.Click

    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        DaElaborazionePregeoADXF1()
    End Sub

    Sub DaElaborazionePregeoADXF1()
        ' The decoding step runs before All2All is shown.
        DecodificaElaborazionePregeo()
        All2All.ShowDialog()
    End Sub

    Private Sub DaFoglioElettronicoToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Builds a drawing from tab-separated text in the clipboard, as copied from a spreadsheet.
    ''' Without text it stops before asking for a file.
    ''' </summary>
    Sub CreaEstrattodaEXCEL()
        Dim Stringa, Appoggio As String
        Dim CoordinateGlobali As Object, Riga As Object, Indice As Long
        If Clipboard.ContainsText() = False Then
            MsgBox("Gli Appunti non contengono testo!")
            Exit Sub
        End If

        Dim DialogoFile As New SaveFileDialog()
        Dim Cordinata As String

        Dim Bmp As Bitmap

        DialogoFile.Filter = "File DXF (*.DXF)|*.DXF"
        DialogoFile.FilterIndex = 1
        DialogoFile.RestoreDirectory = False

        If DialogoFile.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            ' The name is uppercased, and the EMP, PNG and DXC files all share its base name
            ' through ChangeExtension.
            FileLocale = UCase(DialogoFile.FileName)
            Stringa = Clipboard.GetText()
            ' The first pass uses pipes and reads only row 0. With row
            ' "1<tab>10<tab>500.2<tab>300.1", the header line becomes
            ' "6|INQUADRAMENTO|500.2|300.1|1|0|0|0|".
            Stringa = Replace(Stringa, vbTab, "|")
            CoordinateGlobali = Split(Stringa, vbCrLf)
            For Indice = 0 To UBound(CoordinateGlobali) - 1
                CoordinateGlobali(Indice) = CoordinateGlobali(Indice) & "|"
            Next

            Riga = Split(CoordinateGlobali(0), "|")
            Stringa = "0|AUTOALLESTITO|0|0|0|0|0|0|0|0|" & vbCrLf
            Stringa = Stringa & "6|INQUADRAMENTO|" & Riga(2) & "|" & Riga(3) & "|1|0|0|0|" & vbCrLf

            My.Computer.FileSystem.WriteAllText(Path.ChangeExtension(FileLocale, "EMP"), Stringa, False, System.Text.Encoding.ASCII)
            ' A 1x1 bitmap is saved as the PNG, and that PNG path is the argument later passed to
            ' OUTDXF.EXE.
            Bmp = New Bitmap(1, 1)
            Bmp.Save(Path.ChangeExtension(FileLocale, "PNG"))
            Bmp.Dispose()

            ' The second pass uses commas. A row whose first field is "L" in any case needs seven
            ' fields and goes to RILIEVO_NC; any other row needs five and goes to RILIEVO_NP.
            Stringa = Clipboard.GetText()
            Stringa = Replace(Stringa, vbTab, ",")
            CoordinateGlobali = Split(Stringa, vbCrLf)
            For Indice = 0 To UBound(CoordinateGlobali) - 1
                Riga = Split(CoordinateGlobali(Indice), ",")
                Select Case UCase(Riga(0))
                    Case "L"
                        Cordinata = Cordinata & "L|," & Riga(1) & "," & Riga(2) & "," & Riga(3) & "," & Riga(4) & "," & Riga(5) & "," & Riga(6) & "," & "RILIEVO_NC" & vbCrLf
                    Case Else
                        Cordinata = Cordinata & "P|" & Riga(0) & "," & Riga(1) & "," & Riga(2) & "," & Riga(3) & "," & "RILIEVO_NP" & "," & Riga(4) & "," & vbCrLf
                End Select

            Next

            My.Computer.FileSystem.WriteAllText(Path.ChangeExtension(FileLocale, "DXC"), Cordinata, False, System.Text.Encoding.ASCII)
            Dim PRc As Process
            ' WaitForExit keeps this method from returning until OUTDXF.EXE has ended.
            PRc = System.Diagnostics.Process.Start(Application.StartupPath & "\" & "OUTDXF.EXE", Path.ChangeExtension(FileLocale, "PNG"))
            PRc.WaitForExit()

        End If
    End Sub

    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        All2All.ShowDialog()
    End Sub

    Private Sub DaFileCSVDXFToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub DaEstrDatiDataExtractionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DaEstrDatiDataExtractionToolStripMenuItem.Click
        EstrDati.ShowDialog()
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Preferenze.ShowDialog()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        All2All.ShowDialog()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        EstrDati.ShowDialog()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        DaElaborazionePregeoADXF1()
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        DaElabPregeoADXF()
    End Sub

    Private Sub Form1_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' TornaAGeomappa runs before the form is disposed.
        TornaAGeomappa()
        Me.Dispose()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        DaXYZPregeoADXF()
    End Sub

    ''' <summary>The row ("text|X|Y|") of Righe nearest to the point VX, VY, or -1 when the texts are
    ''' matched at the set distances (CercaIlPiuVicino = 0).</summary>
    Private Function IlPiuVicino(Righe As Object, VX As Double, VY As Double) As Integer
        Dim Minimo As Double = Double.MaxValue
        ' With CercaIlPiuVicino at 0 no distance is computed at all.
        If CercaIlPiuVicino = 0 Then Return -1
        ' The last element, after the final CRLF, is skipped. With no row checked the result stays
        ' 0, the default of the return variable.
        For Indice As Integer = 0 To UBound(Righe) - 1
            Dim Campi() As String = Split(Righe(Indice), "|")
            Dim Distanza As Double = Math.Sqrt((Val(Campi(1)) - VX) ^ 2 + (Val(Campi(2)) - VY) ^ 2)
            ' A strict < keeps the first of equal distances. From (0,0), rows at (3,4) and (1,1)
            ' give 5 and about 1.414, so index 1 is returned.
            If Distanza < Minimo Then Minimo = Distanza : IlPiuVicino = Indice
        Next
    End Function

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Dim Indice As Integer, IndiceEtichetta As Integer
        Dim Appoggio, CampiEtichetta, Elenco, CampiPunto As Object
        Dim DialogoFile As New OpenFileDialog()
        Dim Riga As String
        Dim X, Y As String
        Dim N, VX, VY As Double
        Dim Scelto As Integer
        Dim EtichettaX, EtichettaY As Double
        Dim Layer As String, QuotaGir As String
        Dim DescrizioneGir As String
        Dim ID, Nomino As String

        Dim DistNomi As Double
        Dim DistQuote As Double
        Dim DistanzaDescr As Double
        Dim PuntiNOK As String
        Dim NomiNOK As String, Quoteok As String, DescrizioniNOK As String


        ' The options dialog must leave ContinuaSiNo at 1, or nothing is read.
        DXFTOCSV.ShowDialog()

        If ContinuaSiNo <> 1 Then
            Exit Sub
        End If

        DialogoFile.Title = "DXF > CSV"
        DialogoFile.Filter = "DXF files (*.DXF)|*.DXF"
        DialogoFile.FilterIndex = 1
        DialogoFile.RestoreDirectory = False

        If DialogoFile.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            FileRemoto = DialogoFile.FileName
            Riga = My.Computer.FileSystem.ReadAllText(FileRemoto)

            Appoggio = Split(Riga, vbCrLf)

            ' The DXF holds alternate group-code and value lines. Stepping by 2 from 0 to UBound -
            ' 2 keeps Indice + 1 in range.
            For Indice = 0 To UBound(Appoggio) - 2 Step 2

                ' The trimmed code text is compared with whole numbers, so "  10" matches 10. A
                ' code line that is not a number stops with a conversion error.
                Select Case Trim(Appoggio(Indice))
                    Case 0
                        ' A new entity: the one read before it is stored with its text and its
                        ' position, whatever the order of its groups.
                        Select Case Layer
                            Case LayerPunti
                                ' Point rows start with "|", leaving an empty first field for the
                                ' name joined later.
                                PuntiNOK = PuntiNOK & "|" & X & "|" & Y & "|" & vbCrLf
                            Case LayerNomi
                                NomiNOK = NomiNOK & Nomino & "|" & X & "|" & Y & "|" & vbCrLf
                            Case LayerQuote

                                Quoteok = Quoteok & QuotaGir & "|" & X & "|" & Y & "|" & vbCrLf
                            Case LayerDescrizioni
                                DescrizioniNOK = DescrizioniNOK & DescrizioneGir & "|" & X & "|" & Y & "|" & vbCrLf
                        End Select
                        ' Only Layer is reset. X, Y and the texts keep their last values, so an
                        ' entity without groups 10 and 20 reuses the previous position.
                        Layer = ""
                        ID = UCase(Appoggio(Indice + 1))
                        ID = Trim(ID)
                    Case 1
                        ' A group 1 text is kept only when group 8 came before it in the same
                        ' entity.
                        Select Case Layer
                            Case LayerNomi
                                Nomino = UCase(Appoggio(Indice + 1))
                                Nomino = Trim(Nomino)
                            Case LayerDescrizioni
                                DescrizioneGir = UCase(Appoggio(Indice + 1))
                                DescrizioneGir = Trim(DescrizioneGir)
                            Case LayerQuote
                                QuotaGir = UCase(Appoggio(Indice + 1))
                                QuotaGir = Trim(QuotaGir)
                        End Select

                    Case 8
                        ' Layer names are uppercased and trimmed, so they match LayerPunti and the
                        ' others only if those settings hold the same uppercase text.
                        Layer = UCase(Appoggio(Indice + 1))
                        Layer = Trim(Layer)

                    Case 10
                        X = UCase(Appoggio(Indice + 1))
                        X = Trim(X)

                    Case 20
                        Y = UCase(Appoggio(Indice + 1))
                        Y = Trim(Y)

                End Select

            Next

            ' Val reads the leading number of each setting, so an empty or non-numeric setting
            ' gives 0.
            DistNomi = Val(DistanzaNomi)
            DistQuote = Val(DistanzaQuote)
            DistanzaDescr = Val(DistanzaDescrizioni)

            ' Appoggio holds the points and Elenco holds the names, each row as "text|X|Y|".
            Appoggio = Split(PuntiNOK, vbCrLf)
            Elenco = Split(NomiNOK, vbCrLf)
            PuntiNOK = ""

            ' When CercaIlPiuVicino is not 0, each point takes the nearest name, height and
            ' description instead of the ones at the set distances.
                For Indice = 0 To UBound(Appoggio) - 1
                    CampiPunto = Split(Appoggio(Indice), "|")
                    VX = Val(CampiPunto(1))
                    VY = Val(CampiPunto(2))
                    ' Scelto is -1 unless the nearest-match mode is on, in which case it is the
                    ' single name row to take.
                    Scelto = IlPiuVicino(Elenco, VX, VY)
                    For IndiceEtichetta = 0 To UBound(Elenco) - 1
                        CampiEtichetta = Split(Elenco(IndiceEtichetta), "|")
                        EtichettaX = Val(CampiEtichetta(1))
                        EtichettaY = Val(CampiEtichetta(2))
                        N = Math.Sqrt((EtichettaX - VX) ^ 2 + (EtichettaY - VY) ^ 2)
                        ' And binds tighter than Or, so this reads as IndiceEtichetta = Scelto, or
                        ' no chosen row and a distance within 0.1. With DistNomi 2.5, a name 2.45
                        ' away matches.
                        If IndiceEtichetta = Scelto Or Scelto = -1 And Math.Abs(N - DistNomi) < 0.1 Then
                            ' "|X|Y|" becomes "NAME|X|Y|". A point with no matching name is not
                            ' written, so it drops out of every later step.
                            PuntiNOK = PuntiNOK & CampiEtichetta(0) & Appoggio(Indice) & vbCrLf
                            Exit For
                        End If
                    Next
                Next

                Appoggio = Split(PuntiNOK, vbCrLf)
                Elenco = Split(Quoteok, vbCrLf)
                PuntiNOK = ""
                For Indice = 0 To UBound(Appoggio) - 1
                    ' Heights are matched within 0.01, not 0.1. When AzzeraQuote is 0, a point
                    ' with no matching height is also dropped.
                    If AzzeraQuote = 0 Then
                        CampiPunto = Split(Appoggio(Indice), "|")
                        VX = Val(CampiPunto(1))
                        VY = Val(CampiPunto(2))
                        Scelto = IlPiuVicino(Elenco, VX, VY)
                        For IndiceEtichetta = 0 To UBound(Elenco) - 1
                            CampiEtichetta = Split(Elenco(IndiceEtichetta), "|")
                            EtichettaX = Val(CampiEtichetta(1))
                            EtichettaY = Val(CampiEtichetta(2))
                            N = Math.Sqrt((EtichettaX - VX) ^ 2 + (EtichettaY - VY) ^ 2)
                            If IndiceEtichetta = Scelto Or Scelto = -1 And Math.Abs(N - DistQuote) < 0.01 Then
                                ' The height is appended with a closing pipe: "NAME|X|Y|H|".
                                PuntiNOK = PuntiNOK & Appoggio(Indice) & CampiEtichetta(0) & "|" & vbCrLf
                                Exit For
                            End If
                        Next

                    Else
                        ' With AzzeraQuote not 0, every point gets height "0.000" and none is
                        ' dropped here.
                        PuntiNOK = PuntiNOK & Appoggio(Indice) & "0.000" & "|" & vbCrLf
                    End If
                Next

                Appoggio = Split(PuntiNOK, vbCrLf)
                Elenco = Split(DescrizioniNOK, vbCrLf)
                PuntiNOK = ""
                For Indice = 0 To UBound(Appoggio) - 1
                    If EliminaDescrizione = 0 Then
                        CampiPunto = Split(Appoggio(Indice), "|")
                        VX = Val(CampiPunto(1))
                        VY = Val(CampiPunto(2))
                        Scelto = IlPiuVicino(Elenco, VX, VY)
                        For IndiceEtichetta = 0 To UBound(Elenco) - 1
                            CampiEtichetta = Split(Elenco(IndiceEtichetta), "|")
                            EtichettaX = Val(CampiEtichetta(1))
                            EtichettaY = Val(CampiEtichetta(2))
                            N = Math.Sqrt((EtichettaX - VX) ^ 2 + (EtichettaY - VY) ^ 2)
                            If IndiceEtichetta = Scelto Or Scelto = -1 And Math.Abs(N - DistanzaDescr) < 0.01 Then
                                ' The description closes the row without a pipe:
                                ' "NAME|X|Y|H|DESC". When none matches, the point is dropped.
                                PuntiNOK = PuntiNOK & Appoggio(Indice) & CampiEtichetta(0) & vbCrLf
                                Exit For
                            End If
                        Next
                    Else
                        ' With EliminaDescrizione not 0, rows end in "H|", which still splits into
                        ' five fields.
                        PuntiNOK = PuntiNOK & Appoggio(Indice) & "" & vbCrLf
                    End If
                Next
            ' Export = 1 swaps X and Y: "P1|100|200|5|D" becomes "P1|200|100|5|D".
            If Export = 1 Then
                Appoggio = Split(PuntiNOK, vbCrLf)
                For Indice = 0 To UBound(Appoggio) - 1
                    Elenco = Split(Appoggio(Indice), "|")
                    Appoggio(Indice) = Elenco(0) & "|" & Elenco(2) & "|" & Elenco(1) & "|" & Elenco(3) & "|" & Elenco(4)
                Next
                PuntiNOK = Join(Appoggio, vbCrLf)
            End If

            ' Pipes become commas. The CSV is written next to the DXF, replacing any earlier one.
            PuntiNOK = Replace(PuntiNOK, "|", ",")
            My.Computer.FileSystem.WriteAllText(Path.ChangeExtension(FileRemoto, "CSV"), PuntiNOK, False, System.Text.Encoding.ASCII)

            ' Notepad is started without waiting, so the window stays usable while the CSV is
            ' shown.
            Process.Start("NOTEPAD.EXE", Path.ChangeExtension(FileRemoto, "CSV"))
        End If
    End Sub

End Class
