' Handles a mouse press on the drawing box: the click is turned into world coordinates, the middle
' button records a drag offset, the right button cancels the current command, and the left button
' dispatches on the active command in Comando_Disegno. Multi-click commands advance through the
' shared step counter PrimoPunto, storing each click in the PrimoPunto, SecondoPunto and
' TerzoPunto fields, and Label1 prompts for the next click. Raster commands turn world coordinates
' into pixel coordinates of PNG(RasterSelezionato) and draw, read or clear pixels. Extract
' commands rewrite the pipe-separated text in LibrettoSplit and then call Salvaundo. Every branch
' that does not leave early ends in Ridisegna2.
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Windows.Forms.PrintPreviewDialog
Imports System.Windows.Forms.PrintDialog
Imports Microsoft.VisualBasic.Logging
Imports System.Text
Imports System.IO.Compression



Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub PictureBox1_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseDown
        ' Loop counter shared by several branches; Info_MisurateDa1PF also reads its value after
        ' the loop ends, so its final value matters there.
        Dim i As Integer
        ' CentroX/CentroY are the world coordinates of the box's top-left pixel and Scala is
        ' pixels per world unit, with Y flipped because screen Y grows downward. Example:
        ' CentroX=1000, CentroY=2000, Scala=2 and a click at (50,40) give IncrocioXX=1025 and
        ' IncrocioYY=1980.
        IncrocioXX = CentroX + (e.X / Scala)
        IncrocioYY = CentroY + (e.Y / Scala * -1)


        ' Buttons not listed here change nothing but still reach the redraw at the end.
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Middle
                ' The offset is in world units measured from the box origin, with no
                ' CentroX/CentroY added, unlike IncrocioXX/IncrocioYY.
                MouseDiffX = e.X / Scala
                MouseDiffY = e.Y / Scala
            Case Windows.Forms.MouseButtons.Right
                InterrompiComando()
            Case Windows.Forms.MouseButtons.Left

                ' Each command is picked from the value left in Comando_Disegno; a value matching
                ' no case only redraws.
                Select Case Comando_Disegno
                    Case Disegna_Punto_Estratto, Disegno_Punto_Top
                        ' Salvaundo runs after the point is added, the same order the
                        ' extract-editing commands use.
                        NuovoPunto()
                        Salvaundo()
                    Case Disegna_Particella
                        IlPiuVicinoPunto()
                    Case Info_Area
                        ' Info_Area collects one vertex per click in ListaGaussx/ListaGaussy; the
                        ' lists are only added to here, never cleared.
                        TrovaPunto()
                        ' Before the new vertex is appended, SecondoPunto takes the previous last
                        ' vertex, so the two hold the last edge; with one vertex or none it keeps
                        ' its old value.
                        If ListaGaussx.Count > 1 Then
                            SecondoPuntoX = ListaGaussx(ListaGaussx.Count - 1)
                            SecondoPuntoY = ListaGaussy(ListaGaussy.Count - 1)
                        End If
                        ListaGaussx.Add(PuntoMouseX)
                        ListaGaussy.Add(PuntoMouseY)
                        PrimoPuntoX = PuntoMouseX
                        PrimoPuntoY = PuntoMouseY
                        ' PrimoPunto=1 marks the area measurement as under way.
                        PrimoPunto = 1
                        ' The polygon closes when the new click falls within 0.002 of the first
                        ' vertex and the list holds more than two entries, closing click included.
                        ' Clicking A, B, C and then A again gives four entries at distance 0, so
                        ' the area is computed. A second click on A alone gives only two entries
                        ' and does not close.
                        If Math.Sqrt((ListaGaussx(0) - PrimoPuntoX) ^ 2 + (ListaGaussy(0) - PrimoPuntoY) ^ 2) < 0.002 And ListaGaussx.Count > 2 Then
                            CalcoloAreaGauss()
                            ' The comma of a localized decimal is shown as a dot.
                            MsgBox(Replace(AreaGauss.ToString, ",", "."))
                        End If

                    Case TestoPixel


                        ' TestoPixel stamps the fixed text TETTOIA into the selected raster at the
                        ' clicked spot.
                        TrovaPunto()
                        PrimoPuntoX = PuntoMouseX
                        PrimoPuntoY = PuntoMouseY
                        ' World to raster pixel: XPNG/YPNG is the world position of the raster's
                        ' top-left corner and ScalaPNG is world units per pixel, with Y negated
                        ' because image rows grow downward. Example: XPNG=500, ScalaPNG=0.5, X=510
                        ' gives column 20; YPNG=800, Y=795 gives row 10.
                        SecondoPuntoX = (PrimoPuntoX - PNG(RasterSelezionato).XPNG) / PNG(RasterSelezionato).ScalaPNG
                        SecondoPuntoY = -(PrimoPuntoY - PNG(RasterSelezionato).YPNG) / PNG(RasterSelezionato).ScalaPNG

                        Dim bmp As Image = PNG(RasterSelezionato).PNGImmagine
                        ' Drawing goes straight onto the raster bitmap through this Graphics. No
                        ' range check is made, and text falling outside the bitmap is clipped.
                        Dim gr As Graphics = Graphics.FromImage(bmp)
                        Dim myFont As Font = New System.Drawing.Font("TXT", 12, FontStyle.Regular, GraphicsUnit.Pixel)
                        Dim myBrush As New SolidBrush(Color.Black)
                        ' The Double coordinates are converted to Integer by rounding to build the
                        ' Point.
                        gr.DrawString("TETTOIA", myFont, myBrush, New Point(SecondoPuntoX, SecondoPuntoY))
                        ' The Graphics, font and brush are disposed once the text is drawn; the
                        ' bitmap itself stays in use.
                        gr.Dispose() : myFont.Dispose() : myBrush.Dispose()
                        PNG(RasterSelezionato).PNGImmagine = bmp

                    Case ColoraPixel
                        TrovaPunto()
                        PrimoPuntoX = PuntoMouseX
                        PrimoPuntoY = PuntoMouseY

                        SecondoPuntoX = (PrimoPuntoX - PNG(RasterSelezionato).XPNG) / PNG(RasterSelezionato).ScalaPNG
                        SecondoPuntoY = -(PrimoPuntoY - PNG(RasterSelezionato).YPNG) / PNG(RasterSelezionato).ScalaPNG
                        ' A click outside the raster leaves without editing or redrawing.
                        If SecondoPuntoX < 0 Then Exit Sub
                        If SecondoPuntoY < 0 Then Exit Sub
                        ' CInt rounds half to even, so on a 100-pixel-wide raster 99.6 rounds to
                        ' 100 and leaves, while 99.4 becomes column 99. The negative checks test
                        ' the unrounded value, so -0.3 also leaves even though it would round to
                        ' 0.
                        If CInt(SecondoPuntoX) >= PNG(RasterSelezionato).PNGImmagine.Width Then Exit Sub
                        If CInt(SecondoPuntoY) >= PNG(RasterSelezionato).PNGImmagine.Height Then Exit Sub
                        PNG(RasterSelezionato).PNGImmagine.SetPixel(SecondoPuntoX, SecondoPuntoY, Color.Black)

                    Case MostraColorePixel
                        ' MostraColorePixel uses the same world-to-pixel conversion and range
                        ' checks as ColoraPixel, then reports the pixel's colour.
                        TrovaPunto()
                        PrimoPuntoX = PuntoMouseX
                        PrimoPuntoY = PuntoMouseY
                        SecondoPuntoX = (PrimoPuntoX - PNG(RasterSelezionato).XPNG) / PNG(RasterSelezionato).ScalaPNG
                        SecondoPuntoY = -(PrimoPuntoY - PNG(RasterSelezionato).YPNG) / PNG(RasterSelezionato).ScalaPNG
                        If SecondoPuntoX < 0 Then Exit Sub
                        If SecondoPuntoY < 0 Then Exit Sub
                        If CInt(SecondoPuntoX) >= PNG(RasterSelezionato).PNGImmagine.Width Then Exit Sub
                        If CInt(SecondoPuntoY) >= PNG(RasterSelezionato).PNGImmagine.Height Then Exit Sub
                        ' Color.ToString gives the colour in readable form (named colour or A, R,
                        ' G, B values), and that text is both copied to the clipboard and shown.
                        Dim col = PNG(RasterSelezionato).PNGImmagine.GetPixel(SecondoPuntoX, SecondoPuntoY).ToString
                        Clipboard.SetText(col)
                        MsgBox(col)

                    Case EliminaPixel
                        TrovaPunto()
                        PrimoPuntoX = PuntoMouseX
                        PrimoPuntoY = PuntoMouseY
                        SecondoPuntoX = (PrimoPuntoX - PNG(RasterSelezionato).XPNG) / PNG(RasterSelezionato).ScalaPNG
                        SecondoPuntoY = -(PrimoPuntoY - PNG(RasterSelezionato).YPNG) / PNG(RasterSelezionato).ScalaPNG
                        ' A click outside the raster leaves without editing or redrawing. The
                        ' pixel is the coordinate rounded, as SetPixel takes it.
                        If SecondoPuntoX < 0 Then Exit Sub
                        If SecondoPuntoY < 0 Then Exit Sub
                        If CInt(SecondoPuntoX) >= PNG(RasterSelezionato).PNGImmagine.Width Then Exit Sub
                        If CInt(SecondoPuntoY) >= PNG(RasterSelezionato).PNGImmagine.Height Then Exit Sub
                        ' The pixel becomes fully transparent instead of black; this is the only
                        ' difference from ColoraPixel.
                        PNG(RasterSelezionato).PNGImmagine.SetPixel(SecondoPuntoX, SecondoPuntoY, Color.Transparent)
                    Case SelezionaPixel
                        ' SelezionaPixel takes two clicks as opposite corners of a window in world
                        ' units.
                        Select Case PrimoPunto
                            Case 0
                                TrovaPunto()
                                PrimoPuntoX = PuntoMouseX
                                PrimoPuntoY = PuntoMouseY
                                PrimoPuntoNome = PuntoMouseNome
                                Label1.Text = "Seleziona Finestra" + vbCrLf + "Secondo Punto"
                                ' Step 1 now waits for the second corner.
                                PrimoPunto = 1
                            Case 1
                                TrovaPunto()
                                SecondoPuntoX = PuntoMouseX
                                SecondoPuntoY = PuntoMouseY
                                SecondoPuntoNome = PuntoMouseNome
                                ' The swap keeps the coordinates as they are, fractions included.
                                Dim tempXX, tempYY As Double
                                ' The corners are sorted so that X1 <= X2 and Y1 <= Y2 whichever
                                ' way the window was dragged. Example: first (10,20), second
                                ' (5,30) gives X1=5, X2=10, Y1=20, Y2=30.
                                If SecondoPuntoX < PrimoPuntoX Then
                                    tempXX = PrimoPuntoX
                                    PrimoPuntoX = SecondoPuntoX
                                    SecondoPuntoX = tempXX
                                End If
                                If SecondoPuntoY < PrimoPuntoY Then
                                    tempYY = PrimoPuntoY
                                    PrimoPuntoY = SecondoPuntoY
                                    SecondoPuntoY = tempYY
                                End If
                                SelezionaPixelX1 = PrimoPuntoX
                                SelezionaPixelY1 = PrimoPuntoY
                                SelezionaPixelX2 = SecondoPuntoX
                                SelezionaPixelY2 = SecondoPuntoY
                                ' SelezionaPixelSiNo=1 marks a window as set, and
                                ' Comando_Disegno=0 ends the command, so the next left click
                                ' matches no command.
                                SelezionaPixelSiNo = 1
                                PrimoPunto = 0
                                Comando_Disegno = 0
                        End Select
                    Case Punto_Medio
                        ' Punto_Medio takes two clicks and hands the pair to PuntoMedio.
                        Select Case PrimoPunto
                            Case 0
                                TrovaPunto()
                                PrimoPuntoX = PuntoMouseX
                                PrimoPuntoY = PuntoMouseY
                                PrimoPuntoNome = PuntoMouseNome
                                Label1.Text = "Punto Medio" + vbCrLf + "Primo Punto=" + PrimoPuntoNome + vbCrLf + "Secondo Punto"
                                PrimoPunto = 1
                            Case 1
                                TrovaPunto()
                                SecondoPuntoX = PuntoMouseX
                                SecondoPuntoY = PuntoMouseY
                                SecondoPuntoNome = PuntoMouseNome
                                Label1.Text = "Punto Medio" + vbCrLf + "Primo Punto=" + PrimoPuntoNome + vbCrLf + "Secondo Punto=" + SecondoPuntoNome
                                ' PuntoMedio reads the PrimoPunto/SecondoPunto fields filled by
                                ' the two clicks.
                                PuntoMedio()
                                ' After PuntoMedio the step resets but the command stays active,
                                ' so further pairs can be picked; the label then asks again for
                                ' the first point.
                                PrimoPunto = 0
                                Label1.Text = "Punto Medio" + vbCrLf + "Primo Punto"
                        End Select
                    Case Punto_Piede
                        ' Punto_Piede takes three clicks, and PuntoPiede runs only after the
                        ' third, with all three points stored.
                        Select Case PrimoPunto
                            Case 0
                                TrovaPunto()
                                PrimoPuntoX = PuntoMouseX
                                PrimoPuntoY = PuntoMouseY
                                PrimoPuntoNome = PuntoMouseNome
                                Label1.Text = "Punto Piede" + vbCrLf + "Primo Punto=" + PrimoPuntoNome + vbCrLf + "Secondo Punto"
                                PrimoPunto = 1
                            Case 1
                                TrovaPunto()
                                SecondoPuntoX = PuntoMouseX
                                SecondoPuntoY = PuntoMouseY
                                SecondoPuntoNome = PuntoMouseNome
                                Label1.Text = "Punto Piede" + vbCrLf + "Primo Punto=" + PrimoPuntoNome + vbCrLf + "Secondo Punto=" + SecondoPuntoNome
                                ' Step 2 waits for the third point.
                                PrimoPunto = 2
                            Case 2
                                TrovaPunto()
                                TerzoPuntoX = PuntoMouseX
                                TerzoPuntoY = PuntoMouseY
                                TerzoPuntoNome = PuntoMouseNome
                                Label1.Text = "Punto Piede" + vbCrLf + "Primo Punto=" + PrimoPuntoNome + vbCrLf + "Secondo Punto=" + SecondoPuntoNome + vbCrLf + "Terzo Punto=" + TerzoPuntoNome
                                PuntoPiede()
                                PrimoPunto = 0
                                Label1.Text = "Punto Piede" + vbCrLf + "Primo Punto"
                        End Select
                    Case SpostaPuntoEstratto
                        ' SpostaPuntoEstratto moves an extract vertex, picked by the first click,
                        ' onto the point picked by the second.
                        Select Case PrimoPunto
                            Case 0
                                TrovaPunto()
                                PrimoPuntoX = PuntoMouseX
                                PrimoPuntoY = PuntoMouseY
                                PrimoPuntoNome = PuntoMouseNome
                                Label1.Text = "Sposta Punto Estratto" + vbCrLf + "Dal Punto ..." + PrimoPuntoNome + vbCrLf + "Al Punto ..."
                                PrimoPunto = 1
                            Case 1
                                TrovaPunto()
                                SecondoPuntoX = PuntoMouseX
                                SecondoPuntoY = PuntoMouseY
                                SecondoPuntoNome = PuntoMouseNome
                                ' Names containing "%" are extract vertices (the same test marks
                                ' them in Elimina_Punto_Estratto), so an extract vertex cannot be
                                ' moved onto another.
                                If InStr(SecondoPuntoNome, "%") > 0 Then
                                    MsgBox("Impossibile sovrapporre 2 vertici Estratto!")
                                    ' Refusal still goes through the reset and Salvaundo at Fine,
                                    ' but skips the text rewrite.
                                    GoTo Fine
                                End If
                                EsplodiEstratto()
                                ' Each Estratto8 line of the moved vertex is rewritten as
                                ' "8|name|north|east|", with Y before X and three decimals, e.g.
                                ' "8|12%|5000.123|1000.456|". The loop stops at UBound-1, so the
                                ' piece after the last line break is left as it is.
                                Dim Vet = Split(LibrettoSplit.Estratto8, vbCrLf)
                                For i = 0 To UBound(Vet) - 1
                                    If InStr(Vet(i), "|" + PrimoPuntoNome + "|") > 0 Then
                                        ' Format uses the local decimal sign, so it is replaced by
                                        ' a dot: 1234.5 becomes "1234,500" and then "1234.500".
                                        Vet(i) = "8|" + PrimoPuntoNome + "|" + Replace(Format(SecondoPuntoY, "#########0.000") + "|" + Format(SecondoPuntoX, "#########0.000") + "|", ",", ".")
                                    End If
                                Next
                                LibrettoSplit.Estratto8 = Join(Vet, vbCrLf)
