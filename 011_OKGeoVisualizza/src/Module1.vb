' Reads map extracts kept as pipe-separated EMP text beside raster images, turns them into shared
' arrays of points, segments and labels, and hands those to AggiungiPunto and AggiungiLinea. A
' working folder (CartellaLavoro) holds the rasters and their sidecar texts. ImportaLista copies
' files into it, and CaricaCartellaLavoro loads each raster into PNG() and calls RigeneraTutto.
' For every raster, RigeneraTutto splits off the proposal, fills the arrays with
' CaricaEstrattoOriginale and emits them with Rigenerazione. A single extract goes through
' ApriEstratto, which sets EMP and Proposta; CaricaEstrattoOriginale must run after it, as
' ImportaMappaPNG does. Shared state lives in module-level variables, so each parse first zeroes
' the counters and later calls depend on what earlier ones left; saving zips the working folder
' into a TGF file, and opening extracts one back into a fresh folder.
Imports System.IO

Module Module1

    ''' <summary>
    ''' One slot per raster loaded from the working folder, indices 0 to 100, so at most 101 rasters
    ''' fit. RasterTot counts the filled slots, and CaricaCartellaLavoro refills them from index 0
    ''' each time it runs.
    ''' </summary>
    Public PNG(100) As Estratto
    Public AntiAliasing As Integer = -1
    Public ContornoMappa As Integer = 1
    Public IngombroDisegno As Integer = 1
    Public RasterSelezionato As Integer = -1
    Public SpostamentoXX(100) As Double
    Public SpostamentoYY(100) As Double
    Public RigaMappe As String
    Public NumeroUnico As String
    Public IndiceEstratto(100) As Integer
    Public FattoreDiZoom As Double = 50
    Public Rotazione As Long = 1
    ''' <summary>
    ''' Set to -1 before ApriEstratto looks for a PNG beside the opened file and to 1 when it finds
    ''' one; AzzeraVariabili sets it to 0.
    ''' </summary>
    Public MancaImmagine As Integer = -1
    Public NomeEstratto As String = ""
    Public SpostamentoX As Double
    Public SpostamentoY As Double
    Public Libretto As String = ""
    ''' <summary>
    ''' A nonzero value makes the next AzzeraVariabili call keep the loaded data. That call puts the
    ''' flag back to 0, so it spares exactly one reset.
    ''' </summary>
    Public AzzeraVariabiliSiNo As Integer = 0
    ''' <summary>
    ''' A nonzero value makes SalvaModificheEstratto ask whether to save; the flag returns to 0 only
    ''' after a save has been written.
    ''' </summary>
    Public SalvaModificheEstrattoSiNo As Integer
    Public CartellaLavoro As String
    Public TempEstrattoScala As String
    Public Scala As Double = 10
    Public ScalaImmagine As Double = 1
    Public DistanzaMisurata As Double
    Public DistanzaReale As Double
    Public MouseDiffX As Single
    Public MouseDiffY As Single
    Public AumentaPrecisione As Integer
    Public AumentaPrecisioneX As Double
    Public AumentaPrecisioneY As Double
    Public IncrocioX As Integer
    Public IncrocioY As Integer
    Public IncrocioX1 As Single
    Public IncrocioY1 As Single
    Public BitMap As Image
    Public Modulistica As String
    ''' <summary>
    ''' A path put here makes ApriEstratto open that file without showing a dialog. ApriEstratto
    ''' empties it right after reading it, so the path serves one call only.
    ''' </summary>
    Public Commando As String
    ''' <summary>
    ''' Filter index preselected in ApriEstratto's dialog, following its filter string: 1 EMP, 2
    ''' JPG, 3 TIF, 4 PNG, 5 all files.
    ''' </summary>
    Public TipoFileDaCercare As Integer
    Public CartellaDiPartenza As String
    Public PregeoINI As String
    ''' <summary>
    ''' Entry for one raster. PNGNome is the file path and EMP its sidecar text; YPNG, XPNG and
    ''' ScalaPNG come from fields 2, 3 and 4 of that text's last line. PNGImmagine holds the
    ''' picture, the optional PNGImmagineSC its cropped _SC copy, and Base and Altezza its size in
    ''' pixels.
    ''' </summary>
    Public Structure Estratto
        Public Proposta As String
        Public PNGNome As String
        Public EMP As String
        Public XPNG As Double
        Public YPNG As Double
        Public ScalaPNG As Double
        Public PNGImmagine As Bitmap
        Public PNGImmagineSC As Bitmap
        Public CorniceW As Integer
        Public CorniceN As Integer
        Public CorniceE As Integer
        Public CorniceS As Integer
        Public Rotazione As Single
        Public Base As Integer
        Public Altezza As Integer
    End Structure

    Public PosizMouX As Single
    Public PosizMouY As Single
    Public PosBitmapX As Double
    Public PosBitmapY As Double
    Public CursoreX As Double
    Public CursoreY As Double

    ' ritaglio mappa
    Public Larghezza As Double
    Public Altezza As Double
    Public OrigineX As Double
    Public OrigineY As Double
    ' ritaglio mappa
    Public SplitEMP
    ''' <summary>
    ''' Parallel point arrays with 20001 slots each, filled up to PuntoNumero: extract points first,
    ''' then proposal points. The segment arrays below hold indices into these arrays, not
    ''' coordinates.
    ''' </summary>
    Public PuntoNome(20000) As String
    Public PuntoX(20000) As Double
    Public PuntoY(20000) As Double
    Public Proposta As String
    Public SplitProposta
    Public EMP As String
    Public DXC As String
    Public PuntoNumero As Integer
    Public MappaSino As Integer = 1
    Public MappaSinoSC As Integer = 1
    Public MostraAreaParticelle As Integer = 1
    Public MostraNomeProposta As Integer
    Public MisurateSiNo As Integer = 1
    Public NomeDelFile As String
    Public PropostaSiNo As Integer = -1
    Public NumeroLinee As Integer
    Public NumeroLineeTrat As Integer
    Public NumeroFabb As Integer
    Public NumeroLineeP As Integer
    Public NumeroMisurate As Integer
    Public NumeroSchemA As Integer
    Public CentroX As Double
    Public CentroY As Double
    Public FabbricatoSiNo As Integer
    ''' <summary>
    ''' Segment k of a parcel outline runs from point Linea1(k) to point Linea2(k). The slot at
    ''' index NumeroLinee is filled ahead of time with the start of the next segment. The Trat, Fabb
    ''' and P pairs below follow the same scheme for hatching, building and proposal lines.
    ''' </summary>
    Public Linea1(20000) As Integer
    Public Linea2(20000) As Integer
    ''' <summary>
    ''' Each name has the form "label count index", with the spaces that Str puts in, e.g. "12=(5) 3
    ''' 4". The label pass splits it on spaces to group segments by polygon.
    ''' </summary>
    Public NomeLinea(20000) As String
    Public LineaTrat1(20000) As Integer
    Public LineaTrat2(20000) As Integer
    Public LineaFabb1(20000) As Integer
    Public LineaFabb2(20000) As Integer
    Public NomeLineaFabb(20000) As String
    ''' <summary>
    ''' Gates the label points and all segments in Rigenerazione; MisurateSiNo also gates the
    ''' measured lines and the scheme lines.
    ''' </summary>
    Public EstrattoSiNo As Integer = 1
    Public LineaP1(20000) As Integer
    Public LineaP2(20000) As Integer
    Public NomeLineaP(20000) As String
    Public LineaPColore(20000) As String
    Public NomeParticella As String
    ''' <summary>
    ''' Pairs of point indices for measured distances, counted by NumeroMisurate, and below them the
    ''' scheme lines, counted by NumeroSchemA.
    ''' </summary>
    Public Misurate1(20000) As Integer
    Public Misurate2(20000) As Integer
    Public Schema1(20000) As Integer
    Public Schema2(20000) As Integer
    Public NumeroParticelle As Integer
    Public NumeroParticelleP As Integer
    ''' <summary>
    ''' Parcel and building labels, each with the centre of its bounding box; building labels follow
    ''' the parcel labels in the same arrays. The P set holds the proposal labels.
    ''' </summary>
    Public NParticella(20000) As String
    Public XParticella(20000) As Double
    Public YParticella(20000) As Double
    Public ColoreParticella(20000) As String
    Public NParticellaP(20000) As String
    Public XParticellaP(20000) As Double
    Public YParticellaP(20000) As Double
    Public ColoreParticellaP(20000) As String


    ''' <summary>
    ''' Picks the file from Commando or from a dialog and brings a JPG or TIF scan into the temp
    ''' folder as a PNG copy. It then loads the picture and the EMP beside the file. The EMP and
    ''' Proposta it sets here are what CaricaEstrattoOriginale parses next.
    ''' </summary>
    Sub ApriEstratto()

        ' Clears the previous extract first unless AzzeraVariabiliSiNo asks to keep it; the reset
        ' also disposes BitMap.
        AzzeraVariabili()
        Scala = 1
        Dim TemporaneoPerDialog As String = Commando
        NomeEstratto = Commando
        Commando = ""
        If TemporaneoPerDialog = "" Then
            Dim openFileDialog1 As New OpenFileDialog
            openFileDialog1.InitialDirectory = CartellaDiPartenza
            openFileDialog1.Title = "Indica l'Estratto da visualizzare"
            openFileDialog1.Filter = "EMP files (*.EMP)|*.EMP|JPG Impianto (*.JPG)|*.JPG|TIF Impianto (*.TIF)|*.TIF|PNG Mappa Raster (*.PNG)|*.PNG|All files (*.*)|*.*"
            openFileDialog1.FilterIndex = TipoFileDaCercare
            If openFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                TemporaneoPerDialog = openFileDialog1.FileName
                NomeEstratto = TemporaneoPerDialog
            End If
        End If

        ' The extension is taken once, from the name as chosen. After a JPG or TIF copy,
        ' NomeEstratto ends in .PNG while EstensioneFile still reads JPG or TIF, so those files go
        ' down the picture branch below. With no file chosen, the name and the extension are both
        ' empty.
        Dim EstensioneFile As String = UCase(Mid(System.IO.Path.GetExtension(NomeEstratto), 2))
        If EstensioneFile = "JPG" Then
            Dim TempNomeEstratto As String = TemporaneoPerDialog
            ' The scan is copied under a .PNG name so that the ChangeExtension(…, "PNG") lookup
            ' below finds it. Bitmap identifies the image format from the file content, not from
            ' its extension.
            TemporaneoPerDialog = CartellaOK_Geo & "\temp\EX_JPG.PNG"
            If IO.File.Exists(CartellaOK_Geo & "\temp\EX_JPG.PNG") = True Then
                ' A Bitmap built from a file keeps that file open, so the old image is disposed
                ' before Kill deletes the temp copy it may have come from, and the copy's EMP,
                ' which holds the earlier scan's extract.
                If BitMap Is Nothing Then
                Else
                    BitMap.Dispose()
                End If
                Kill(CartellaOK_Geo & "\temp\EX_JPG.*")
            End If
            FileCopy(TempNomeEstratto, TemporaneoPerDialog)
            NomeEstratto = TemporaneoPerDialog
        End If
        If EstensioneFile = "TIF" Then
            Dim TempNomeEstratto As String = TemporaneoPerDialog
            TemporaneoPerDialog = CartellaOK_Geo & "\temp\EX_TIF.PNG"
            If IO.File.Exists(CartellaOK_Geo & "\temp\EX_TIF.PNG") = True Then
                If BitMap Is Nothing Then
                Else
                    BitMap.Dispose()
                End If
                Kill(CartellaOK_Geo & "\temp\EX_TIF.*")
            End If
            FileCopy(TempNomeEstratto, TemporaneoPerDialog)
            NomeEstratto = TemporaneoPerDialog
        End If

        ' A cancelled dialog leaves TemporaneoPerDialog empty, so nothing is loaded, although the
        ' reset above has already happened.
        If TemporaneoPerDialog = "" Then Exit Sub

        Form1.Text = NomeEstratto
        ' A PDF is read whole as text into PDF_Modulistica for EsplodiPDFPubblico. This branch
        ' parses and zooms at once, while the other branch only loads the data and leaves the
        ' parsing to the caller.
        If EstensioneFile = "PDF" Then
            Form1.Text = "OK_GeoVisualizza - " & NomeEstratto
            If My.Computer.FileSystem.FileExists(NomeEstratto) = True Then
                PDF_Modulistica = My.Computer.FileSystem.ReadAllText(NomeEstratto)
            End If
            EsplodiPDFPubblico()
            CaricaEstrattoOriginale()
            Zoom_Tutto()
        Else
            MancaImmagine = -1
            If My.Computer.FileSystem.FileExists(System.IO.Path.ChangeExtension(NomeEstratto, "PNG")) = True Then
                MancaImmagine = 1
                BitMap = New Bitmap(System.IO.Path.GetFullPath(System.IO.Path.ChangeExtension(NomeEstratto, "PNG")))
            End If
            If System.IO.File.Exists(System.IO.Path.ChangeExtension(NomeEstratto, "EMP")) = True Then
                EMP = My.Computer.FileSystem.ReadAllText(System.IO.Path.ChangeExtension(NomeEstratto, "EMP"))
                ' LibrettoSplit.Estratto keeps the whole text, proposal included, and
                ' SalvaModificheEstratto writes that text back.
                LibrettoSplit.Estratto = EMP
                ' Example: "A…6|ESTRATTO DI MAPPA AGGIORNATO|B…" leaves "A…" in EMP and "B…" in
                ' Proposta. With no marker, Proposta and SplitProposta are left as they were.
                Dim SplitEMP = Split(EMP, "6|ESTRATTO DI MAPPA AGGIORNATO|")
                EMP = SplitEMP(0)
                If UBound(SplitEMP) > 0 Then
                    Proposta = SplitEMP(1)
                    SplitProposta = Split(Proposta, vbCrLf)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Attaches a chosen PNG map to the working extract in Documents\OK_GEO. The last line of the
    ''' PNG's own EMP replaces the last line of Estratto.EMP there, and the PNG is copied over
    ''' Estratto.PNG. The pair is then opened, parsed and zoomed.
    ''' </summary>
    Sub ImportaMappaPNG()
        Dim openFileDialog1 As New OpenFileDialog
        openFileDialog1.Filter = "PNG Mappa (*.PNG)|*.PNG"
        openFileDialog1.FilterIndex = 1
        openFileDialog1.RestoreDirectory = False
        Dim percorso As String
        If openFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' The path is upper-cased so the .PNG to .EMP replacement below matches whatever case
            ' the name had. A cancelled dialog leaves percorso as Nothing, which compares equal to
            ' an empty string, so the method stops.
            percorso = UCase(openFileDialog1.FileName)
        End If
        If percorso = "" Then Exit Sub
        Dim Percorso2 As String = Replace(UCase(percorso), ".PNG", ".EMP")
        ' Nothing happens when the PNG has no EMP beside it.
        If Dir(Percorso2) <> "" Then
            Dim EMP As String = My.Computer.FileSystem.ReadAllText(Percorso2)
            Dim Vect = Split(EMP, vbCrLf)
            ' Text ending in a line break splits into a trailing empty element, so UBound - 1 is
            ' the last real line. Example: "a\r\nb\r\n" splits into a, b and "", and b is picked.
            Dim coordinate As String = Vect(UBound(Vect) - 1)
            EMP = My.Computer.FileSystem.ReadAllText(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\OK_GEO\Estratto.EMP")
            Vect = Split(EMP, vbCrLf)
            ' Only that line changes; the rest of Estratto.EMP stays. The file is read without a
            ' check, so it must already exist.
            Vect(UBound(Vect) - 1) = coordinate
            EMP = Join(Vect, vbCrLf)
            My.Computer.FileSystem.WriteAllText(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\OK_GEO\Estratto.EMP", EMP, False, System.Text.Encoding.ASCII)
            FileCopy(percorso, My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\OK_GEO\Estratto.PNG")
            ' Commando hands the path to ApriEstratto, which then skips its dialog. Because the
            ' extension is EMP, ApriEstratto loads Estratto.PNG beside it and splits the text into
            ' EMP and Proposta.
            Commando = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\OK_GEO\Estratto.EMP"
            ApriEstratto()
            CaricaEstrattoOriginale()
            Zoom_Tutto()
        End If
    End Sub

    ''' <summary>
    ''' Parses EMP, Proposta and SplitProposta into the point, segment and label arrays. The passes
    ''' run in this order: points; parcel and building outlines; hatching; measured distances and
    ''' scheme lines, using Form1's list boxes as scratch lists; label centres; and finally the
    ''' proposal's points, lines and labels. Segments refer to points by index, so the points must
    ''' be read first.
    ''' </summary>
    Sub CaricaEstrattoOriginale()

        Dim SplitI
        Dim i As Long
        Dim j As Long
        Dim w As Long
        Dim Scarto As Integer
        Dim RigaLista As String
        ' All counters restart at zero, but the arrays themselves are not cleared, so only slots
        ' below each counter hold data from this parse.
        PuntoNumero = 0
        NumeroLinee = 0
        NumeroFabb = 0
        NumeroLineeP = 0
        NumeroLineeTrat = 0
        NumeroMisurate = 0
        NumeroParticelle = 0
        NumeroParticelleP = 0
        NumeroSchemA = 0
        PFNumero = 0
        Scala = 1
        Dim r As Integer = 0

        ' An empty text becomes just the marker, which the next steps reduce to no lines at all.
        If Trim(EMP) = "" Then
            EMP = "6|ESTRATTO DI MAPPA|"
        End If
        ' Only the text after the first "6|ESTRATTO DI MAPPA|" marker is kept, and only up to a
        ' second marker if there is one.
        If InStr(EMP, "ESTRATTO DI MAPPA") > 0 Then
            SplitI = Split(EMP, "6|ESTRATTO DI MAPPA|")
            EMP = SplitI(1)
        End If
        ' The appended marker ends up in the last element of the split, and every loop below stops
        ' at UBound - 1 to skip it. When the text ends with a line break, the marker stands alone
        ' and every real line is read. A last line with no line break after it joins the marker
        ' and is not read.
        EMP = EMP & "6|ESTRATTO DI MAPPA|"
        SplitEMP = Split(EMP, vbCrLf)

        For i = 0 To UBound(SplitEMP) - 1
            ' Point records start with 8. Field 1 is the name, field 2 goes to PuntoY and field 3
            ' to PuntoX. Val reads only the leading number, so "8|12S|…" counts as 8.
            If Val(SplitEMP(i)) = 8 Then
                SplitI = Split(SplitEMP(i), "|")
                PuntoNome(PuntoNumero) = SplitI(1)
                PuntoX(PuntoNumero) = Val(SplitI(3))
                PuntoY(PuntoNumero) = Val(SplitI(2))
                PuntoNumero = PuntoNumero + 1
            End If
        Next

        Dim NumeriSuddivisioneColore As Integer
        Dim NomeElemeDaElabCol As String

        For i = 0 To UBound(SplitEMP) - 1
            ' Outline records start with 7 and contain no "L" anywhere. A record with an L
            ' anywhere, even inside a point name, goes to the hatching pass instead.
            If Val(SplitEMP(i)) = 7 And InStr(SplitEMP(i), "L") = 0 Then
                SplitI = Split(SplitEMP(i), "|")
                Select Case SplitI(1)
                    ' A "0" in field 1 continues the current outline. Each field from 2 to UBound
                    ' - 2 that names a point closes the open segment at that point and opens the
                    ' next from it. Example: names A, B, C give a segment ending at A, then A–B
                    ' and B–C; the first segment starts from whatever the open slot held.
                    ' FabbricatoSiNo, as left by the last record of the other kind, picks the
                    ' building or the parcel arrays.
                    Case "0" ' caricamento Linee
                        For j = 2 To UBound(SplitI) - 2
                            NomeElemeDaElabCol = SplitI(j)
                            For w = 0 To PuntoNumero - 1
                                ' Every point bearing this name matches, so a name held by two
                                ' points adds two segments.
                                If PuntoNome(w) = NomeElemeDaElabCol Then
                                    If FabbricatoSiNo = 1 Then
                                        LineaFabb2(NumeroFabb) = w
                                        NomeLineaFabb(NumeroFabb) = NomeParticella & Str(NumeroFabb)
                                        NumeroFabb = NumeroFabb + 1
                                        LineaFabb1(NumeroFabb) = LineaFabb2(NumeroFabb - 1)
                                    Else
                                        Linea2(NumeroLinee) = w
                                        NomeLinea(NumeroLinee) = NomeParticella & Str(NumeroLinee)
                                        NumeroLinee = NumeroLinee + 1
                                        Linea1(NumeroLinee) = Linea2(NumeroLinee - 1)
                                    End If
                                End If
                            Next
                        Next

                    Case Else

                        ' A "+" anywhere marks a building. Its label is the field at UBound - 3
                        ' followed by Str of the building count.
                        If InStr(SplitEMP(i), "+") > 0 Then
                            NomeParticella = SplitI(UBound(SplitI) - 3) & Str(NumeroFabb)
                            FabbricatoSiNo = 1
                        Else

                            ' The parcel label is the field at UBound - 3, then the field at
                            ' UBound - 1 inside "=(…)", then Str of the segment count. Example:
                            ' label 12, value 5 and NumeroLinee 3 give "12=(5) 3", since Str puts
                            ' a space before the number.
                            Dim ColoreSuddivisione As String = "=" & "(" & SplitI(UBound(SplitI) - 1) & ")"
                            NomeParticella = SplitI(UBound(SplitI) - 3) & ColoreSuddivisione & Str(NumeroLinee)
                            FabbricatoSiNo = 0
                        End If

                        ' Point names pair up as (j, j + 1) for j from 2 to UBound - 5, so
                        ' consecutive names form segments and the fields after them are
                        ' attributes. A segment is counted only when its end name matches a point.
                        For j = 2 To UBound(SplitI) - 5
                            NomeElemeDaElabCol = SplitI(j)
                            For w = 0 To PuntoNumero - 1
                                If PuntoNome(w) = NomeElemeDaElabCol Then
                                    If FabbricatoSiNo = 1 Then
                                        LineaFabb1(NumeroFabb) = w
                                        NomeLineaFabb(NumeroFabb) = NomeParticella & Str(NumeroFabb)
                                    Else
                                        Linea1(NumeroLinee) = w
                                        NomeLinea(NumeroLinee) = NomeParticella & Str(NumeroLinee)
                                    End If
                                End If
                            Next

                            NomeElemeDaElabCol = SplitI(j + 1)
                            For w = 0 To PuntoNumero - 1
                                If PuntoNome(w) = NomeElemeDaElabCol Then
                                    If FabbricatoSiNo = 1 Then
                                        LineaFabb2(NumeroFabb) = w
                                        NumeroFabb = NumeroFabb + 1
                                    Else
                                        Linea2(NumeroLinee) = w
                                        NumeroLinee = NumeroLinee + 1
                                    End If
                                End If
                            Next
                        Next

                        ' After the record, the open slot is primed with the last end point and
                        ' the current name, so a following "0" record continues from there.
                        If FabbricatoSiNo = 1 Then
                            If NumeroFabb > 0 Then
                                LineaFabb1(NumeroFabb) = LineaFabb2(NumeroFabb - 1)
                                NomeLineaFabb(NumeroFabb) = NomeParticella & Str(NumeroFabb)
                            End If
                        Else
                            If NumeroLinee > 0 Then
                                NomeLinea(NumeroLinee) = NomeParticella & Str(NumeroLinee)
                                Linea1(NumeroLinee) = Linea2(NumeroLinee - 1)
                            End If
                        End If

                End Select

            End If
        Next

        ' carico tratteggi
        For i = 0 To UBound(SplitEMP) - 1
            ' Hatching uses the same chain and pair logic as the outlines but fills LineaTrat and
            ' gives no names, so hatching gets no label.
            If Val(SplitEMP(i)) = 7 And InStr(SplitEMP(i), "L") > 0 Then
                SplitI = Split(SplitEMP(i), "|")
                Select Case SplitI(1)
                    Case "0" ' caricamento Linee

                        For j = 2 To UBound(SplitI) - 2
                            NomeElemeDaElabCol = SplitI(j)

                            For w = 0 To PuntoNumero - 1
                                If PuntoNome(w) = NomeElemeDaElabCol Then
                                    LineaTrat2(NumeroLineeTrat) = w
                                    NumeroLineeTrat = NumeroLineeTrat + 1
                                    LineaTrat1(NumeroLineeTrat) = LineaTrat2(NumeroLineeTrat - 1)
                                End If
                            Next

                        Next

                    Case Else

                        ' Pairs run to UBound - 2, so the field at UBound - 1 is also read as an
                        ' end name; it adds a segment only if it matches a point.
                        For j = 2 To UBound(SplitI) - 2
                            NomeElemeDaElabCol = SplitI(j)
                            For w = 0 To PuntoNumero - 1
                                If PuntoNome(w) = NomeElemeDaElabCol Then
                                    LineaTrat1(NumeroLineeTrat) = w
                                End If
                            Next

                            NomeElemeDaElabCol = SplitI(j + 1)

                            For w = 0 To PuntoNumero - 1
                                If PuntoNome(w) = NomeElemeDaElabCol Then
                                    LineaTrat2(NumeroLineeTrat) = w
                                    NumeroLineeTrat = NumeroLineeTrat + 1
                                End If
                            Next

                        Next

                        If NumeroLineeTrat > 0 Then
                            LineaTrat1(NumeroLineeTrat) = LineaTrat2(NumeroLineeTrat - 1)
                        End If

                End Select
            End If
        Next


        ' scrivo distanze misurate
        Form1.ListBox2.Items.Clear()
        For i = 0 To UBound(SplitEMP) - 1
            If Microsoft.VisualBasic.Left(SplitEMP(i), 10) = "6|DISTANZA" Then
                SplitI = Split(SplitEMP(i), "|")
                Form1.ListBox2.Items.Add(SplitI(2) & " " & SplitI(3))
            End If
        Next

        ' elimino le misurate doppie ' locale
        For i = Form1.ListBox2.Items.Count - 1 To 1 Step -1
            If Form1.ListBox2.Items(i) = Form1.ListBox2.Items(i - 1) Then
                Form1.ListBox2.Items.RemoveAt(i)
            End If
        Next

        '.. carico le misurate

        For i = 0 To Form1.ListBox2.Items.Count - 1
            SplitI = Split(Form1.ListBox2.Items(i), " ")
            NomeElemeDaElabCol = SplitI(0)

            ' r becomes 1 when the first name is found, still 1 after several matches, and rises
            ' by one for each match of the second name. The pair is counted when r reaches 2.
            ' Example: each name found once gives r = 2 and one new pair. A missing first name
            ' with the second name found twice also reaches 2.
            r = 0
            For w = 0 To PuntoNumero - 1
                If Trim(PuntoNome(w)) = Trim(NomeElemeDaElabCol) Then
                    Misurate1(NumeroMisurate) = w
                    r = 1
                End If
            Next

            NomeElemeDaElabCol = SplitI(1)
            For w = 0 To PuntoNumero - 1
                If Trim(PuntoNome(w)) = Trim(NomeElemeDaElabCol) Then
                    Misurate2(NumeroMisurate) = w
                    r = r + 1
                    If r = 2 Then
                        NumeroMisurate = NumeroMisurate + 1
                    End If
                End If
            Next

        Next

        ' scrivo schema di rilievo
        Form1.ListBox2.Items.Clear()
        For i = 0 To UBound(SplitEMP) - 1
            If Microsoft.VisualBasic.Left(SplitEMP(i), 8) = "6|SCHEMA" Then
                SplitI = Split(SplitEMP(i), "|")
                Form1.ListBox2.Items.Add(SplitI(2) & " " & SplitI(3))
            End If
        Next

        ' elimino le piccole schematura doppie ' locale
        For i = Form1.ListBox2.Items.Count - 1 To 1 Step -1
            If Form1.ListBox2.Items(i) = Form1.ListBox2.Items(i - 1) Then
                Form1.ListBox2.Items.RemoveAt(i)
            End If
        Next

        '.. carico le schemature

        For i = 0 To Form1.ListBox2.Items.Count - 1
            SplitI = Split(Form1.ListBox2.Items(i), " ")
            NomeElemeDaElabCol = SplitI(0)

            r = 0
            For w = 0 To PuntoNumero - 1
                If Trim(PuntoNome(w)) = Trim(NomeElemeDaElabCol) Then
                    Schema1(NumeroSchemA) = w
                    r = 1
                End If
            Next

            NomeElemeDaElabCol = SplitI(1)
            For w = 0 To PuntoNumero - 1
                If Trim(PuntoNome(w)) = Trim(NomeElemeDaElabCol) Then
                    Schema2(NumeroSchemA) = w
                    r = r + 1
                    If r = 2 Then
                        NumeroSchemA = NumeroSchemA + 1
                    End If
                End If
            Next

        Next
        ' scrivo  le Linee particelle  nella listbox   

        Form1.ListBox1.Items.Clear()
        For i = 0 To NumeroLinee - 1
            Form1.ListBox1.Items.Add(NomeLinea(i) & " ")
        Next
        ' The sentinel differs from every real item, so reaching it closes and stores the last
        ' polygon. With no segments it is the only item: it seeds the box, the loop does not run
        ' and no label is counted.
        Form1.ListBox1.Items.Add("q 1 1")
        NumeroParticelle = 0
        SplitI = Split(Form1.ListBox1.Items(0), " ")
        Dim pMINx As Double
        Dim pMINy As Double
        Dim pMAXx As Double
        Dim pMAXy As Double
        Dim pSappoX As Double
        Dim pSappoY As Double

        ' For the first item of a polygon, the starting count equals the index of its first
        ' segment, so SplitI(1) here and SplitI(2) below point at the same start point.
        pMINx = PuntoX(Linea1(Val(SplitI(1))))
        pMINy = PuntoY(Linea1(Val(SplitI(1))))
        pMAXx = pMINx
        pMAXy = pMINy
        NParticella(NumeroParticelle) = SplitI(0)

        For i = 1 To Form1.ListBox1.Items.Count - 1
            SplitI = Split(Form1.ListBox1.Items(i), " ")
            RigaLista = Form1.ListBox1.Items(i)
            Dim SplitI2 = Split(Form1.ListBox1.Items(i - 1), " ")

            If SplitI(0) = SplitI2(0) And SplitI(1) = SplitI2(1) Then
                If pMINx > PuntoX(Linea1(Val(SplitI(2)))) Then pMINx = PuntoX(Linea1(Val(SplitI(2))))
                If pMINy > PuntoY(Linea1(Val(SplitI(2)))) Then pMINy = PuntoY(Linea1(Val(SplitI(2))))
                If pMAXx < PuntoX(Linea1(Val(SplitI(2)))) Then pMAXx = PuntoX(Linea1(Val(SplitI(2))))
                If pMAXy < PuntoY(Linea1(Val(SplitI(2)))) Then pMAXy = PuntoY(Linea1(Val(SplitI(2))))
                NParticella(NumeroParticelle) = SplitI(0)
            Else
                ' The centre is the middle of the bounding box; e.g. start points at x 10, 30 and
                ' 20 give an x of 20.
                XParticella(NumeroParticelle) = (pMAXx + pMINx) / 2
                YParticella(NumeroParticelle) = (pMAXy + pMINy) / 2
                NumeroParticelle = NumeroParticelle + 1
                pMINx = PuntoX(Linea1(Val(SplitI(2))))
                pMINy = PuntoY(Linea1(Val(SplitI(2))))
                pMAXx = pMINx
                pMAXy = pMINy
                NParticella(NumeroParticelle) = SplitI(0)
            End If
        Next

        ' Building centres follow in the same arrays. NumeroParticelle is not reset, so building
        ' labels start right after the parcel labels and overwrite the label the parcel sentinel
        ' left at that index.
        Form1.ListBox1.Items.Clear()
        For i = 0 To NumeroFabb - 1
            Form1.ListBox1.Items.Add(NomeLineaFabb(i) & " ")
        Next
        Form1.ListBox1.Items.Add("q 1 1")
        SplitI = Split(Form1.ListBox1.Items(0), " ")

        pMINx = PuntoX(LineaFabb1(Val(SplitI(1))))
        pMINy = PuntoY(LineaFabb1(Val(SplitI(1))))
        pMAXx = pMINx
        pMAXy = pMINy
        NParticella(NumeroParticelle) = SplitI(0)

        For i = 1 To Form1.ListBox1.Items.Count - 1
            SplitI = Split(Form1.ListBox1.Items(i), " ")
            RigaLista = Form1.ListBox1.Items(i)
            Dim SplitI2 = Split(Form1.ListBox1.Items(i - 1), " ")

            If SplitI(0) = SplitI2(0) And SplitI(1) = SplitI2(1) Then
                If pMINx > PuntoX(LineaFabb1(Val(SplitI(2)))) Then pMINx = PuntoX(LineaFabb1(Val(SplitI(2))))
                If pMINy > PuntoY(LineaFabb1(Val(SplitI(2)))) Then pMINy = PuntoY(LineaFabb1(Val(SplitI(2))))
                If pMAXx < PuntoX(LineaFabb1(Val(SplitI(2)))) Then pMAXx = PuntoX(LineaFabb1(Val(SplitI(2))))
                If pMAXy < PuntoY(LineaFabb1(Val(SplitI(2)))) Then pMAXy = PuntoY(LineaFabb1(Val(SplitI(2))))
                NParticella(NumeroParticelle) = SplitI(0)
            Else
                XParticella(NumeroParticelle) = (pMAXx + pMINx) / 2
                YParticella(NumeroParticelle) = (pMAXy + pMINy) / 2
                NumeroParticelle = NumeroParticelle + 1
                pMINx = PuntoX(LineaFabb1(Val(SplitI(2))))
                pMINy = PuntoY(LineaFabb1(Val(SplitI(2))))
                pMAXx = pMINx
                pMAXy = pMINy
                NParticella(NumeroParticelle) = SplitI(0)
            End If

        Next


        ' Formatto la PROPOSTA 


        If Proposta = "" Then
            Exit Sub
        End If

        ' Proposal points are appended after the extract points, so proposal segments can also
        ' reach extract points by name.
        For i = 0 To UBound(SplitProposta) - 1
            If Val(SplitProposta(i)) = 8 Then
                SplitI = Split(SplitProposta(i), "|")
                PuntoNome(PuntoNumero) = SplitI(1)
                PuntoX(PuntoNumero) = Val(SplitI(3))
                PuntoY(PuntoNumero) = Val(SplitI(2))
                PuntoNumero = PuntoNumero + 1
            End If
        Next

        NumeroLineeP = 0
        NomeParticella = ""
        NomeElemeDaElabCol = ""

        For i = 0 To UBound(SplitProposta) - 1
            If Val(SplitProposta(i)) = 7 Then
                SplitI = Split(SplitProposta(i), "|")
                ' This pass checks only field 2 for an "L" and takes the records without one; the
                ' pass after it takes records with an L anywhere.
                Select Case InStr(SplitI(2), "L")
                    Case 0
                        Dim TempStr As String = Microsoft.VisualBasic.Left(SplitProposta(i), 4)
                        Select Case TempStr
                            ' "7|0|" records chain points as in the extract pass, with
                            ' LineaPColore taken from UBound - 1. A segment gets a name only after
                            ' an earlier record has set NomeParticella.
                            Case "7|0|"
                                For j = 2 To UBound(SplitI) - 2
                                    LineaPColore(NumeroLineeP) = SplitI(UBound(SplitI) - 1)
                                    NomeElemeDaElabCol = SplitI(j)
                                    For w = 0 To PuntoNumero - 1
                                        If NomeElemeDaElabCol = PuntoNome(w) Then
                                            LineaP2(NumeroLineeP) = w
                                            If NomeParticella <> "" Then
                                                NomeLineaP(NumeroLineeP) = NomeParticella & Str(NumeroLineeP)
                                            End If
                                            NumeroLineeP = NumeroLineeP + 1
                                            LineaP1(NumeroLineeP) = LineaP2(NumeroLineeP - 1)
                                        End If
                                    Next
                                Next

                            Case Else

                                ' In other records the label is built from the fields at UBound -
                                ' 2, UBound - 3 and UBound - 1, joined with "-", plus Str of the
                                ' count. Example: F, 7 and R with a count of 4 give "7-F-R 4".
                                ' Names pair up to UBound - 5, and LineaPColore comes from UBound
                                ' - 4.
                                Scarto = 5

                                NomeParticella = SplitI(UBound(SplitI) - 2) & "-" & SplitI(UBound(SplitI) - 3) & "-" & SplitI(UBound(SplitI) - 1) & Str(NumeroLineeP)

                                For j = 2 To UBound(SplitI) - Scarto
                                    LineaPColore(NumeroLineeP) = SplitI(UBound(SplitI) - (Scarto - 1))
                                    NomeElemeDaElabCol = SplitI(j)
                                    For w = 0 To PuntoNumero - 1
                                        If Trim(NomeElemeDaElabCol) = Trim(PuntoNome(w)) Then
                                            LineaP1(NumeroLineeP) = w
                                        End If
                                    Next
                                    NomeElemeDaElabCol = SplitI(j + 1)
                                    For w = 0 To PuntoNumero - 1
                                        If NomeElemeDaElabCol = PuntoNome(w) Then
                                            LineaP2(NumeroLineeP) = w
                                            If NomeParticella <> "" Then
                                                NomeLineaP(NumeroLineeP) = NomeParticella & Str(NumeroLineeP)
                                            End If
                                            NumeroLineeP = NumeroLineeP + 1
                                            LineaP1(NumeroLineeP) = LineaP2(NumeroLineeP - 1)
                                        End If
                                    Next
                                Next

                        End Select

                End Select
            End If
        Next

        ' Only named proposal segments enter the list. The "|" suffix closes the index field, and
        ' Val("4|") still reads 4.
        Form1.ListBox1.Items.Clear()
        For i = 0 To NumeroLineeP - 1
            If NomeLineaP(i) <> "" Then
                Form1.ListBox1.Items.Add(NomeLineaP(i) & "|")
            End If
        Next


        ' Records with an L anywhere add segments to LineaP without names, so they get no label.
        For i = 0 To UBound(SplitProposta) - 1
            If Val(SplitProposta(i)) = 7 And InStr(SplitProposta(i), "L") > 0 Then
                SplitI = Split(SplitProposta(i), "|")
                Select Case Microsoft.VisualBasic.Left(SplitProposta(i), 4)
                    Case "7|0|"
                        For j = 2 To UBound(SplitI) - 2
                            LineaPColore(NumeroLineeP) = SplitI(UBound(SplitI) - 1)
                            NomeElemeDaElabCol = SplitI(j)
                            For w = 0 To PuntoNumero - 1
                                If NomeElemeDaElabCol = PuntoNome(w) Then
                                    LineaP2(NumeroLineeP) = w
                                    NumeroLineeP = NumeroLineeP + 1
                                    LineaP1(NumeroLineeP) = LineaP2(NumeroLineeP - 1)
                                End If
                            Next
                        Next
                    Case Else
                        For j = 2 To UBound(SplitI) - 2
                            LineaPColore(NumeroLineeP) = SplitI(UBound(SplitI) - 1)


                            NomeElemeDaElabCol = SplitI(j)
                            For w = 0 To PuntoNumero - 1
                                If NomeElemeDaElabCol = PuntoNome(w) Then

                                    LineaP1(NumeroLineeP) = w
                                End If
                            Next
                            NomeElemeDaElabCol = SplitI(j + 1)
                            For w = 0 To PuntoNumero - 1
                                If NomeElemeDaElabCol = PuntoNome(w) Then
                                    LineaP2(NumeroLineeP) = w
                                    NumeroLineeP = NumeroLineeP + 1
                                    LineaP1(NumeroLineeP) = LineaP2(NumeroLineeP - 1)
                                End If
                            Next
                        Next
                End Select
            End If
        Next

        ' scrivo le Linee particelle nella listbox ..

        Form1.ListBox1.Items.Add("q 1 1")
        NumeroParticelleP = 0
        SplitI = Split(Form1.ListBox1.Items(0), " ")
        pMINx = PuntoX(LineaP1(Val(SplitI(1))))
        pMINy = PuntoY(LineaP1(Val(SplitI(1))))
        pMAXx = pMINx
        pMAXy = pMINy
        NParticellaP(NumeroParticelleP) = SplitI(0)

        For i = 1 To Form1.ListBox1.Items.Count - 1
            SplitI = Split(Form1.ListBox1.Items(i), " ")
            RigaLista = Form1.ListBox1.Items(i)
            Dim SplitI2 = Split(Form1.ListBox1.Items(i - 1), " ")

            If SplitI(0) = SplitI2(0) And SplitI(1) = SplitI2(1) Then
                If pMINx > PuntoX(LineaP1(Val(SplitI(2)))) Then pMINx = PuntoX(LineaP1(Val(SplitI(2))))
                If pMINy > PuntoY(LineaP1(Val(SplitI(2)))) Then pMINy = PuntoY(LineaP1(Val(SplitI(2))))
                If pMAXx < PuntoX(LineaP1(Val(SplitI(2)))) Then pMAXx = PuntoX(LineaP1(Val(SplitI(2))))
                If pMAXy < PuntoY(LineaP1(Val(SplitI(2)))) Then pMAXy = PuntoY(LineaP1(Val(SplitI(2))))
                NParticellaP(NumeroParticelleP) = SplitI(0)
            Else
                XParticellaP(NumeroParticelleP) = (pMAXx + pMINx) / 2
                YParticellaP(NumeroParticelleP) = (pMAXy + pMINy) / 2
                NumeroParticelleP = NumeroParticelleP + 1
                pMINx = PuntoX(LineaP1(Val(SplitI(2))))
                pMINy = PuntoY(LineaP1(Val(SplitI(2))))
                pMAXx = pMINx
                pMAXy = pMINy
                NParticellaP(NumeroParticelleP) = SplitI(0)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Resets the counters, texts and picture of the loaded extract unless AzzeraVariabiliSiNo is
    ''' nonzero, and clears the flag either way. BitMap is disposed but still refers to the disposed
    ''' image.
    ''' </summary>
    Sub AzzeraVariabili()
        If AzzeraVariabiliSiNo = 0 Then
            NumeroParticelle = 0
            PuntoNumero = 0
            NumeroFabb = 0
            NumeroLinee = 0
            NumeroLineeTrat = 0
            NumeroMisurate = 0
            NumeroSchemA = 0
            NumeroLineeTrat = 0
            NumeroLineeP = 0
            MancaImmagine = 0
            EMP = ""
            Proposta = ""
            If BitMap Is Nothing Then
            Else
                BitMap.Dispose()
            End If
            MancaImmagine = 0
            Libretto = ""
        End If
        AzzeraVariabiliSiNo = 0
    End Sub

    ''' <summary>
    ''' Rebuilds the arrays from LibrettoSplit.Estratto without checking AzzeraVariabiliSiNo and
    ''' without touching BitMap, MancaImmagine or Libretto.
    ''' </summary>
    Sub AzzeraVariabili2()
        NumeroParticelle = 0
        PuntoNumero = 0
        NumeroFabb = 0
        NumeroLinee = 0
        NumeroLineeTrat = 0
        NumeroMisurate = 0
        NumeroSchemA = 0
        NumeroLineeTrat = 0
        NumeroLineeP = 0
        EMP = ""
        Proposta = ""
        ' ComponiEstratto runs first, so the split reads LibrettoSplit.Estratto as that call
        ' leaves it.
        ComponiEstratto()
        ' The proposal is read as such, as ApriEstratto does, not as more of the extract.
        SeparaProposta(LibrettoSplit.Estratto)

        ' CentroX and CentroY are saved here and put back after the reload, so they keep their
        ' values from before it; so does the scale.
        Dim CXX As Double = CentroX
        Dim CYY As Double = CentroY
        Dim SCC As Double = Scala
        CaricaEstrattoOriginale()
        CentroX = CXX
        CentroY = CYY
        Scala = SCC
    End Sub

    Sub RinumeraPuntiEstratto()
        ' rimumera i punti dell'estratto a partire dall'ultimo numero più uno
        ' questo serve per non avere che alcuni punti dell'estratto siano uguali a punti originali
        Dim i As Long
        Dim VecchioNome As String
        Dim NuovoNome As String
        Dim SplitI
        Dim Temp As String = ""
        Dim Lettera As String
        Dim Estratto As String

        Estratto = EMP
        ' Temp ends as the name with the highest leading number. Val ignores a trailing letter, so
        ' "12S" counts as 12, and a name with no leading number counts as 0.
        For i = 0 To PuntoNumero - 1
            If Val(Temp) < Val(PuntoNome(i)) Then
                Temp = PuntoNome(i)
            End If
        Next
        ' Numbering starts one above that maximum, e.g. 13 after 12S. With no numbered point, Temp
        ' is "" and becomes "1".
        Temp = Trim(Str(Val(Temp) + 1))
        For i = 0 To UBound(SplitEMP) - 1
            If Val(SplitEMP(i)) = 8 Then
                SplitI = Split(SplitEMP(i), "|")
                VecchioNome = SplitI(1)
                ' The last character is kept as a suffix whether or not it is a letter. If 10S
                ' comes up when the counter is 13 it becomes 13S, but a plain 7 met at 14 becomes
                ' 147.
                Lettera = Microsoft.VisualBasic.Right(VecchioNome, 1)
                NuovoNome = "|" & Temp & Lettera & "|"
                ' Every "|name|" occurrence in EMP is replaced, in the point records and in the
                ' lines that refer to them, so the references follow the new names.
                EMP = Replace(EMP, "|" & VecchioNome & "|", NuovoNome)
                Temp = Trim(Str(Val(Temp) + 1))
            End If
        Next
        ' The result is the text before renaming followed by the renamed copy, so EMP ends up
        ' holding both sets of points.
        Estratto = Estratto & EMP
        ' AzzeraVariabili clears EMP, unless the flag says otherwise, and disposes BitMap. EMP and
        ' SplitEMP are then set from the joined text.
        AzzeraVariabili()
        EMP = Estratto
        SplitEMP = Split(EMP, vbCrLf)
    End Sub

    Sub EliminaEstrattoInDocumenti()
        ' Errors are ignored, so a missing file or a failed delete ends without an exception.
        On Error Resume Next
        If Dir(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\OK_GEO\Estratto.EMP") Then
            Kill(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\OK_GEO\Estratto.EMP")
        End If
        If Dir(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\OK_GEO\Estratto.PNG") Then
            Kill(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\OK_GEO\Estratto.PNG")
        End If
    End Sub

    ''' <summary>EMP = Testo up to the proposal marker, Proposta and SplitProposta what follows it
    ''' ("" with no marker).</summary>
    Sub SeparaProposta(Testo As String)
        ' Example: "A6|ESTRATTO DI MAPPA AGGIORNATO|B" gives "A" in EMP and "B" in Proposta; text
        ' after a second marker is dropped. An empty Proposta splits into one empty element, so
        ' loops to UBound - 1 run zero times.
        Dim Parti = Split(Testo, "6|ESTRATTO DI MAPPA AGGIORNATO|")
        EMP = Parti(0)
        Proposta = If(UBound(Parti) > 0, Parti(1), "") : SplitProposta = Split(Proposta, vbCrLf)
    End Sub

    ''' <summary>
    ''' For every raster in PNG(), parses its EMP and passes its points and lines on through
    ''' Rigenerazione, then adds the DXC points and lines and redraws. Each raster's parse
    ''' overwrites the module arrays, so Rigenerazione must run before the next raster is parsed.
    ''' </summary>
    Sub RigeneraTutto()
        'esegue le funzioni di caricamento estratto

        Dim i As Integer
        For i = 0 To RasterTot - 1 Step 1
            ' The proposal is read as such, as ApriEstratto does, not as more of the extract.
            SeparaProposta(PNG(i).EMP)
            CaricaEstrattoOriginale()
            Rigenerazione()
        Next

        ' What follows is not the extract: the points and lines of PuntiELinee.DXC and the later ones.
        PuntiEstratto = PuntoTot : LineeEstratto = LineaTot
        ' estraggo i punti dalla stringa DXC se DXC e' diverso da ""
        If DXC <> "" Then
            Dim SplitDXC = Split(DXC, vbCrLf)
            Dim SecondoSplit
            Dim TipoElemento As String

            ' The loop stops at UBound - 1, so the last line of the text is read only when a line
            ' break follows it.
            For i = 0 To UBound(SplitDXC) - 1
                ' Four commas are appended so that a short line still yields fields 0 to 4. Field
                ' 0 carries the "P|" or "L|" prefix, which Mid(…, 3) strips to leave the point
                ' name.
                SecondoSplit = Split(SplitDXC(i) & ",,,,", ",")
                TipoElemento = Mid(SplitDXC(i), 1, 2)
                Select Case TipoElemento
                    Case "P|"
                        AggiungiPunto(Mid(SecondoSplit(0), 3), Val(SecondoSplit(1)), Val(SecondoSplit(2)), Val(SecondoSplit(3)), SecondoSplit(4), "ESTRATTO_**", "ESTRATTO_**")
                    Case "L|"
                        AggiungiLinea(Val(SecondoSplit(1)), Val(SecondoSplit(2)), Val(SecondoSplit(3)), Val(SecondoSplit(4)), Val(SecondoSplit(5)), Val(SecondoSplit(6)), SecondoSplit(7))
                End Select
            Next
        End If

        Ridisegna.Ridisegna2()

    End Sub


    ''' <summary>
    ''' Emits the parsed extract: first each point on a layer chosen by the last character of its
    ''' name, then, when EstrattoSiNo is 1, the label points and the segments. Heights are 0,
    ''' because QuotaRiferimento is never assigned.
    ''' </summary>
    Sub Rigenerazione()

        ' estraggo i punti
        Dim QuotaRiferimento As Double
        Dim TipoPunto As String
        Const DescrizionePunto As String = ""
        Dim i As Long

        For i = 0 To PuntoNumero - 1

            TipoPunto = Microsoft.VisualBasic.Right(PuntoNome(i), 1)
            ' Example: "12S" goes to ESTRATTO_SS, "PF3" to ESTRATTO_PF and "15" to RILIEVO_**. The
            ' suffix test comes first, so "PF3S" lands on ESTRATTO_SS.
            Select Case TipoPunto
                Case "S"
                    AggiungiPunto(PuntoNome(i), PuntoX(i), PuntoY(i), QuotaRiferimento, DescrizionePunto, "ESTRATTO_SS", "ESTRATTO_SS")
                Case "T"
                    AggiungiPunto(PuntoNome(i), PuntoX(i), PuntoY(i), QuotaRiferimento, DescrizionePunto, "ESTRATTO_TT", "ESTRATTO_TT")
                Case "%"
                    AggiungiPunto(PuntoNome(i), PuntoX(i), PuntoY(i), QuotaRiferimento, DescrizionePunto, "ESTRATTO_%%", "ESTRATTO_%%")
                Case "L"
                    AggiungiPunto(PuntoNome(i), PuntoX(i), PuntoY(i), QuotaRiferimento, DescrizionePunto, "ESTRATTO_LL", "ESTRATTO_LL")
                Case "#"
                    AggiungiPunto(PuntoNome(i), PuntoX(i), PuntoY(i), QuotaRiferimento, DescrizionePunto, "ESTRATTO_##", "ESTRATTO_##")
                Case "@"
                    AggiungiPunto(PuntoNome(i), PuntoX(i), PuntoY(i), QuotaRiferimento, DescrizionePunto, "ESTRATTO_@@", "ESTRATTO_@@")
                Case "*"
                    AggiungiPunto(PuntoNome(i), PuntoX(i), PuntoY(i), QuotaRiferimento, DescrizionePunto, "ESTRATTO_**", "ESTRATTO_**")
                Case Else
                    If Microsoft.VisualBasic.Left(PuntoNome(i), 2) = "PF" Then
                        AggiungiPunto(PuntoNome(i), PuntoX(i), PuntoY(i), QuotaRiferimento, DescrizionePunto, "ESTRATTO_PF", "ESTRATTO_PF")
                    Else
                        AggiungiPunto(PuntoNome(i), PuntoX(i), PuntoY(i), QuotaRiferimento, DescrizionePunto, "RILIEVO_**", "RILIEVO_**")
                    End If
            End Select
        Next

        If EstrattoSiNo = 1 Then

            ' NParticella holds the parcel labels and then the building labels; a "+" in a label
            ' picks the building layer.
            For i = 0 To NumeroParticelle - 1
                If InStr(NParticella(i), "+") > 0 Then
                    AggiungiPunto(NParticella(i), XParticella(i), YParticella(i), QuotaRiferimento, DescrizionePunto, "ESTRATTO_FF", "ESTRATTO_FF")
                Else
                    AggiungiPunto(NParticella(i), XParticella(i), YParticella(i), QuotaRiferimento, DescrizionePunto, "ESTRATTO_PP", "ESTRATTO_PP")
                End If
            Next

            If MisurateSiNo = 1 Then
                For i = 0 To NumeroMisurate - 1
                    AggiungiLinea(PuntoX(Misurate1(i)), PuntoY(Misurate1(i)), QuotaRiferimento, PuntoX(Misurate2(i)), PuntoY(Misurate2(i)), QuotaRiferimento, "ESTRATTO_MI")
                Next
                For i = 0 To NumeroSchemA - 1
                    AggiungiLinea(PuntoX(Schema1(i)), PuntoY(Schema1(i)), QuotaRiferimento, PuntoX(Schema2(i)), PuntoY(Schema2(i)), QuotaRiferimento, "ESTRATTO_SC")
                Next
            End If

            For i = 0 To NumeroFabb - 1
                AggiungiLinea(PuntoX(LineaFabb1(i)), PuntoY(LineaFabb1(i)), QuotaRiferimento, PuntoX(LineaFabb2(i)), PuntoY(LineaFabb2(i)), QuotaRiferimento, "ESTRATTO_FA")
            Next

            For i = 0 To NumeroLinee - 1
                AggiungiLinea(PuntoX(Linea1(i)), PuntoY(Linea1(i)), QuotaRiferimento, PuntoX(Linea2(i)), PuntoY(Linea2(i)), QuotaRiferimento, "ESTRATTO_PA")
            Next

            For i = 0 To NumeroLineeTrat - 1
                AggiungiLinea(PuntoX(LineaTrat1(i)), PuntoY(LineaTrat1(i)), QuotaRiferimento, PuntoX(LineaTrat2(i)), PuntoY(LineaTrat2(i)), QuotaRiferimento, "ESTRATTO_NT")
            Next

        End If

    End Sub


    ''' <summary>
    ''' Writes LibrettoSplit.Estratto back to the EMP of the opened file (the one beside it when a
    ''' map was opened), only when SalvaModificheEstrattoSiNo is set and the user says yes. With
    ''' ASCII encoding, any character outside ASCII is written as "?".
    ''' </summary>
    Sub SalvaModificheEstratto()
        If SalvaModificheEstrattoSiNo = 0 Then Exit Sub
        If MsgBox("Salvare le modifiche all'Estratto?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            My.Computer.FileSystem.WriteAllText(System.IO.Path.ChangeExtension(NomeEstratto, "EMP"), LibrettoSplit.Estratto, False, System.Text.Encoding.ASCII)
            MsgBox("Salvato " & vbCrLf & vbCrLf & System.IO.Path.ChangeExtension(NomeEstratto, "EMP"))
            ' The flag is cleared only after a save, so answering No leaves it set and the
            ' question comes back on the next call.
            SalvaModificheEstrattoSiNo = 0
        End If
    End Sub
    ''' <summary>
    ''' Lets the user pick several maps and passes their paths to ImportaLista, one per line. Each
    ''' path ends with a line break, which ImportaLista counts on when it stops at UBound - 1.
    ''' </summary>
    Sub CaricaEstratti()
        Dim listafile As String
        Dim i As Integer
        Dim openFileDialog1 As New OpenFileDialog
        Dim Vector

        MappaSino = 1
        openFileDialog1.Filter = "Mappe (*.PNG *.TIF *.JPG *.PDF)|*.PNG;*.TIF;*.JPG;*.PDF"
        openFileDialog1.Multiselect = True
        openFileDialog1.RestoreDirectory = False
        If openFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Vector = openFileDialog1.FileNames.ToArray()
            For i = 0 To UBound(Vector)
                listafile = listafile & Vector(i) & vbCrLf
            Next
            ImportaLista(listafile)
        End If
    End Sub

    ''' <summary>
    ''' Copies each listed file, with its sidecar text, into CartellaLavoro, then rebuilds
    ''' everything from that folder through CaricaCartellaLavoro. That call refills PNG() from index
    ''' 0, so what the cases below store in PNG() is replaced; only the files written here carry
    ''' over.
    ''' </summary>
    Sub ImportaLista(ByRef TempListaFile As String)
        ' prende un estratto qualunque TIF, PNG, PDF etc e lo aggancia a OK_Geo

        Dim TempoNomeEstratto As String
        Dim Destinazione As String
        Dim DestinazioneJgw As String
        Dim TempEMP As String
        Dim TipoDiFile As String
        Dim a As Integer

        Form5.Show()

        RasterTot = 0
        Dim Vector = Split(TempListaFile, vbCrLf)

        ' CreateDirectory does nothing when the folder already exists.
        Directory.CreateDirectory(CartellaLavoro)

        For i As Integer = 0 To UBound(Vector) - 1
            ' The extension is compared in upper case, so .png and .PNG are treated alike.
            Select Case System.IO.Path.GetExtension(UCase(Vector(i)))
                Case ".PDF"
                    TempoNomeEstratto = Vector(i)
                    MsgBox(TempoNomeEstratto)
                    If Not System.IO.File.Exists(Application.StartupPath & "\OK_OGM.exe") Then MsgBox("Il modulo OK_OGM.exe non è installato!", MsgBoxStyle.Exclamation) : Continue For
                    ' Waits for the external module to finish, then picks up the pages it wrote
                    ' beside the PDF. Pages with no EMP beside them are skipped.
                    Dim myProcess As Process = Process.Start(Application.StartupPath & "\OK_OGM.exe", TempoNomeEstratto)
                    myProcess.WaitForExit()
                    For a = 1 To 99
                        ' Format(a, "00") gives two digits, so page 3 is looked for as
                        ' name_(03).PNG.
                        Destinazione = System.IO.Path.GetDirectoryName(TempoNomeEstratto) & "\" & System.IO.Path.GetFileNameWithoutExtension(TempoNomeEstratto) & "_(" & Format(a, "00") & ").PNG"
                        If Dir(System.IO.Path.ChangeExtension(Destinazione, "EMP")) <> "" Then
                            FileCopy(System.IO.Path.ChangeExtension(Destinazione, "EMP"), CartellaLavoro & "\" & System.IO.Path.GetFileNameWithoutExtension(Destinazione) & ".EMP")
                            FileCopy(Destinazione, CartellaLavoro & "\" & System.IO.Path.GetFileNameWithoutExtension(Destinazione) & ".PNG")
                        End If
                    Next
                    System.IO.Directory.Delete("c:\docs", True)

                Case ".PNG"
                    ' The picture passes through the clipboard inside Using, so the file is
                    ' released as soon as it has been copied.
                    Using Copia As Image = System.Drawing.Image.FromFile(System.IO.Path.GetFullPath(Vector(i)))
                        Clipboard.SetImage(Copia)
                    End Using
                    ' With an EMP beside the PNG, both files are copied unchanged.
                    If Dir(System.IO.Path.ChangeExtension(Vector(i), "EMP")) <> "" Then
                        FileCopy(System.IO.Path.ChangeExtension(Vector(i), "EMP"), CartellaLavoro & "\" & System.IO.Path.GetFileNameWithoutExtension(Vector(i)) & ".EMP")
                        FileCopy(System.IO.Path.ChangeExtension(Vector(i), "PNG"), CartellaLavoro & "\" & System.IO.Path.GetFileNameWithoutExtension(Vector(i)) & ".PNG")
                    Else
                        ' A PNG with no EMP gets one built from the corner and scale that DecoMappa
                        ' reads from the picture (Mono's clipboard does not give it back), written
                        ' next to the source PNG; both are then copied into the working folder.
                        PNG(RasterTot).PNGImmagine = System.Drawing.Image.FromFile(System.IO.Path.GetFullPath(Vector(i)))
                        DecoMappa.ScalaAutomatica(PNG(RasterTot).PNGImmagine)
                        PNG(RasterTot).PNGNome = Vector(i)
                        PNG(RasterTot).YPNG = DecoMappa.INORD
                        PNG(RasterTot).XPNG = DecoMappa.IEST
                        PNG(RasterTot).ScalaPNG = DecoMappa.ScalaMappa
                        ' The sidecar holds a header line and an INQUADRAMENTO line with INORD,
                        ' IEST and ScalaMappa in that order. CaricaCartellaLavoro reads fields 2,
                        ' 3 and 4 of its last line as YPNG, XPNG and ScalaPNG. The format keeps
                        ' three decimals, e.g. 4987654.3216 becomes 4987654.322.
                        TempEMP = "0|AUTOALLESTITO|0|0|0|0|0|0|0|0|" & vbCrLf & "6|INQUADRAMENTO|" & Format(DecoMappa.INORD, "############0.000") & "|" & Format(DecoMappa.IEST, "############0.000") & "|" & Format(DecoMappa.ScalaMappa, "############0.000") & "|0|0|0|" & vbCrLf
                        ' Where the decimal separator is a comma, Format writes 4987654,322. The
                        ' replacement turns it into a dot so that Val can read the value back on
                        ' load.
                        TempEMP = Replace(TempEMP, ",", ".")
                        PNG(RasterTot).EMP = TempEMP
                        My.Computer.FileSystem.WriteAllText(System.IO.Path.ChangeExtension(Vector(i), "EMP"), TempEMP, False, System.Text.Encoding.ASCII)
                        FileCopy(System.IO.Path.ChangeExtension(Vector(i), "EMP"), CartellaLavoro & "\" & System.IO.Path.GetFileNameWithoutExtension(Vector(i)) & ".EMP")
                        FileCopy(Vector(i), CartellaLavoro & "\" & System.IO.Path.GetFileNameWithoutExtension(Vector(i)) & ".PNG")
                        RasterTot = RasterTot + 1
                    End If

                Case ".TIF"
                    FileCopy(System.IO.Path.ChangeExtension(Vector(i), "TIF"), CartellaLavoro & "\" & System.IO.Path.GetFileNameWithoutExtension(Vector(i)) & ".TIF")

                    ' TIF and JPG get a sidecar with origin 0, 0 and scale 1, named .EMF for TIF
                    ' and .EMG for JPG, which are the names CaricaCartellaLavoro looks for.
                    TempEMP = "0|AUTOALLESTITO|0|0|0|0|0|0|0|0|" & vbCrLf & "6|INQUADRAMENTO|0|0|1||0|0|0|" & vbCrLf
                    PNG(RasterTot).EMP = TempEMP
                    My.Computer.FileSystem.WriteAllText(CartellaLavoro & "\" & System.IO.Path.GetFileNameWithoutExtension(Vector(i)) & ".EMF", TempEMP, False, System.Text.Encoding.ASCII)

                    RasterTot = RasterTot + 1

                Case ".JPG"
                    FileCopy(System.IO.Path.ChangeExtension(Vector(i), "JPG"), CartellaLavoro & "\" & System.IO.Path.GetFileNameWithoutExtension(Vector(i)) & ".JPG")
                    TempEMP = "0|AUTOALLESTITO|0|0|0|0|0|0|0|0|" & vbCrLf & "6|INQUADRAMENTO|0|0|1||0|0|0|" & vbCrLf
                    PNG(RasterTot).EMP = TempEMP
                    My.Computer.FileSystem.WriteAllText(CartellaLavoro & "\" & System.IO.Path.GetFileNameWithoutExtension(Vector(i)) & ".EMG", TempEMP, False, System.Text.Encoding.ASCII)

                    RasterTot = RasterTot + 1

            End Select

        Next

        CaricaCartellaLavoro()
        Zoom_Tutto()

        Form5.Dispose()

    End Sub

    ''' <summary>
    ''' Rebuilds PNG() and DXC from the working folder and then calls RigeneraTutto. PNGs are loaded
    ''' first and JPG and TIF files after, so slot order follows that grouping.
    ''' </summary>
    Sub CaricaCartellaLavoro()
        Dim rr As String
        Dim Vector
        Dim r
        Dim FileRasterSC As String
        Dim TempEMP As String

        RasterTot = 0
        PuntoTot = 0
        LineaTot = 0
        DXC = ""

        ' Every PNG, the _SC ones included, must have its EMP beside it, because the text is read
        ' before the _SC test. EliminaCartiglioGrafica writes that _SC copy.
        For Each FileRaster As String In My.Computer.FileSystem.GetFiles(
      CartellaLavoro,
    FileIO.SearchOption.SearchTopLevelOnly, "*.PNG")

            TempEMP = My.Computer.FileSystem.ReadAllText(System.IO.Path.ChangeExtension(FileRaster, "EMP"))


            '. il PNG deve arrivare fino a qui e non locale
            If InStr(UCase(FileRaster), "_SC.PNG") > 0 Then
            Else
                Vector = Split(TempEMP, vbCrLf)
                ' Placement comes from the last line; e.g.
                ' "6|INQUADRAMENTO|5000.5|1200.25|2|0|0|0|" gives YPNG 5000.5, XPNG 1200.25 and
                ' ScalaPNG 2.
                r = Split(Vector(UBound(Vector) - 1), "|")

                ' aggiunta ridimensiona
                PNG(RasterTot).PNGNome = FileRaster
                PNG(RasterTot).YPNG = Val(r(2))
                PNG(RasterTot).XPNG = Val(r(3))
                ' Image.FromFile keeps the file open while the image is alive, so these files
                ' cannot be deleted or replaced meanwhile; the image the slot held is released.
                If PNG(RasterTot).PNGImmagine IsNot Nothing Then PNG(RasterTot).PNGImmagine.Dispose()
                PNG(RasterTot).PNGImmagine = Image.FromFile(FileRaster)
                PNG(RasterTot).ScalaPNG = Val(r(4))

                ' Base and Altezza keep the picture size in pixels.
                PNG(RasterTot).Base = PNG(RasterTot).PNGImmagine.Width
                PNG(RasterTot).Altezza = PNG(RasterTot).PNGImmagine.Height
                PNG(RasterTot).EMP = TempEMP

                FileRasterSC = System.IO.Path.GetDirectoryName(FileRaster) & "\" & System.IO.Path.GetFileNameWithoutExtension(FileRaster) & "_SC.PNG"
                If Dir(FileRasterSC) <> "" Then
                    If PNG(RasterTot).PNGImmagineSC IsNot Nothing Then PNG(RasterTot).PNGImmagineSC.Dispose()
                    PNG(RasterTot).PNGImmagineSC = Image.FromFile(FileRasterSC)
                End If
                RasterTot = RasterTot + 1
            End If
        Next


        ' finestra in salita ..
        For Each FileRaster As String In My.Computer.FileSystem.GetFiles(
      CartellaLavoro,
    FileIO.SearchOption.SearchTopLevelOnly, "*.JPG", "*.TIF")

            ' A TIF reads its .EMF sidecar and any other file its .EMG sidecar, as ImportaLista
            ' wrote them.
            TempEMP = My.Computer.FileSystem.ReadAllText(System.IO.Path.ChangeExtension(FileRaster, If(UCase(System.IO.Path.GetExtension(FileRaster)) = ".TIF", "EMF", "EMG")))

            Vector = Split(TempEMP, vbCrLf)
            r = Split(Vector(UBound(Vector) - 1), "|")

            ' *** aggiunta ridimensiona
            PNG(RasterTot).PNGNome = FileRaster
            PNG(RasterTot).YPNG = Val(r(2))
            PNG(RasterTot).XPNG = Val(r(3))

            ' This clipboard copy is cleared after the loop.
            Using Copia As Image = System.Drawing.Image.FromFile(FileRaster)
                Clipboard.SetImage(Copia)
            End Using

            If PNG(RasterTot).PNGImmagine IsNot Nothing Then PNG(RasterTot).PNGImmagine.Dispose()
            PNG(RasterTot).PNGImmagine = System.Drawing.Image.FromFile(FileRaster)
            PNG(RasterTot).Base = PNG(RasterTot).PNGImmagine.Width
            PNG(RasterTot).Altezza = PNG(RasterTot).PNGImmagine.Height

            PNG(RasterTot).ScalaPNG = Val(r(4))
            PNG(RasterTot).EMP = TempEMP
            RasterTot = RasterTot + 1
        Next
        Clipboard.Clear()
        DXC = ""
        ' PuntiELinee.DXC is optional; without it, DXC stays empty and RigeneraTutto adds nothing
        ' after the rasters.
        If Dir(CartellaLavoro & "\PuntiELinee.DXC") <> "" Then
            DXC = My.Computer.FileSystem.ReadAllText(CartellaLavoro & "\PuntiELinee.DXC")
        End If

        RigeneraTutto()
    End Sub

    ''' <summary>
    ''' Saves the working folder under a TGF name chosen by the user. An existing file is first
    ''' copied to .TGK beside it, the folder is zipped in ZIPUNZIP, and the zip is copied to the
    ''' chosen name. ContinuaSiNo is 1 after a save and -1 after a cancel.
    ''' </summary>
    Sub SalvaConNome()

        Dim saveFileDialog1 As New SaveFileDialog
        saveFileDialog1.Filter = "Team Geo File (*.TGF)|*.TGF"
        saveFileDialog1.FilterIndex = 1
        saveFileDialog1.RestoreDirectory = False
        Dim percorso As String
        If saveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            percorso = saveFileDialog1.FileName
            If Dir(percorso) <> "" Then
                FileCopy(percorso, System.IO.Path.ChangeExtension(percorso, "TGK"))
            End If
            FileRemoto = CartellaLavoro
            ' ZipFile.CreateFromDirectory fails when its target file already exists, so ZIPUNZIP
            ' is emptied first.
            If Dir(CartellaOK_Geo & "\ZIPUNZIP\*.*") <> "" Then
                Kill(CartellaOK_Geo & "\ZIPUNZIP\*.*")
            End If
            FileLocale = CartellaOK_Geo & "\ZIPUNZIP\" & System.IO.Path.GetFileNameWithoutExtension(percorso) & ".ZIP"
            ' With includeBaseDirectory set to True the archive stores the folder itself.
            ' ApriLavoroEsistente expects this when it takes the first entry of ZIPUNZIP as the
            ' folder to copy.
            System.IO.Compression.ZipFile.CreateFromDirectory(CartellaLavoro, FileLocale, System.IO.Compression.CompressionLevel.Optimal, True)
            NomeDelFile = percorso
            FileCopy(FileLocale, percorso)
            AggiungiaRiapri(percorso)
            ContinuaSiNo = 1
        Else
            ContinuaSiNo = -1
        End If
    End Sub

    ''' <summary>
    ''' Works like SalvaConNome without the dialog, writing beside NomeDelFile with its extension
    ''' changed to TGF. The target folder is created when it does not exist.
    ''' </summary>
    Sub SalvaDiretto()

        Dim percorso As String
        percorso = System.IO.Path.ChangeExtension(NomeDelFile, "TGF")

        If Dir(CartellaOK_Geo & "\ZIPUNZIP\*.*") <> "" Then
            Kill(CartellaOK_Geo & "\ZIPUNZIP\*.*")
        End If

        If Dir(percorso) <> "" Then
            FileCopy(percorso, System.IO.Path.ChangeExtension(percorso, "TGK"))
        End If
        FileLocale = CartellaOK_Geo & "\ZIPUNZIP\" & System.IO.Path.GetFileNameWithoutExtension(percorso) & ".ZIP"

        System.IO.Compression.ZipFile.CreateFromDirectory(CartellaLavoro, FileLocale, System.IO.Compression.CompressionLevel.Optimal, True)
        Directory.CreateDirectory(System.IO.Path.GetDirectoryName(percorso))
        FileCopy(FileLocale, percorso)
        ContinuaSiNo = 1
        AggiungiaRiapri(percorso)
    End Sub

    ''' <summary>
    ''' Opens the TGF named in NomeDelFile: extracts it, copies its folder into a new folder under
    ''' LavoriAperti named from NumeroUnico, records the source path there in NomeDelFile.TXT, and
    ''' loads the folder.
    ''' </summary>
    Sub ApriLavoroEsistente()

        ' crea le cartelle support internamente'
        Directory.CreateDirectory(CartellaOK_Geo & "\LavoriAperti")
        ' ZIPUNZIP is created and then deleted with its contents, which leaves no old files;
        ' ExtractToDirectory creates it again.
        Directory.CreateDirectory(CartellaOK_Geo & "\ZIPUNZIP")
        If System.IO.Directory.Exists(CartellaOK_Geo & "\ZIPUNZIP") Then
            Directory.Delete(CartellaOK_Geo & "\ZIPUNZIP", True)
        End If
        NumeroUnivoco()
        ' CartellaLavoro is built from NumeroUnico after NumeroUnivoco has run.
        CartellaLavoro = CartellaOK_Geo & "\LavoriAperti\" & NumeroUnico

        FileLocale = CartellaOK_Geo & "\temp\" & System.IO.Path.GetFileNameWithoutExtension(NomeDelFile) & ".ZIP"
        FileCopy(NomeDelFile, FileLocale)

        System.IO.Compression.ZipFile.ExtractToDirectory(FileLocale, CartellaOK_Geo & "\ZIPUNZIP")
        ' The archive holds a single top folder, as SalvaConNome and SalvaDiretto write it, and
        ' that folder is the first entry Dir finds.
        FileRemoto = CartellaOK_Geo & "\ZIPUNZIP\" & Dir(CartellaOK_Geo & "\ZIPUNZIP\*.*", vbDirectory)

        ' Overwrite is on, so files already in the new folder are replaced.
        My.Computer.FileSystem.CopyDirectory(FileRemoto, CartellaLavoro, True)
        My.Computer.FileSystem.WriteAllText(CartellaLavoro & "\NomeDelFile.TXT", NomeDelFile, False, System.Text.Encoding.ASCII)

        CaricaCartellaLavoro()


    End Sub
    ''==== varie
    Sub RendiTrasparente()

        ' Replaces DecoMappa.Immagine with a copy of the whole picture at 1 bit per pixel.
        Dim rec As New Rectangle(0, 0, DecoMappa.Immagine.Width, DecoMappa.Immagine.Height)
        Dim b As Bitmap = DecoMappa.Immagine.Clone(rec, System.Drawing.Imaging.PixelFormat.Format1bppIndexed)
        DecoMappa.Immagine = b

    End Sub
    ''' <summary>
    ''' Cuts the border off DecoMappa.Immagine: converts it to 1 bit per pixel and lets
    ''' CaricaCartiglio run before the corner values are read. It then copies only the inner
    ''' rectangle onto a blank picture of the same size, reads that back through the clipboard and
    ''' converts it again.
    ''' </summary>
    Sub EliminareCartiglio()
        Dim rec As New Rectangle(0, 0, DecoMappa.Immagine.Width, DecoMappa.Immagine.Height)
        Dim bb As Bitmap = DecoMappa.Immagine.Clone(rec, System.Drawing.Imaging.PixelFormat.Format1bppIndexed)
        DecoMappa.Immagine = bb
        CaricaCartiglio()

        Dim P2 As Integer = 500

        Dim PossXPunto1 As Integer
        Dim PossYPunto1 As Integer
        Dim PossXPunto2 As Integer
        Dim PossYPunto2 As Integer

        ' When CorX1 is over 200, a fixed 500-pixel margin is cut on every side, so a picture 4000
        ' wide keeps 3000. Otherwise each margin is the corner value plus 7 plus PuntiCartiglio;
        ' e.g. CorX1 40 and PuntiCartiglio 10 give 57.
        If DecoMappa.CorX1 > 200 Then
            PossXPunto1 = P2
            PossXPunto2 = P2
            PossYPunto1 = P2
            PossYPunto2 = P2
        Else
            PossXPunto1 = DecoMappa.CorX1 + 7 + PuntiCartiglio
            PossYPunto1 = DecoMappa.CorY1 + 7 + PuntiCartiglio
            PossXPunto2 = DecoMappa.CorX2 + 7 + PuntiCartiglio
            PossYPunto2 = DecoMappa.CorY2 + 7 + PuntiCartiglio
        End If


        Dim img As New Bitmap(DecoMappa.LarghezzaImmagine, DecoMappa.AltezzaImmagine)
        Dim gr As Graphics = Graphics.FromImage(img)
        ' la parte non interessata vada a fare in fondo alla fiera
        gr.InterpolationMode = Drawing2D.InterpolationMode.Default
        ' Source and target rectangles are the same, so the map keeps its position and only the
        ' border is cut away. E.g. a picture 4000 wide with margins 100 and 150 keeps 3750 pixels across.
        gr.DrawImage(bb, New Rectangle(PossXPunto1, PossYPunto1, DecoMappa.LarghezzaImmagine - (PossXPunto1 + PossXPunto2), DecoMappa.AltezzaImmagine - (PossYPunto1 + PossYPunto2)), New Rectangle(PossXPunto1, PossYPunto1, DecoMappa.LarghezzaImmagine - (PossXPunto1 + PossXPunto2), DecoMappa.AltezzaImmagine - (PossYPunto1 + PossYPunto2)), GraphicsUnit.Pixel)
        gr.Dispose()
        System.Windows.Forms.Clipboard.SetImage(img)
        DecoMappa.Immagine = System.Windows.Forms.Clipboard.GetImage()
        RendiTrasparente()

    End Sub
    Sub SalvaDaMemoriaADisco()

    End Sub

    ''' <summary>
    ''' Builds RigaMappe from the last line of an EMP text; e.g. a last line of
    ''' "6|INQUADRAMENTO|5000|1200|2|0|0|0|" gives "6|INQUADRAMENTO|5000|1200|2|". The text must end
    ''' with a line break for UBound - 1 to be that line.
    ''' </summary>
    Sub ComponiRigaMappeTXT(ByVal TempEMP As String)

        Dim Vector = Split(TempEMP, vbCrLf)
        Dim r() As String = Split(Vector(UBound(Vector) - 1), "|")
        RigaMappe = "6|INQUADRAMENTO|" & r(2) & "|" & r(3) & "|" & r(4) & "|"

    End Sub

    ' ''<Ritaglio Grafica del Cartoglio">
    Sub EliminaCartiglioGrafica()

        ' Asks for an extra margin, then handles each raster not named _SC. For each, it writes a
        ' border-cropped 1-bit copy beside the file as name_SC.PNG with a matching _SC.EMP and
        ' keeps the copy in PNGImmagineSC. Afterwards it switches the display flags and redraws.
        Dim P2 As Integer
        Dim i As Integer
        Dim PossXPunto1 As Integer
        Dim PossYPunto1 As Integer
        Dim PossXPunto2 As Integer
        Dim PossYPunto2 As Integer
        Dim PP2 As String = InputBox("Indica i pixel di contorno da eliminare: ", "Elimina Cartoglio", "0")
        ' Cancel returns an empty string and stops here; the default of 0 adds no extra margin.
        If PP2 = "" Then Exit Sub
        PuntiCartiglio = Val(Int(PP2))
        Form1.Label2.Visible = True : Form1.Refresh()

        For i = 0 To RasterTot - 1
            FileRemoto = PNG(i).PNGNome
            Dim TempComando As String = System.IO.Path.GetFileNameWithoutExtension(PNG(i).PNGNome)
            Select Case Microsoft.VisualBasic.Right(TempComando, 3)
                Case "_SC"
                Case Else
                    ' The Bitmap built from the file is disposed right after the clone, so only
                    ' the 1-bit copy stays in use.
                    Dim bitmap1 As Bitmap = New Bitmap(FileRemoto)
                    Dim bigbound As New Rectangle(0, 0, bitmap1.Width, bitmap1.Height)
                    Dim b As Bitmap = bitmap1.Clone(bigbound, System.Drawing.Imaging.PixelFormat.Format1bppIndexed)
                    bitmap1.Dispose()
                    DecoMappa.Immagine = b
                    CaricaCartiglio()

                    ' The margins follow the second case of EliminareCartiglio: corner value plus
                    ' 7 plus PuntiCartiglio. There is no fixed-margin case here.
                    PossXPunto1 = DecoMappa.CorX1 + 7 + PuntiCartiglio
                    PossYPunto1 = DecoMappa.CorY1 + 7 + PuntiCartiglio
                    PossXPunto2 = DecoMappa.CorX2 + 7 + PuntiCartiglio
                    PossYPunto2 = DecoMappa.CorY2 + 7 + PuntiCartiglio

                    Dim img As New Bitmap(DecoMappa.LarghezzaImmagine, DecoMappa.AltezzaImmagine)
                    Dim gr As Graphics = Graphics.FromImage(img)
                    gr.InterpolationMode = Drawing2D.InterpolationMode.Default
                    gr.DrawImage(b, New Rectangle(PossXPunto1, PossYPunto1, DecoMappa.LarghezzaImmagine - (PossXPunto1 + PossXPunto2), DecoMappa.AltezzaImmagine - (PossYPunto1 + PossYPunto2)), New Rectangle(PossXPunto1, PossYPunto1, DecoMappa.LarghezzaImmagine - (PossXPunto1 + PossXPunto2), DecoMappa.AltezzaImmagine - (PossYPunto1 + PossYPunto2)), GraphicsUnit.Pixel)
                    gr.Dispose()
                    System.Windows.Forms.Clipboard.SetImage(img)

                    ' salvataggio 
                    Dim bb As Bitmap = New Bitmap(img)
                    Dim bigbound2 As New Rectangle(0, 0, DecoMappa.LarghezzaImmagine, DecoMappa.AltezzaImmagine)
                    Dim b2 As Bitmap = bb.Clone(bigbound2, System.Drawing.Imaging.PixelFormat.Format1bppIndexed)
                    bb.Dispose()
                    b = b2


                    FileLocale = System.IO.Path.GetDirectoryName(PNG(i).PNGNome) & "\" & System.IO.Path.GetFileNameWithoutExtension(PNG(i).PNGNome) & "_SC.PNG"
                    DecoMappa.NomePNG = FileLocale
                    b.Save(System.IO.Path.GetFullPath(FileLocale))
                    ' The _SC.EMP is a copy of the raster's own EMP, so the cropped picture gets
                    ' the same placement.
                    FileCopy(System.IO.Path.ChangeExtension(PNG(i).PNGNome, "EMP"), System.IO.Path.GetDirectoryName(PNG(i).PNGNome) & "\" & System.IO.Path.GetFileNameWithoutExtension(PNG(i).PNGNome) & "_SC.EMP")
                    PNG(i).PNGImmagineSC = b

            End Select
        Next
        Form1.Label2.Visible = False : Form1.Refresh()
        MappaSino = -1
        MappaSinoSC = 1
        Ridisegna.Ridisegna2()
    End Sub
    '<EliminaCartiglioGrafica


    Sub ColoraMappa()
        Dim ColoreNuovoSet = System.Drawing.Color.FromName("Red")
        ' Paints red every pixel of the first raster whose colour differs from the pixel at (1,
        ' 1). bitmap1 is the same object as PNG(0).PNGImmagine, so the change lands there
        ' directly. It makes one GetPixel call per pixel, so a 2000 × 3000 map takes six million
        ' calls.
        Dim bitmap1 As Bitmap = PNG(0).PNGImmagine
        Dim ColoreSELMappa As System.Drawing.Color = bitmap1.GetPixel(1, 1)
        MsgBox(ColoreSELMappa.ToString)
        Dim ColoreEsistente As System.Drawing.Color
        For i As Integer = 0 To bitmap1.Width - 1
            For j As Integer = 0 To bitmap1.Height - 1
                ColoreEsistente = bitmap1.GetPixel(i, j)
                If ColoreEsistente <> ColoreSELMappa Then
                    bitmap1.SetPixel(i, j, System.Drawing.Color.Red)
                End If
            Next
        Next
        PNG(0).PNGImmagine = bitmap1

    End Sub

End Module
