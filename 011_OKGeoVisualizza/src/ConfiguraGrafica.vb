' Holds the shared pens, brushes and fonts, plus the view and editing state of the map viewer and
' the procedures that act on them. The view is set by CentroX/CentroY, the world coordinates of
' the picture box's top-left corner, and by Scala in pixels per world unit; the zoom, pan and fit
' procedures change these and then repaint through Ridisegna2. Map clicks arrive in
' IncrocioXX/IncrocioYY, where TrovaPunto, NuovoPunto and IlPiuVicinoPunto snap them to an
' existing point within Intorno/2 or create a new one. IlPiuVicinoPunto builds a contour in
' AnteprimaContorno and CalcolaPosizioneNomeParticella turns it into a label, edges and a type-7
' record. SalvaModifiche merges the pending records into the extract and writes it to disk.
Imports System.IO.Compression
Imports System.Drawing.Drawing2D
Module ConfiguraGrafica
    ''' <summary>
    ''' The pens, fonts and brushes below are created once, when the module is first used, and are
    ''' shared by the drawing code; nothing here disposes them.
    ''' </summary>
    Public PennaLinea As New Pen(Color.Black, 1.0F)
    Public PennaDemolizioni As New Pen(Color.MediumBlue)
    Public PennaProposta As New Pen(Color.DarkTurquoise, 3.0F)
    Public PennaParticelle As New Pen(Color.Green, 2.0F)
    Public PennaFabbricati As New Pen(Color.Magenta, 4.0F)
    Public PennaMisurate As New Pen(Color.DarkBlue, 1.0F)
    Public PennasCHEMA As New Pen(Color.Red, 1.0F)
    Public PennaInfoArea As New Pen(Color.Crimson, 2.0F)
    Public PennaSelezionePixel As New Pen(Color.Green, 4.0F)
    Public PennaMosaico As New Pen(Color.Orange, 1.0F)
    Public TipoRasterselezionato As New Pen(Color.Red, 3.0F)
    Public ContorniProvvisori As New Pen(Color.Tomato, 2.0F)
    Public ContornoVirtuale As New Pen(Color.Tomato, 1.0F)


    Public drawFont As New System.Drawing.Font("Calibri", 12, FontStyle.Regular)
    Public drawFont1 As New System.Drawing.Font("Calibri", 14, FontStyle.Regular)
    Public drawFont2 As New System.Drawing.Font("Calibri", 13, FontStyle.Regular)
    Public AltezzaFont As Single
    Public NomeDelFileEstratto As String
    Public PlanimetriaSiNo As Integer
    Public ScalaInTesto As String

    ''' <summary>
    ''' The visible world rectangle, filled by DimensioneShermo: X1/Y2 is the top-left corner and
    ''' X2/Y1 the bottom-right, with Y growing upward.
    ''' </summary>
    Public SchermoX1, SchermoY1, SchermoX2, SchermoY2 As Double
    Public Mappe_TXT As String
    Public TempScalaDXF As String
    Public InquadramentoX, InquadramentoY, InquadramentoScala As Double
    ''' <summary>
    ''' World coordinates of the last map click, read by TrovaPunto, NuovoPunto and
    ''' IlPiuVicinoPunto.
    ''' </summary>
    Public IncrocioXX, IncrocioYY, IncrocioZZ As Double
    ''' <summary>
    ''' Bounding box set by CalcolaLimitiDisegno or LimitiImmagine and used to fit the view.
    ''' </summary>
    Public Limitex1, LimiteY1, Limitex2, LimiteY2 As Double
    Public Scala_Raster_Estratto_Manuale, Inquadramento_Raster_Estratto_Manuale As Integer
    ''' <summary>
    ''' Snap diameter in world units: a click within Intorno/2 of an existing point selects that
    ''' point. In NuovoPunto and IlPiuVicinoPunto a value of zero or less makes every click take the
    ''' nearest point.
    ''' </summary>
    Public Intorno As Double = 1.0
    Public PuntoMouseNome As String
    Public PuntoMouseX, PuntoMouseY, PuntoMouseZ As Double
    Public PuntoMouseD As String
    Public PennaPunti As New Pen(Color.Black, 1.0F)
    Public drawPunti As New System.Drawing.Font("Calibri", 12, FontStyle.Regular)
    Public drawBrushPunti As New SolidBrush(Color.Black)
    Public drawBrush As New SolidBrush(Color.Red)
    Public drawBrush1 As New SolidBrush(Color.Green)
    Public drawBrush2 As New SolidBrush(Color.Magenta)

    Public drawdemolizioni As New SolidBrush(Color.MediumBlue)
    Public myPenRossa As New Pen(Color.Red, 2.0F)
    Public myPen As New Pen(Color.DarkTurquoise, 2.0F)

    Public PennaCursori As New Pen(Color.Red)
    Public PennaElastica As New Pen(Color.Orange, 1.0F)
    Public PennaSimboli As New Pen(Color.Red, 1.0F)
    Public PennaTratteggi As New Pen(Color.DarkTurquoise, 3.0F)
    Public StringaPubblica As String
    Public TempNuoviContorni, TempNuoviPunti, TempNuovoInquadramento As String
    ''' <summary>
    ''' Indices into PuntoX/PuntoY of the contour being drawn, in click order, with slots 0 to
    ''' 10000; NumeroAnteprimaContorno is the count.
    ''' </summary>
    Public AnteprimaContorno(10000) As Integer
    Public NumeroAnteprimaContorno, PuntiCartiglio As Integer

    ''' <summary>
    ''' Cancels the current drawing command: it clears the command code, the contour and first
    ''' point, the raster and pixel selections and the Gauss lists, then repaints. Pending records
    ''' in TempNuoviPunti and TempNuoviContorni are kept for the next save.
    ''' </summary>
    Public Sub InterrompiComando()
        Comando_Disegno = 0
        Form1.Label1.Visible = False
        NumeroAnteprimaContorno = 0
        PrimoPunto = 0
        RasterSelezionato = -1
        AntiAliasing = 1
        AumentaPrecisione = -1
        ListaGaussx.Clear()
        ListaGaussy.Clear()
        SelezionaPixelSiNo = -1
        Ridisegna2()

    End Sub
    Public Sub SalvaModifiche()

        ' With no extract loaded, a minimal one is built: a header record and a type-6
        ' INQUADRAMENTO record with the bitmap position (Y before X) and the scale. Dots are
        ' forced as decimal separators, so Y = 4512345.5 is written as 4512345.500 on any locale.
        If LibrettoSplit.Estratto = "" Then LibrettoSplit.Estratto = "0|AUTOALLESTITO|0|0|0|0|0|0|0|0|" & vbCrLf & "6|INQUADRAMENTO|" & Replace(Trim(Format(PosBitmapY, "#########0.000########")), ",", ".") & "|" & Replace(Trim(Format(PosBitmapX, "#########0.000########")), ",", ".") & "|" & TempEstrattoScala & "|0|0|0|" & vbCrLf

        ' EsplodiEstratto splits the extract text into its sections and ComponiEstratto rebuilds
        ' Estratto from them, so the edits between them must come after the split and before the
        ' rebuild. The edits append the pending contours to section 7 and the pending points to
        ' section 8.
        EsplodiEstratto()

        With New LibrettoSplit
            If TempNuoviContorni <> "" Then .Estratto7 = .Estratto7 & TempNuoviContorni
            If TempNuoviPunti <> "" Then .Estratto8 = .Estratto8 & TempNuoviPunti
            If TempNuovoInquadramento <> "" Then .EstrattoINQUADRAMENTO = TempNuovoInquadramento
            If TempEstrattoScala <> "" Then
                ' Field 4 of the INQUADRAMENTO record is the scale; it is replaced in place and
                ' the record rejoined, so '6|INQUADRAMENTO|y|x|1000|0|0|0|' with scale 2000
                ' becomes '6|INQUADRAMENTO|y|x|2000|0|0|0|'.
                Dim PComponiEstrattoINQ As Object = Split(.EstrattoINQUADRAMENTO, "|")
                PComponiEstrattoINQ(4) = TempEstrattoScala
                .EstrattoINQUADRAMENTO = Join(PComponiEstrattoINQ, "|")
            End If
        End With
        ComponiEstratto()

        Dim Elemento As String
        Elemento = System.IO.Path.ChangeExtension(NomeEstratto, "EMP")
        ' An extract opened from a raster (NomeEstratto containing EX_JPG or EX_TIF) is saved under
        ' a new name. Its PNG is copied beside it with the same base name.
        If InStr(Elemento, "EX_JPG") > 0 Or InStr(Elemento, "EX_TIF") > 0 Then
            Dim Salvataggio As New SaveFileDialog
            Salvataggio.Filter = "Estratto EMP (*.EMP)|*.EMP"
            Salvataggio.FilterIndex = 1
            Salvataggio.RestoreDirectory = False
            ' If the dialog is cancelled, the new points and contours, already merged into the
            ' extract above, are written by the next save.
            If Salvataggio.ShowDialog() = DialogResult.OK Then
                Elemento = Salvataggio.FileName
                ' Written as ASCII, replacing any existing file at the chosen path.
                My.Computer.FileSystem.WriteAllText(Elemento, LibrettoSplit.Estratto, False, System.Text.Encoding.ASCII)
                Dim FileRaster As String
                FileRaster = System.IO.Path.ChangeExtension(NomeEstratto, "PNG")
                ' FileRaster is already the PNG; the target's .EMP is replaced whatever its case.
                FileRaster = Replace(FileRaster, ".EMP", ".PNG", , , CompareMethod.Binary)

                Elemento = Replace(Elemento, ".EMP", ".PNG", , , CompareMethod.Text)
                ' The EMP is written before the PNG is copied, so an error in FileCopy leaves the
                ' new EMP on disk without its image.
                FileCopy(FileRaster, Elemento)
            End If
            TempNuoviPunti = ""
            TempNuoviContorni = ""
            NumeroAnteprimaContorno = 0

        Else
            ' An extract that already has its own file is overwritten in place under the .EMP
            ' name.
            My.Computer.FileSystem.WriteAllText(Elemento, LibrettoSplit.Estratto, False, System.Text.Encoding.ASCII)
            TempNuoviPunti = ""
            TempNuoviContorni = ""
            NumeroAnteprimaContorno = 0
        End If

        ComponiEstratto()
    End Sub
    ''' <summary>
    ''' Adds a click to the contour being drawn. It snaps to the nearest extract point within
    ''' Intorno/2, or else creates a new point, queues its type-8 record and appends its index. When
    ''' the contour returns to its first point, Form3 opens to finish it.
    ''' </summary>
    Public Sub IlPiuVicinoPunto()
        Dim I, P1 As Integer
        Dim Distanza As Double
        P1 = 0
        I = 0
        ' The search is seeded with point 0 and P1 = 0, and the loop replaces the seed only with
        ' strictly closer points, so ties keep the lower index.
        Distanza = Math.Sqrt((PuntoX(I) - IncrocioXX) ^ 2 + (PuntoY(I) - IncrocioYY) ^ 2)
        Dim DistanzaPunto As Double
        For I = 0 To PuntoNumero - 1
            DistanzaPunto = Math.Sqrt((PuntoX(I) - IncrocioXX) ^ 2 + (PuntoY(I) - IncrocioYY) ^ 2)
            If DistanzaPunto < Distanza Then
                Distanza = DistanzaPunto
                P1 = I
            End If
        Next

        ' Example with Intorno 1.0: a nearest point 0.4 away is snapped to, while one 0.6 away
        ' leads to a new point.
        If Distanza < Intorno / 2 Or Intorno <= 0 Then

            AnteprimaContorno(NumeroAnteprimaContorno) = P1
            NumeroAnteprimaContorno += 1
            ' The closure test needs the last index to equal the first and more than one entry, as
            ' in the indices 3, 7, 9, 3.
            If AnteprimaContorno(NumeroAnteprimaContorno - 1) = AnteprimaContorno(0) And NumeroAnteprimaContorno > 1 Then
                ' Form3 is shown modeless here, so the call returns at once; the new-point branch
                ' below uses ShowDialog and waits for it.
                Form3.Show()
            End If
        Else
            PuntoX(PuntoNumero) = IncrocioXX
            PuntoY(PuntoNumero) = IncrocioYY
            ' New points take the next free slot and are named after their 1-based index with a
            ' trailing %: with PuntoNumero = 41 the point goes into slot 41 as '42%'.
            PuntoNome(PuntoNumero) = Trim(Str(PuntoNumero + 1)) & "%"
            ' The queued record is '8|name|Y|X|' with three decimals, and commas in the
            ' coordinates become dots: X = 1234.5 and Y = 678.25 give '8|42%|678.250|1234.500|'.
            TempNuoviPunti = TempNuoviPunti & "8|" & PuntoNome(PuntoNumero) & "|" & Replace(Trim(Format(IncrocioYY, "##########0.000")) & "|" & Trim(Format(IncrocioXX, "##########0.000")), ",", ".") & "|" & vbCrLf
            AnteprimaContorno(NumeroAnteprimaContorno) = PuntoNumero
            PuntoNumero += 1
            NumeroAnteprimaContorno += 1
            If AnteprimaContorno(NumeroAnteprimaContorno - 1) = AnteprimaContorno(0) And NumeroAnteprimaContorno > 1 Then
                Form3.ShowDialog()
            End If
        End If


    End Sub
    ''' <summary>
    ''' Adds a single point at the click, chosen by Comando_Disegno. An extract point is checked
    ''' against the extract arrays and saved at once through SalvaModifiche. A survey point is
    ''' checked against the Punto list and added through AggiungiPunto with the configured name and
    ''' description, the code RILIEVO_** and the selected raster, then the next name is prepared.
    ''' </summary>
    Public Sub NuovoPunto()
        Dim I, P1 As Integer
        Dim Distanza As Double
        P1 = 0
        I = 0
        Distanza = Math.Sqrt((PuntoX(I) - IncrocioXX) ^ 2 + (PuntoY(I) - IncrocioYY) ^ 2)
        Dim DistanzaPunto As Double
        Select Case Comando_Disegno
            Case Disegna_Punto_Estratto
                For I = 0 To PuntoNumero - 1
                    DistanzaPunto = Math.Sqrt((PuntoX(I) - IncrocioXX) ^ 2 + (PuntoY(I) - IncrocioYY) ^ 2)
                    If DistanzaPunto < Distanza Then
                        Distanza = DistanzaPunto
                        P1 = I
                    End If
                Next
                If Distanza < Intorno / 2 Or Intorno <= 0 Then
                    ' A snap hit only reports the existing point's name; nothing is added.
                    MsgBox("Punto ESistente" & vbCrLf & PuntoNome(P1))
                Else
                    PuntoX(PuntoNumero) = IncrocioXX
                    PuntoY(PuntoNumero) = IncrocioYY
                    PuntoNome(PuntoNumero) = Trim(Str(PuntoNumero + 1)) & "%"
                    TempNuoviPunti = TempNuoviPunti & "8|" & PuntoNome(PuntoNumero) & "|" & Replace(Trim(Format(IncrocioYY, "##########0.000")) & "|" & Trim(Format(IncrocioXX, "##########0.000")), ",", ".") & "|" & vbCrLf
                    PuntoNumero += 1
                    ' Saving at once writes the EMP, and for an extract opened from a raster the
                    ' save dialog appears on every new point.
                    SalvaModifiche()
                End If
            Case Disegno_Punto_Top
                ' The survey points are searched, so the seed is not a distance from the extract's.
                Distanza = Double.MaxValue
                For I = 0 To PuntoTot - 1
                    DistanzaPunto = Math.Sqrt((Punto(I).X1 - IncrocioXX) ^ 2 + (Punto(I).Y1 - IncrocioYY) ^ 2)
                    If DistanzaPunto < Distanza Then
                        Distanza = DistanzaPunto
                        P1 = I
                    End If
                Next
                If Distanza < Intorno / 2 Or Intorno <= 0 Then
                    MsgBox("Punto ESistente" & vbCrLf & Punto(P1).Nome)
                Else
                    Dim Nome As String = Configura.NuovoNomePunto
                    Dim X As Double = IncrocioXX
                    Dim Y As Double = IncrocioYY
                    Dim Z As Double = 0
                    Dim Descrizione As String = Configura.NuovaDescrizione
                    Configura.Codice = "RILIEVO_**"
                    ' The selected raster index is passed as text and is -1 after
                    ' InterrompiComando.
                    AggiungiPunto(Nome, X, Y, Z, Descrizione, Configura.Codice, RasterSelezionato.ToString)
                    IncrementaNuovoNome()
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Fits the whole drawing. The smaller axis ratio sets Scala so both extents fit, and the spare
    ''' room on the other axis is split evenly. Example: an 800x600 box with extents of 400 x 100
    ''' units gives Zoomx 2, Zoomy 6 and Scala 2; the visible height of 300 exceeds 100 by 200, so
    ''' CentroY = LimiteY2 + 100 and CentroX = Limitex1.
    ''' </summary>
    Public Sub Zoom_Tutto()
        CalcolaLimitiDisegno()

        Dim Zoomx As Double = Form1.PictureBox1.Width / Math.Abs(Limitex2 - Limitex1)
        Dim Zoomy As Double = Form1.PictureBox1.Height / Math.Abs(LimiteY2 - LimiteY1)
        If Zoomx < Zoomy Then Scala = Zoomx Else Scala = Zoomy
        CentroX = Limitex1 - (Form1.PictureBox1.Width / Scala - Math.Abs(Limitex1 - Limitex2)) / 2
        CentroY = LimiteY2 + (Form1.PictureBox1.Height / Scala - Math.Abs(LimiteY1 - LimiteY2)) / 2
        Ridisegna2()

    End Sub
    ''' <summary>
    ''' Computes the bounding box of the survey points, the line endpoints and, when MappaSino = 1,
    ''' the raster images. The seed comes from the last non-empty source in that order, and then
    ''' every source widens it. If all sources are empty, the previous limits are left unchanged.
    ''' </summary>
    Public Sub CalcolaLimitiDisegno()
        If PuntoTot > 0 Then
            Limitex1 = Punto(0).X1
            LimiteY1 = Punto(0).Y1
            Limitex2 = Punto(0).X1
            LimiteY2 = Punto(0).Y1
        End If


        If LineaTot > 0 Then
            Limitex1 = Linea(0).X1
            LimiteY1 = Linea(0).Y1
            Limitex2 = Linea(0).X1
            LimiteY2 = Linea(0).Y1
        End If

        ' A raster seed is a 1-unit box at the first image's corner, which the loop below widens
        ' to the full image.
        If RasterTot > 0 And MappaSino = 1 Then
            Limitex1 = PNG(0).XPNG
            LimiteY1 = PNG(0).YPNG
            Limitex2 = PNG(0).XPNG + 1
            LimiteY2 = PNG(0).YPNG + 1
        End If

        If PuntoTot > 0 Then
            For I As Long = 0 To PuntoTot - 1
                If Limitex1 > Punto(I).X1 Then Limitex1 = Punto(I).X1
                If LimiteY1 > Punto(I).Y1 Then LimiteY1 = Punto(I).Y1
                If Limitex2 < Punto(I).X1 Then Limitex2 = Punto(I).X1
                If LimiteY2 < Punto(I).Y1 Then LimiteY2 = Punto(I).Y1
            Next

        End If


        If LineaTot > 0 Then
            For I As Long = 0 To LineaTot - 1
                If Limitex1 > Linea(I).X1 Then Limitex1 = Linea(I).X1
                If LimiteY1 > Linea(I).Y1 Then LimiteY1 = Linea(I).Y1
                If Limitex2 < Linea(I).X1 Then Limitex2 = Linea(I).X1
                If LimiteY2 < Linea(I).Y1 Then LimiteY2 = Linea(I).Y1
                If Limitex1 > Linea(I).X2 Then Limitex1 = Linea(I).X2
                If LimiteY1 > Linea(I).Y2 Then LimiteY1 = Linea(I).Y2
                If Limitex2 < Linea(I).X2 Then Limitex2 = Linea(I).X2
                If LimiteY2 < Linea(I).Y2 Then LimiteY2 = Linea(I).Y2
            Next
        End If

        If MappaSino = 1 Then
            For I As Long = 0 To RasterTot - 1
                Dim xx1 As Double = PNG(I).XPNG
                Dim yy1 As Double = PNG(I).YPNG
                ' An image hangs right and down from its corner (XPNG, YPNG), and its pixel size
                ' times ScalaPNG gives its world size: 1000x500 px at 0.5 covers 500 x 250 units.
                Dim xx2 As Double = xx1 + PNG(I).Base * PNG(I).ScalaPNG
                Dim yy2 As Double = yy1 - PNG(I).Altezza * PNG(I).ScalaPNG

                If Limitex1 > xx1 Then Limitex1 = xx1
                If LimiteY1 > yy2 Then LimiteY1 = yy2
                If Limitex2 < xx2 Then Limitex2 = xx2
                If LimiteY2 < yy1 Then LimiteY2 = yy1

            Next

        End If


    End Sub

    ''' <summary>
    ''' Zooms to one raster image. It copies the image's position and scale into PosBitmapX/Y and
    ''' ScalaImmagine, which SalvaModifiche uses when it builds a new extract. It then sets the
    ''' limits to the image's footprint and fits them the way Zoom_Tutto does.
    ''' </summary>
    Public Sub LimitiImmagine(ByVal Indicce As Integer)
        PosBitmapX = PNG(Indicce).XPNG
        PosBitmapY = PNG(Indicce).YPNG
        ScalaImmagine = PNG(Indicce).ScalaPNG
        Dim Altezza, Larghezza As Integer
        Altezza = PNG(Indicce).PNGImmagine.Height
        Larghezza = PNG(Indicce).PNGImmagine.Width
        Limitex1 = PosBitmapX
        LimiteY1 = PosBitmapY
        Limitex2 = PosBitmapX
        LimiteY2 = PosBitmapY
        If Limitex1 > PosBitmapX Then Limitex1 = PosBitmapX
        ' The resulting box runs in X from PosBitmapX to PosBitmapX + width*scale, and in Y from
        ' PosBitmapY - height*scale up to PosBitmapY.
        If LimiteY1 > PosBitmapY - Altezza * ScalaImmagine Then LimiteY1 = PosBitmapY - Altezza * ScalaImmagine
        If LimiteY2 < PosBitmapY Then LimiteY2 = PosBitmapY
        If Limitex2 < Limitex1 + Larghezza * ScalaImmagine Then Limitex2 = Larghezza * ScalaImmagine + Limitex1
        Dim Zoomx As Double = Form1.PictureBox1.Width / Math.Abs(Limitex2 - Limitex1)
        Dim Zoomy As Double = Form1.PictureBox1.Height / Math.Abs(LimiteY2 - LimiteY1)
        If Zoomx < Zoomy Then Scala = Zoomx Else Scala = Zoomy
        CentroX = Limitex1 - (Form1.PictureBox1.Width / Scala - Math.Abs(Limitex1 - Limitex2)) / 2
        CentroY = LimiteY2 + (Form1.PictureBox1.Height / Scala - Math.Abs(LimiteY1 - LimiteY2)) / 2
        Ridisegna2()
    End Sub
    ''' <summary>
    ''' Example: CentroX 1000 and CentroY 2000 with an 800x600 box at Scala 2 give X from 1000 to
    ''' 1400 and Y from 1700 to 2000.
    ''' </summary>
    Public Sub DimensioneShermo()

        SchermoX1 = CentroX
        SchermoY1 = CentroY - Form1.PictureBox1.Height / Scala
        SchermoX2 = CentroX + Form1.PictureBox1.Width / Scala
        SchermoY2 = CentroY

    End Sub
    ''' <summary>
    ''' Turns the finished contour into a parcel. The label StringaPubblica is placed at the vertex
    ''' mean, and a name containing + files the edges as building lines, any other as parcel lines.
    ''' The area and a type-7 record are then added to TempNuoviContorni and the contour is emptied.
    ''' </summary>
    Public Sub CalcolaPosizioneNomeParticella()
        Dim I As Long = 0
        ' The closing entry repeats the first vertex, so that vertex counts twice in the mean: the
        ' square 0,0 10,0 10,10 0,10 0,0 puts the label at (4, 4).
        Dim xxm As Double = PuntoX(AnteprimaContorno(I))
        Dim yym As Double = PuntoY(AnteprimaContorno(I))
        For I = 1 To NumeroAnteprimaContorno - 1
            xxm = xxm + PuntoX(AnteprimaContorno(I))
            yym = yym + PuntoY(AnteprimaContorno(I))
        Next
        xxm = xxm / NumeroAnteprimaContorno
        yym = yym / NumeroAnteprimaContorno
        XParticella(NumeroParticelle) = xxm
        YParticella(NumeroParticelle) = yym
        NParticella(NumeroParticelle) = StringaPubblica
        NumeroParticelle += 1
        If InStr(StringaPubblica, "+") > 0 Then
            'È un Edificio
            For I = 0 To NumeroAnteprimaContorno - 2
                LineaFabb1(NumeroFabb) = AnteprimaContorno(I)
                LineaFabb2(NumeroFabb) = AnteprimaContorno(I + 1)
                NumeroFabb += 1
            Next
        Else
            For I = 0 To NumeroAnteprimaContorno - 2
                Linea1(NumeroLinee) = AnteprimaContorno(I)
                Linea2(NumeroLinee) = AnteprimaContorno(I + 1)
                NumeroLinee += 1
            Next
        End If

        I = 0
        Dim Segno As Double
        Dim x1, y1, x2, y2 As Double
        Dim Base As Double
        Dim TempEstrattoParticelle As String
        ' The point named by the entry after the last has its coordinates saved and set to the
        ' first vertex, so reading I+1 in the loop closes the ring; they are restored afterwards.
        xxm = PuntoX(AnteprimaContorno(NumeroAnteprimaContorno))
        yym = PuntoY(AnteprimaContorno(NumeroAnteprimaContorno))
        PuntoX(AnteprimaContorno(NumeroAnteprimaContorno)) = PuntoX(AnteprimaContorno(I))
        PuntoY(AnteprimaContorno(NumeroAnteprimaContorno)) = PuntoY(AnteprimaContorno(I))

        For I = 0 To NumeroAnteprimaContorno - 1


            x1 = PuntoX(AnteprimaContorno(I))
            y1 = PuntoY(AnteprimaContorno(I))
            x2 = PuntoX(AnteprimaContorno(I + 1))
            y2 = PuntoY(AnteprimaContorno(I + 1))

            Base = x2 - x1
            ' Trapezoid sum: each edge adds its mean Y times its X run, giving the signed area.
            ' For the square above, only the edge (10,10) to (0,10) contributes, 10 * -10 = -100.
            Segno += ((y2 + y1) / 2) * Base

        Next
        PuntoX(AnteprimaContorno(NumeroAnteprimaContorno)) = xxm
        PuntoY(AnteprimaContorno(NumeroAnteprimaContorno)) = yym

        ' Rounded to a whole number with the minus sign blanked and trimmed, so -100 is written as
        ' 100.
        TempEstrattoParticelle = Trim(Replace(Format(Segno, "#########0"), "-", " "))


        Dim Contorno As String
        ' The record starts with '7|count|' and then the vertex names, with a line break after
        ' every ten names.
        Contorno = "7|" & CStr(NumeroAnteprimaContorno) & "|"
        Dim RigaDelContorno As Long = 1
        For I = 0 To NumeroAnteprimaContorno - 1
            Contorno = Contorno & PuntoNome(AnteprimaContorno(I)) & "|"
            RigaDelContorno += 1
            If RigaDelContorno > 10 Then
                Contorno = Contorno & vbCrLf
                RigaDelContorno = 1
            End If
        Next

        Contorno = Contorno & vbCrLf
        ' Removes the blank line that appears when the last line ends after exactly ten names.
        Contorno = Replace(Contorno, vbCrLf & vbCrLf, vbCrLf)
        Dim RigheContorno As Object
        RigheContorno = Split(Contorno, vbCrLf)
        ' The first line gets the tail 'NC|name|name|area|', and continuation lines become
        ' '7|0|names|NC|'; the empty element after the final break is left alone, so the record
        ' ends with a line break. Example: '7|5|A|B|C|D|A|NC|12+|12+|100|'.
        RigheContorno(0) = RigheContorno(0) & "NC|" & StringaPubblica & "|" & StringaPubblica & "|" & TempEstrattoParticelle & "|"
        For I = 1 To UBound(RigheContorno) - 1
            RigheContorno(I) = "7|0|" & RigheContorno(I) & "NC|"
        Next
        Contorno = Join(RigheContorno, vbCrLf)

        ' Commas are changed to dots across the whole record, vertex and parcel names included.
        TempNuoviContorni = TempNuoviContorni & Replace(Contorno, ",", ".")
        NumeroAnteprimaContorno = 0
    End Sub
    ''' <summary>
    ''' Zooms in about the middle of the view. It finds the world point at the picture centre,
    ''' raises Scala by Scala/FattoreDiZoom and moves the corner so that point stays centred. With
    ''' FattoreDiZoom 4, Scala 2 becomes 2.5.
    ''' </summary>
    Public Sub ZoomPiu()
        Dim CentroX1 As Double
        Dim Centroy1 As Double

        CentroX1 = CentroX + Form1.PictureBox1.Width / Scala / 2
        Centroy1 = CentroY - Form1.PictureBox1.Height / Scala / 2
        Scala = Scala + Scala / FattoreDiZoom
        CentroX = CentroX1 - Form1.PictureBox1.Width / Scala / 2
        CentroY = Centroy1 + Form1.PictureBox1.Height / Scala / 2
        Ridisegna2()
    End Sub
    ''' <summary>
    ''' Same computation as ZoomPiu: it zooms about the picture centre, not the cursor.
    ''' </summary>
    Public Sub ZoomPiuMouse()
        Dim CentroX1 As Double
        Dim Centroy1 As Double

        CentroX1 = CentroX + Form1.PictureBox1.Width / Scala / 2
        Centroy1 = CentroY - Form1.PictureBox1.Height / Scala / 2
        Scala = Scala + Scala / FattoreDiZoom
        CentroX = CentroX1 - Form1.PictureBox1.Width / Scala / 2
        CentroY = Centroy1 + Form1.PictureBox1.Height / Scala / 2
        Ridisegna2()
    End Sub

    ''' <summary>
    ''' Same computation as ZoomMeno, about the picture centre.
    ''' </summary>
    Public Sub ZoomMenoMouse()
        Dim CentroX1 As Double
        Dim Centroy1 As Double

        CentroX1 = CentroX + Form1.PictureBox1.Width / Scala / 2
        Centroy1 = CentroY - Form1.PictureBox1.Height / Scala / 2
        Scala = Scala - Scala / FattoreDiZoom

        CentroX = CentroX1 - Form1.PictureBox1.Width / Scala / 2
        CentroY = Centroy1 + Form1.PictureBox1.Height / Scala / 2
        Ridisegna2()
    End Sub
    ''' <summary>
    ''' Lowers Scala by Scala/FattoreDiZoom, so 2.5 with factor 4 gives 1.875, not back to 2.
    ''' FattoreDiZoom must exceed 1, or Scala drops to zero or below.
    ''' </summary>
    Public Sub ZoomMeno()
        Dim CentroX1 As Double
        Dim Centroy1 As Double

        CentroX1 = CentroX + Form1.PictureBox1.Width / Scala / 2
        Centroy1 = CentroY - Form1.PictureBox1.Height / Scala / 2
        Scala = Scala - Scala / FattoreDiZoom
        CentroX = CentroX1 - Form1.PictureBox1.Width / Scala / 2
        CentroY = Centroy1 + Form1.PictureBox1.Height / Scala / 2
        Ridisegna2()
    End Sub
    ''' <summary>
    ''' Raising CentroY moves the window toward larger Y by 1/FattoreDiZoom of the visible height,
    ''' so the drawing shifts down on screen.
    ''' </summary>
    Public Sub Sposta_Basso()
        CentroY = CentroY + Form1.PictureBox1.Height / Scala / FattoreDiZoom
        Ridisegna2()
    End Sub
    ''' <summary>
    ''' Opposite of Sposta_Basso: the window moves toward smaller Y.
    ''' </summary>
    Public Sub Sposta_Alto()

        CentroY = CentroY - Form1.PictureBox1.Height / Scala / FattoreDiZoom
        Ridisegna2()
    End Sub
    ''' <summary>
    ''' Raising CentroX moves the window toward larger X, so the drawing shifts left on screen.
    ''' </summary>
    Public Sub Sposta_Sinistra()

        CentroX = CentroX + Form1.PictureBox1.Width / Scala / FattoreDiZoom
        Ridisegna2()
    End Sub

    ''' <summary>
    ''' Opposite of Sposta_Sinistra: the window moves toward smaller X.
    ''' </summary>
    Public Sub Sposta_Destra()

        CentroX = CentroX - Form1.PictureBox1.Width / Scala / FattoreDiZoom
        Ridisegna2()
    End Sub


    ''' <summary>
    ''' Finds the survey point nearest the click, skipping those with code KILL, and copies its
    ''' name, coordinates, elevation, description and index into the PuntoMouse fields and
    ''' PuntoIndice. If none lies within Intorno/2, the fields fall back to the click itself with
    ''' name '*', Z 0 and index -1.
    ''' </summary>
    Public Sub TrovaPunto()

        Dim I, P1 As Integer
        Dim Distanza As Double
        P1 = 0
        I = 0

        PuntoMouseX = IncrocioXX
        PuntoMouseY = IncrocioYY
        PuntoMouseZ = IncrocioZZ
        Dim DistanzaPunto As Double
        ' A seed of 50,000,000 world units means a point farther away than that is never picked.
        Distanza = 50000000
        PuntoIndice = -1
        For I = 0 To PuntoTot - 1
            If Punto(I).Codice <> "KILL" Then
                DistanzaPunto = Math.Sqrt((Punto(I).X1 - IncrocioXX) ^ 2 + (Punto(I).Y1 - IncrocioYY) ^ 2)
                If DistanzaPunto < Distanza Then
                    Distanza = DistanzaPunto
                    PuntoMouseNome = Punto(I).Nome
                    PuntoMouseX = Punto(I).X1
                    PuntoMouseY = Punto(I).Y1
                    PuntoMouseZ = Punto(I).Z1
                    PuntoMouseD = Punto(I).Descrizione
                    PuntoIndice = I
                End If
            End If
        Next
        ' Unlike the other searches, an Intorno of zero falls back on anything but an exact hit,
        ' and a negative one always falls back.
        If Distanza > Intorno / 2 Then
            PuntoMouseNome = "*"
            PuntoMouseX = IncrocioXX
            PuntoMouseY = IncrocioYY
            PuntoMouseZ = 0
            PuntoMouseD = "Punto Mappa"
            PuntoIndice = -1
        End If
    End Sub

End Module