Fine:
                                AzzeraVariabili2()
                                Salvaundo()
                                ' The command stays active and restarts at the first click.
                                PrimoPunto = 0
                                Label1.Text = "Sposta Punto Estratto" + vbCrLf + "Dal Punto ..."
                        End Select
                    Case Elimina_Punto_Estratto
                        ' Elimina_Punto_Estratto works on one click followed by a Yes/No
                        ' confirmation.
                        Select Case PrimoPunto
                            Case 0
                                TrovaPunto()
                                PrimoPuntoX = PuntoMouseX
                                PrimoPuntoY = PuntoMouseY
                                PrimoPuntoNome = PuntoMouseNome
                                Label1.Text = "Elimina Punto Estratto" + vbCrLf + "Indica il Punto=" + PrimoPuntoNome + vbCrLf + "Secondo Punto"
                                ' A point whose name lacks "%" is not an extract vertex, so the
                                ' handler leaves at once, skipping the redraw.
                                If InStr(PrimoPuntoNome, "%") <= 0 Then
                                    MsgBox("Non è un punto dell'Estratto!")
                                    Exit Sub
                                End If
                                If MsgBox("Vuoi eliminare il Punto " + PrimoPuntoNome + " ???", vbYesNo, "Elimina Punto Estratto") = vbYes Then
                                    EsplodiSette()
                                    Dim temp As String = ""
                                    ' Estratto8 is rebuilt keeping only lines that do not mention
                                    ' the vertex; each kept line gets a line break, and the piece
                                    ' after the final break is dropped.
                                    Dim Vet As String() = Split(LibrettoSplit.Estratto8, vbCrLf)
                                    For i = 0 To UBound(Vet) - 1
                                        If InStr(Vet(i), "|" + PrimoPuntoNome + "|") <= 0 Then
                                            temp += Vet(i) + vbCrLf
                                        End If
                                    Next
                                    LibrettoSplit.Estratto8 = temp
                                    ' The vertex is removed from every ring in Riga7Split by
                                    ' deleting each "|name" occurrence.
                                    LibrettoSplit.Riga7Split = Replace(LibrettoSplit.Riga7Split, "|" + PrimoPuntoNome, "")
                                    Dim TempEstratto As String
                                    Dim Vet0, Vet2
                                    TempEstratto = ""
                                    Vet = Split(LibrettoSplit.Riga7Split, vbCrLf)
                                    ' Lines are split at "_", and the part after it is the ring as
                                    ' "|v1|v2|...|". When the deleted vertex was the ring's first
                                    ' and closing vertex, the ring no longer closes, so its new
                                    ' first vertex is appended. Example: "|1%|2%|3%|1%|" minus 1%
                                    ' is "|2%|3%|", and 2% is appended to reclose it.
                                    For i = 1 To UBound(Vet)
                                        Vet0 = (Split(Vet(i), "_"))
                                        Vet2 = (Split(Vet0(1), "|"))
                                        If Vet2(1) <> Vet2(UBound(Vet2) - 1) Then
                                            Vet(i) += Vet2(1) + "|"
                                        End If
                                    Next
                                    ' Estratto7 is regenerated as "7|count" + ring + the part
                                    ' before "_". The count is UBound(Vet2)-1, the number of names
                                    ' between the outer pipes. Example: "|2%|3%|2%|" splits into 5
                                    ' fields, giving "7|3|2%|3%|2%|" followed by the rest.
                                    For i = 1 To UBound(Vet)
                                        Vet0 = (Split(Vet(i), "_"))
                                        Vet2 = (Split(Vet0(1), "|"))
                                        TempEstratto += "7|" + (UBound(Vet2) - 1).ToString + Vet0(1) + Vet0(0) + vbCrLf
                                    Next
                                    LibrettoSplit.Estratto7 = TempEstratto
                                    AzzeraVariabili2()
                                    Salvaundo()
                                End If
                        End Select
                    Case Disegno_Punto_SU_Contorno
                        ' Disegno_Punto_SU_Contorno takes two neighbouring ring vertices, then the
                        ' point to insert on the edge between them.
                        Select Case PrimoPunto
                            Case 0
                                TrovaPunto()
                                PrimoPuntoX = PuntoMouseX
                                PrimoPuntoY = PuntoMouseY
                                PrimoPuntoNome = PuntoMouseNome
                                Label1.Text = "Punto su Contorno" + vbCrLf + "Primo Punto=" + PrimoPuntoNome + vbCrLf + "Secondo Punto"
                                PrimoPunto = 1
                            Case 1
                                TrovaPunto()
                                SecondoPuntoX = PuntoMouseX
                                SecondoPuntoY = PuntoMouseY
                                SecondoPuntoNome = PuntoMouseNome
                                Label1.Text = "Punto su Contorno" + vbCrLf + "Primo Punto=" + PrimoPuntoNome + vbCrLf + "Secondo Punto=" + SecondoPuntoNome + vbCrLf + "Punto da inserire"
                                PrimoPunto = 2
                            Case 2
                                TrovaPunto()
                                TerzoPuntoX = PuntoMouseX
                                TerzoPuntoY = PuntoMouseY
                                TerzoPuntoNome = PuntoMouseNome
                                EsplodiSette()
                                ' ProssimoPuntoEstratto is called before the number in
                                ' EstrattoProssimoPunto is used to name the new vertex.
                                ProssimoPuntoEstratto()
                                ' A point that is not yet an extract vertex is added to Estratto8
                                ' as "N%" with north and east to three decimals. An existing
                                ' extract vertex is reused instead: Val reads the leading number
                                ' of its name, so "12%" gives 12.
                                If InStr(TerzoPuntoNome, "%") <= 0 Then
                                    LibrettoSplit.Estratto8 = LibrettoSplit.Estratto8 + "8|" + LibrettoSplit.EstrattoProssimoPunto.ToString + "%|" + Replace(Format(TerzoPuntoY, "###############0.000") + "|" + Format(TerzoPuntoX, "############0.000"), ",", ".") + "|" + vbCrLf
                                Else
                                    LibrettoSplit.EstrattoProssimoPunto = Val(TerzoPuntoNome)
                                End If
                                ' The edge is located in both directions, "|A|B|" and "|B|A|", so
                                ' the insertion works whichever way the ring runs. Example: A=3%,
                                ' B=4%, N=9 turns "|3%|4%|" into "|3%|9%|4%|".
                                LibrettoSplit.Riga7Split = Replace(LibrettoSplit.Riga7Split, "|" + PrimoPuntoNome + "|" + SecondoPuntoNome + "|", "|" + PrimoPuntoNome + "|" + LibrettoSplit.EstrattoProssimoPunto.ToString + "%|" + SecondoPuntoNome + "|")
                                LibrettoSplit.Riga7Split = Replace(LibrettoSplit.Riga7Split, "|" + SecondoPuntoNome + "|" + PrimoPuntoNome + "|", "|" + SecondoPuntoNome + "|" + LibrettoSplit.EstrattoProssimoPunto.ToString + "%|" + PrimoPuntoNome + "|")
                                Dim TempEstratto As String
                                Dim Vet0, Vet2
                                Dim Vet As String()
                                Vet = Split(LibrettoSplit.Estratto7, vbCrLf)
                                TempEstratto = ""
                                ' No Estratto7 line is kept: the extract rings are rebuilt from
                                ' Riga7Split and appended.
                                For i = 0 To UBound(Vet) - 1
                                    ' Riga7Split holds every ring (see EsplodiSette), so none is kept from here.
                                Next
                                LibrettoSplit.Estratto7 = TempEstratto
                                TempEstratto = ""
                                Vet = Split(LibrettoSplit.Riga7Split, vbCrLf)
                                For i = 1 To UBound(Vet)
                                    Vet0 = (Split(Vet(i), "_"))
                                    Vet2 = (Split(Vet0(1), "|"))
                                    ' The line format is the same as in Elimina_Punto_Estratto:
                                    ' "7|count" + ring + the part before "_".
                                    TempEstratto += "7|" + (UBound(Vet2) - 1).ToString + Vet0(1) + Vet0(0) + vbCrLf
                                Next
                                LibrettoSplit.Estratto7 = LibrettoSplit.Estratto7 + TempEstratto
                                AzzeraVariabili2()
                                Salvaundo()
                                Label1.Text = "Punto su Contorno" + vbCrLf + "Punto da Inserire"
                                Label1.Visible = True
                                ' The command stays at step 2 with the new vertex as the second
                                ' point, so the next click inserts between the first point and the
                                ' vertex just added. After 9% goes between 3% and 4%, the next
                                ' point goes between 3% and 9%.
                                PrimoPunto = 2
                                SecondoPuntoX = TerzoPuntoX
                                SecondoPuntoY = TerzoPuntoY
                                SecondoPuntoNome = LibrettoSplit.EstrattoProssimoPunto.ToString + "%"
                        End Select
                    Case Punto_Allineato
                        ' Punto_Allineato takes two clicks and then calls PuntoAllineato.
                        Select Case PrimoPunto
                            Case 0
                                TrovaPunto()
                                PrimoPuntoX = PuntoMouseX
                                PrimoPuntoY = PuntoMouseY
                                PrimoPuntoNome = PuntoMouseNome
                                Label1.Text = "Punto Allineato" + vbCrLf + "Primo Punto=" + PrimoPuntoNome + vbCrLf + "Secondo Punto"
                                PrimoPunto = 1
                            Case 1
                                TrovaPunto()
                                SecondoPuntoX = PuntoMouseX
                                SecondoPuntoY = PuntoMouseY
                                SecondoPuntoNome = PuntoMouseNome
                                Label1.Text = "Punto Allineato" + vbCrLf + "Primo Punto=" + PrimoPuntoNome + vbCrLf + "Secondo Punto=" + SecondoPuntoNome
                                PuntoAllineato()
                                PrimoPunto = 0
                                Label1.Text = "Punto Allineato" + vbCrLf + "Primo Punto"
                        End Select
                    Case Punto_Distanza
                        ' Punto_Distanza takes two clicks and then calls PuntoDistanza.
                        Select Case PrimoPunto
                            Case 0
                                TrovaPunto()
                                PrimoPuntoX = PuntoMouseX
                                PrimoPuntoY = PuntoMouseY
                                PrimoPuntoNome = PuntoMouseNome
                                Label1.Text = "Punto Distanza" + vbCrLf + "Primo Punto=" + PrimoPuntoNome + vbCrLf + "Secondo Punto"
                                PrimoPunto = 1
                            Case 1
                                TrovaPunto()
                                SecondoPuntoX = PuntoMouseX
                                SecondoPuntoY = PuntoMouseY
                                SecondoPuntoNome = PuntoMouseNome
                                Label1.Text = "Punto Distanza" + vbCrLf + "Primo Punto=" + PrimoPuntoNome + vbCrLf + "Secondo Punto=" + SecondoPuntoNome
                                PuntoDistanza()
                                PrimoPunto = 0
                                Label1.Text = "Punto Distanza" + vbCrLf + "Primo Punto"
                        End Select
                    Case Punto_Sposta
                        ' Punto_Sposta takes a source point and a destination point.
                        Select Case PrimoPunto
                            Case 0
                                TrovaPunto()
                                PrimoPuntoX = PuntoMouseX
                                PrimoPuntoY = PuntoMouseY
                                PrimoPuntoNome = PuntoMouseNome
                                Label1.Text = "Punto SPOSTA" + vbCrLf + "DAL Punto=" + PrimoPuntoNome + vbCrLf + "AL Punto"
                                PrimoPunto = 1
                                ' The first point's index is kept in PuntoIndice1 because the
                                ' second click calls TrovaPunto again before PuntoSposta runs.
                                PuntoIndice1 = PuntoIndice
                            Case 1
                                TrovaPunto()
                                SecondoPuntoX = PuntoMouseX
                                SecondoPuntoY = PuntoMouseY
                                SecondoPuntoNome = PuntoMouseNome
                                Label1.Text = "Punto SPOSTA" + vbCrLf + "DAL Punto=" + PrimoPuntoNome + vbCrLf + "AL Punto=" + SecondoPuntoNome
                                PuntoSposta()
                                PrimoPunto = 0
                                Label1.Text = "Punto SPOSTA" + vbCrLf + "DAL Punto"
                        End Select
                    Case Punto_Squadro
                        ' Punto_Squadro takes two clicks and then calls PuntoSquadro.
                        Select Case PrimoPunto
                            Case 0
                                TrovaPunto()
                                PrimoPuntoX = PuntoMouseX
                                PrimoPuntoY = PuntoMouseY
                                PrimoPuntoNome = PuntoMouseNome
                                Label1.Text = "Punto Squadro" + vbCrLf + "Primo Punto=" + PrimoPuntoNome + vbCrLf + "Secondo Punto"
                                PrimoPunto = 1
                            Case 1
                                TrovaPunto()
                                SecondoPuntoX = PuntoMouseX
                                SecondoPuntoY = PuntoMouseY
                                SecondoPuntoNome = PuntoMouseNome
                                Label1.Text = "Punto Squadro" + vbCrLf + "Primo Punto=" + PrimoPuntoNome + vbCrLf + "Secondo Punto=" + SecondoPuntoNome
                                PuntoSquadro()
                                PrimoPunto = 0
                                Label1.Text = "Punto Squadro" + vbCrLf + "Primo Punto"
                        End Select
                    Case Info_Distanza2P
                        ' Info_Distanza2P reports the plane distance and the differences between
                        ' two clicked points.
                        Select Case PrimoPunto
                            Case 0
                                TrovaPunto()
                                PrimoPuntoX = PuntoMouseX
                                PrimoPuntoY = PuntoMouseY
                                PrimoPuntoNome = PuntoMouseNome
                                Label1.Text = "Info Distanza 2P" + vbCrLf + PrimoPuntoNome + vbCrLf + "Secondo Punto"
                                PrimoPunto = 1
                            Case 1
                                TrovaPunto()
                                SecondoPuntoX = PuntoMouseX
                                SecondoPuntoY = PuntoMouseY
                                SecondoPuntoNome = PuntoMouseNome
                                ' Euclidean distance: points (0,0) and (3,4) give 5, shown as
                                ' "5.000".
                                Dim Distanza As Double = Math.Sqrt((SecondoPuntoX - PrimoPuntoX) ^ 2 + (SecondoPuntoY - PrimoPuntoY) ^ 2)
                                Dim TMPS As String = Replace(Format(Distanza, "#####0.000"), ",", ".")
                                ' Each point is listed as name, Y (north), X (east). Because the
                                ' comma-to-dot replacement runs on the whole text, it also changes
                                ' commas inside point names.
                                TMPS = PrimoPuntoNome + " " + PrimoPuntoY.ToString + " " + PrimoPuntoX.ToString + vbCrLf + SecondoPuntoNome + " " + SecondoPuntoY.ToString + " " + SecondoPuntoX.ToString + vbCrLf + "Distanza = " + TMPS + vbCrLf + "DX = " + (SecondoPuntoX - PrimoPuntoX).ToString + vbCrLf + "DY = " + (SecondoPuntoY - PrimoPuntoY).ToString
                                TMPS = Replace(TMPS, ",", ".")
                                MsgBox(TMPS)
                                PrimoPunto = 0
                                Label1.Text = "Info Distanza 2P" + vbCrLf + "Primo Punto"
                                Dim TempS = ""
                                ' Dir returns an empty string when the file is missing, so the
                                ' first measurement starts a new file. Otherwise the old text is
                                ' read back and the new entry is appended at the end.
                                If Dir(CartellaOK_Geo & "\temp\DISTANZE.txt") <> "" Then
                                    TempS = My.Computer.FileSystem.ReadAllText(CartellaOK_Geo & "\temp\DISTANZE.txt")
                                End If
                                TempS += TMPS + vbCrLf
                                ' The whole file is rewritten in ASCII, so characters outside
                                ' ASCII are not kept.
                                My.Computer.FileSystem.WriteAllText(CartellaOK_Geo & "\temp\DISTANZE.txt", TempS, False, System.Text.Encoding.ASCII)
                        End Select


                    Case Info_Punto
                        TrovaPunto()
                        PrimoPuntoX = PuntoMouseX
                        PrimoPuntoY = PuntoMouseY
                        PrimoPuntoNome = PuntoMouseNome
                        Dim TempS = ""
                        ' The clipboard is emptied before the question, so it stays empty when the
                        ' answer is No.
                        Clipboard.Clear()
                        TempS = "INFO_PUNTO|Nome|Nord|Est|" + vbCrLf + PrimoPuntoNome + "|" + Replace(Format(PrimoPuntoY, "#############0.0000"), ",", ".") + "|" + Replace(Format(PrimoPuntoX, "#############0.0000"), ",", ".") + "|"
                        If MsgBox(TempS + vbCrLf + "Copiare il Punto? ", vbYesNo, "Copiare in Memoria") = vbYes Then
                            ' The saved and copied text drops the INFO_PUNTO prefix shown in the
                            ' message, and coordinates carry four decimals with a dot.
                            TempS = "Nome|Nord|Est|" + vbCrLf + PrimoPuntoNome + "|" + Replace(Format(PrimoPuntoY, "#############0.0000"), ",", ".") + "|" + Replace(Format(PrimoPuntoX, "#############0.0000"), ",", ".") + "|"
                            My.Computer.FileSystem.WriteAllText(CartellaOK_Geo & "\temp\info_punto.TXT", TempS, False, System.Text.Encoding.ASCII)
                            Clipboard.SetText(TempS)
                        End If
                    Case Punto_Elimina
                        TrovaPunto()
                        ' A negative PuntoIndice means no point was found at the click.
                        If PuntoIndice < 0 Then
                            MsgBox("Indicare un Punto!")
                            Exit Sub
                        End If
                        ' The point is not taken out of the array; only its Codice is set to KILL.
                        Punto(PuntoIndice).Codice = "KILL"
                    Case Punto_Rinomina
                        TrovaPunto()
                        If PuntoIndice < 0 Then
                            MsgBox("Indicare un Punto!")
                            Exit Sub
                        End If
                        ' The point takes the name in Configura.NuovoNomePunto, and
                        ' IncrementaNuovoNome advances it, so the label shows the name the next
                        ' click will give.
                        Punto(PuntoIndice).Nome = Configura.NuovoNomePunto
                        IncrementaNuovoNome()
                        Label1.Text = "Punto RINOMINA" + vbCrLf + "Indica il Punto " + Configura.NuovoNomePunto
                        Label1.Visible = True
                    Case Info_MisurateDa1PF
                        TrovaPunto()
                        ' Only points whose name starts with PF, in any case, are handled; any
                        ' other click leaves without a redraw.
                        If Mid(UCase(PuntoMouseNome), 1, 2) <> "PF" Then Exit Sub
                        ListaMisurate.Clear()
                        ' SplitEMP is scanned up to UBound-1, picking lines tagged "6|DISTANZA|"
                        ' that mention the clicked point.
                        For i = 0 To UBound(SplitEMP) - 1
                            If InStr(SplitEMP(i), "6|DISTANZA|") > 0 And InStr(SplitEMP(i), "|" + PuntoMouseNome + "|") > 0 Then
                                Dim Vet() As String = Split(SplitEMP(i), "|")
                                Dim Tmp As String
                                ' The two point names are ordered by string comparison, so a pair
                                ' measured in either direction gets the same key. Example:
                                ' "P2","PF1" and "PF1","P2" both become "P2-PF1".
                                If Vet(2) > Vet(3) Then
                                    Tmp = Vet(3) + "-" + Vet(2)
                                Else
                                    Tmp = Vet(2) + "-" + Vet(3)
                                End If
                                Tmp = Tmp + " " + Vet(4) + " " + Vet(5) + " " + Vet(6)
                                ListaMisurate.Add(Tmp)
                            End If
                        Next
                        ' Sorting puts equal keys next to each other, so each pair's measurements
                        ' form one run.
                        ListaMisurate.Sort()
                        Dim Tosto, TmpS As String
                        Dim V, Vsucc As Array
                        Tosto = ""
                        Dim Contamedie As Long = 0
                        Dim somma As Double = 0
                        ' Each run is closed when the next entry's key differs. The first value
                        ' after the key is summed and averaged, and a "Media = average count" line
                        ' is written. Example: "A 10.000", "A 10.004", "B 20" gives Media 10.002
                        ' over 2 for A.
                        For i = 0 To ListaMisurate.Count - 2
                            V = Split(ListaMisurate(i), " ")
                            Vsucc = Split(ListaMisurate(i + 1), " ")
                            If V(0) <> Vsucc(0) Then
                                somma += Val(V(1))
                                Contamedie += 1
                                Tosto = Tosto + ListaMisurate(i) + vbCrLf
                                somma = somma / Contamedie
                                Tosto = Tosto + "                      Media = " + Replace(Format(somma, "########0.000"), ",", ".") + " " + Format(Contamedie, "####0") + vbCrLf
                                somma = 0
                                Contamedie = 0
                            Else
                                Tosto = Tosto + ListaMisurate(i) + vbCrLf
                                somma += Val(V(1))
                                Contamedie += 1
                            End If
                        Next
                        ' With no matches the loop did not run, and the handler leaves before
                        ' reading any entry.
                        If ListaMisurate.Count < 1 Then
                            MsgBox("Nessuna Misurata trovata!")
                            Exit Sub
                        End If
                        ' After the loop i equals Count-1, the last entry, which the loop never
                        ' closes; it is closed here. With one entry the loop does not run and i
                        ' stays 0.
                        Tosto = Tosto + ListaMisurate(i) + vbCrLf
                        Vsucc = Split(ListaMisurate(i), " ")
                        somma += Val(Vsucc(1))
                        Contamedie += 1
                        somma = somma / Contamedie
                        Tosto = Tosto + "                      Media = " + Replace(Format(somma, "########0.000"), ",", ".") + " " + Format(Contamedie, "####0") + vbCrLf
                        Clipboard.Clear()
                        Clipboard.SetText(Tosto)
                        ' The report is copied to the clipboard and also written to INFO.TXT in
                        ' the temp folder.
                        My.Computer.FileSystem.WriteAllText(CartellaOK_Geo & "\temp\INFO.TXT", Tosto, False, System.Text.Encoding.ASCII)
                        TmpS = OK_Geo.CartellaOK_Geo & "\temp\INFO.TXT"
                        ' The result file is opened in Notepad.
                        Process.Start("NOTEPAD.EXE", """" & TmpS & """")
                    Case Cornice
                        ' Cornice and Info_Punto1 each act on a single click, with no step
                        ' counter.
                        SelezionaRaster()
                    Case Info_Punto1
                        GeoreferenziaRaster()
                    Case Cornice2, Scala_Grafica2, Sposta_Raster2p
                        ' TrovaPunto runs once before the step switch, so both clicks of these
                        ' raster commands use the point it finds.
                        TrovaPunto()
                        Select Case PrimoPunto
                            Case 0
                                PrimoPuntoX = PuntoMouseX
                                PrimoPuntoY = PuntoMouseY
                                ' Only the first label line, the command title, is kept, and the
                                ' prompt below it changes.
                                Label1.Text = Split(Label1.Text, vbCrLf)(0) + vbCrLf + "Secondo Punto"
                                PrimoPunto = 1
                            Case 1
                                SecondoPuntoX = PuntoMouseX
                                SecondoPuntoY = PuntoMouseY
                                ' The step is reset before GeoreferenziaRaster is called, so a new
                                ' pair can start right after.
                                PrimoPunto = 0
                                GeoreferenziaRaster()
                                Label1.Text = Split(Label1.Text, vbCrLf)(0) + vbCrLf + "Primo Punto"
                        End Select
                End Select
        End Select
        ' Reached by every path that does not exit early; clicks outside a raster, refused points
        ' and empty searches leave without redrawing.
        Ridisegna2()
    End Sub


End Class
