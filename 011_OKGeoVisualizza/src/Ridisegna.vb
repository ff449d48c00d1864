' Renders the map view into a new bitmap the size of Form1.PictureBox1, then shows it in the
' picture box and sets the form title. Every world coordinate goes through one mapping: subtract
' the view centre (CentroX, CentroY), multiply by Scala, and negate Y so that larger world Y is
' higher on screen. Layers are painted in a fixed order, each over the one before: raster images,
' proposed lines, extract and survey lines, point crosses, point labels, proposed parcel labels,
' extent frame, 100-unit grid, precision crosshair, Gauss polyline and the pixel-selection box.
' Pens, brushes, toggles and the data arrays are shared module-level state that the routine reads
' and restyles in place, so pen and brush colours set here are still set after it returns.
Imports System.IO
Imports System.Drawing.Drawing2D
Imports OK_GeoVisualizza.RoutineComuni.Configura

Module Ridisegna
    ''' <summary>
    ''' Holds the most recent rendered frame. Each call to Ridisegna2 replaces it with a new bitmap
    ''' and assigns it to PictureBox1.Image.
    ''' </summary>
    Public Image1 As System.Drawing.Bitmap
    Public Coloredellosfondo As Color = Color.Transparent
    ''' <summary>
    ''' Builds the whole frame in a single pass with one Graphics object. Each layer is optional and
    ''' is gated by its own module-level flag, which must equal 1 to draw. Items whose projected
    ''' position falls off the canvas are skipped.
    ''' </summary>
    Public Sub Ridisegna2()

        ' The form colour is applied again on every redraw, so a change to ColoreForm1 takes
        ' effect the next time the view is drawn.
        Form1.BackColor = ColoreForm1

        ' J is the per-item draw flag shared by every loop. Only the value 1 draws; 0, -1 or any
        ' other toggle value skips the item.
        Dim J As Integer = 0
        Dim x1ris As Double, y1ris As Double, x2ris As Double, y2ris As Double
        Dim larghezza As Integer = Form1.PictureBox1.Width, Altezza As Integer = Form1.PictureBox1.Height
        Dim Px1 As Single, Py1 As Single, Px2 As Single, Py2 As Single, ImmagineX As Single, ImmagineY As Single
        ' Both fonts are created on each call and released in the Finally block, so their size
        ' follows whatever AltezzaFont is at that moment.
        Dim drawFontballo As New Font("Calibri", AltezzaFont, FontStyle.Regular)
        Dim drawFontballo2 As New Font("Calibri", AltezzaFont, FontStyle.Regular)

        Dim Raggio, Visibile As Integer
        Dim PartiNome As Object

        Dim PCx, PCy As Single
        Dim MDCx, MDCy As Single

        ' A zero scale would collapse every point onto the view centre, and a negative one would
        ' mirror the drawing, so any value that is not positive falls back to 1.
        If Scala <= 0 Then Scala = 1
        CalcolaLimitiDisegno()

        ' These dash styles are reset at the start of every redraw because later code changes
        ' them: raster outlines set PennaMosaico to DashDot and green, and the grid recolours it.
        PennaCursori.DashStyle = DashStyle.Solid
        PennaMisurate.DashStyle = DashStyle.Dash
        PennaMosaico.DashStyle = DashStyle.Solid
        PennasCHEMA.DashStyle = DashStyle.Dash

        ' A fresh bitmap is created on each call and sized to the picture box, so a resized box
        ' gets a matching canvas. A zero width or height makes the Bitmap constructor throw before
        ' the Try block starts.
        Image1 = New Bitmap(Form1.PictureBox1.Width, Form1.PictureBox1.Height)
        Image1.MakeTransparent(Color.White)
        Dim PartiParticella As Object
        Dim PX As Single, PY As Single
        ' These canvas bounds in pixels are used to cull line endpoints, point crosses and labels.
        Dim larghezzaPic As Single = Form1.PictureBox1.Width
        Dim altezzaPic As Single = Form1.PictureBox1.Height
        Dim Contatore As Long
        Dim Contatore2 As Long
        Dim STempPNG As String

        Dim PennaPNG As Pen
        PennaPNG = New Pen(System.Drawing.Color.Red, 2)

        ' The raster loop uses the picture box width to set its minimum image size.
        Dim xPic As Single = Form1.PictureBox1.Width
        DimensioneShermo()

        ' The Graphics object is disposed in the Finally block even when drawing throws.
        Dim g As Graphics = Graphics.FromImage(Image1)

        Try

            If RasterTot > 0 Then
                For Contatore = 0 To RasterTot - 1

                    ' A raster is anchored at its top-left world corner (XPNG, YPNG) and extends
                    ' Base*ScalaPNG to the right and Altezza*ScalaPNG downward. It is culled when
                    ' it lies entirely right of, below, left of or above the Schermo window. For
                    ' example, XPNG 100, Base 200 and ScalaPNG 0.5 give a right edge at 200, so
                    ' the raster is culled when SchermoX1 is 250.
                    Visibile = 1
                    If PNG(Contatore).XPNG > SchermoX2 Then
                        Visibile = -1
                    ElseIf PNG(Contatore).YPNG < SchermoY1 Then
                        Visibile = -1
                    ElseIf PNG(Contatore).XPNG + (PNG(Contatore).Base * PNG(Contatore).ScalaPNG) < SchermoX1 Then
                        Visibile = -1
                    ElseIf PNG(Contatore).YPNG - (PNG(Contatore).Altezza * PNG(Contatore).ScalaPNG) > SchermoY2 Then
                        Visibile = -1
                    End If
                    If Visibile = 1 Then

                        ' The anchor goes through the standard world-to-screen mapping. The size
                        ' is the world size multiplied by Scala, with no centre offset because it
                        ' is a length rather than a position.
                        PX = Convert.ToSingle(((PNG(Contatore).XPNG - CentroX) * Scala))
                        PY = Convert.ToSingle(((PNG(Contatore).YPNG - CentroY) * Scala * -1))
                        ImmagineX = Convert.ToSingle((PNG(Contatore).Base * PNG(Contatore).ScalaPNG) * Scala)
                        ImmagineY = Convert.ToSingle((PNG(Contatore).Altezza * PNG(Contatore).ScalaPNG) * Scala)
                        ' White pixels are made transparent on every visible draw, so layers
                        ' painted earlier show through the raster and through its overlay.
                        PNG(Contatore).PNGImmagine.MakeTransparent(Color.White)
                        If Not PNG(Contatore).PNGImmagineSC Is Nothing Then PNG(Contatore).PNGImmagineSC.MakeTransparent(Color.White)

                        ' AA
                        If AntiAliasing = -1 Then
                            ' Once nearest-neighbour interpolation is set, it stays in force for
                            ' the remaining rasters until it is restored after the loop.
                            g.InterpolationMode = Drawing2D.InterpolationMode.NearestNeighbor
                        End If


                        ' draw image with / without transformations
                        PNG(Contatore).Rotazione = 0.0F
                        If PNG(Contatore).Rotazione <> 0.0F Then
                            g.TranslateTransform(PX, PY)
                            g.RotateTransform(PNG(Contatore).Rotazione)
                            PX = 0.0F
                            PY = 0.0F
                        End If

                        ' A raster image is painted only when it is wider on screen than one
                        ' twentieth of the canvas. For example, with an 800 px box it must be
                        ' wider than 40 px. Smaller rasters still get their outline and their
                        ' selection frame.
                        If ImmagineX > xPic / 20 Then

                            ' The base image and its overlay are toggled separately. The overlay,
                            ' when present, is drawn second in the same rectangle, so it sits on
                            ' top.
                            If MappaSino > 0 Then g.DrawImage(PNG(Contatore).PNGImmagine, PX, PY, ImmagineX, ImmagineY)
                            If MappaSinoSC > 0 Then If Not PNG(Contatore).PNGImmagineSC Is Nothing Then g.DrawImage(PNG(Contatore).PNGImmagineSC, PX, PY, ImmagineX, ImmagineY)

                        End If

                        ' The outline option labels each raster with its file name at the top-left
                        ' corner. It also leaves PennaMosaico dash-dotted and green until the next
                        ' reset or the grid recolour.
                        If ContornoMappa = 1 Then
                            g.DrawString(IO.Path.GetFileName(PNG(Contatore).PNGNome), drawFontballo, drawBrush, PX, PY)
                            PennaMosaico.DashStyle = DashStyle.DashDot
                            PennaMosaico.Color = Color.Green
                            g.DrawRectangle(PennaMosaico, PX, PY, ImmagineX, ImmagineY)
                        End If

                        ' The raster whose index equals RasterSelezionato gets an extra frame with
                        ' TipoRasterselezionato.
                        If RasterSelezionato = Contatore Then g.DrawRectangle(TipoRasterselezionato, PX, PY, ImmagineX, ImmagineY)
                    End If
                    ' reset transformations
                    g.ResetTransform()
                Next
            End If


            ' The interpolation mode is restored so the vector layers below are not drawn with the
            ' nearest-neighbour setting from the raster pass.
            g.InterpolationMode = Drawing2D.InterpolationMode.Default

            ' This flag gates the proposed lines, every Linea segment and both point passes. The
            ' proposed parcel labels and everything after them sit outside this block.
            If EstrattoSiNo = 1 Then

                If PropostaSiNo = 1 Then

                    ' The colour code is read by letter: "R" makes the line red, anything else
                    ' black. "T" makes it dashed, "P" dotted, otherwise solid. The dash test runs
                    ' last and overrides the width, so "RT" gives red dashed width 2 and "R" alone
                    ' gives red solid width 3.
                    For Contatore = 0 To NumeroLineeP - 1    ' linee refilate
                        If InStr(LineaPColore(Contatore), "R") > 0 Then
                            PennaProposta.Color = Color.Red
                            PennaProposta.Width = 3
                        Else
                            PennaProposta.Color = Color.Black
                            PennaProposta.Width = 3
                        End If
                        If InStr(LineaPColore(Contatore), "T") > 0 Then
                            PennaProposta.DashStyle = DashStyle.Dash
                            PennaProposta.Width = 2
                        ElseIf InStr(LineaPColore(Contatore), "P") > 0 Then
                            PennaProposta.DashStyle = DashStyle.Dot
                            PennaProposta.Width = 2
                        Else
                            PennaProposta.DashStyle = DashStyle.Solid
                            PennaProposta.Width = 3
                        End If
                        ' Proposed lines store their endpoints as indexes into the PuntoX/PuntoY
                        ' arrays, not as coordinates.
                        Px1 = Convert.ToSingle(((PuntoX(LineaP1(Contatore)) - CentroX) * Scala))
                        Py1 = Convert.ToSingle(((PuntoY(LineaP1(Contatore)) - CentroY) * Scala * -1))
                        Px2 = Convert.ToSingle(((PuntoX(LineaP2(Contatore)) - CentroX) * Scala))
                        Py2 = Convert.ToSingle(((PuntoY(LineaP2(Contatore)) - CentroY) * Scala * -1))
                        g.DrawLine(PennaProposta, Px1, Py1, Px2, Py2)
                    Next

                End If

                ' Each segment's pen is chosen by its Codice. J stays 0 unless a case sets it to
                ' 1, which is how a code can be styled but still not drawn.
                For Contatore = 0 To LineaTot - 1
                    J = 0
                    Px1 = ((Linea(Contatore).X1 - CentroX) * Scala)
                    Py1 = ((Linea(Contatore).Y1 - CentroY) * Scala * -1)
                    Px2 = ((Linea(Contatore).X2 - CentroX) * Scala)
                    Py2 = ((Linea(Contatore).Y2 - CentroY) * Scala * -1)

                    Select Case Linea(Contatore).Codice
                        ' This code never sets J, so only its circle is drawn and the segment
                        ' itself is never drawn.
                        Case "PUNTIVICINI"             ' nuovissimo
                            PennaLinea.Color = Color.Black
                            PennaLinea.Width = 4
                            PennaLinea.DashStyle = DashStyle.Solid
                            ' The radius is the full segment length, rounded to a whole pixel
                            ' because Raggio is an Integer, and the circle is centred on the
                            ' midpoint. For example, endpoints (0,0) and (30,40) give radius 50
                            ' around (15,20). The circle is drawn before the off-canvas test and
                            ' ignores Congela.
                            Raggio = Math.Sqrt((Px2 - Px1) ^ 2 + (Py2 - Py1) ^ 2)
                            g.DrawEllipse(PennaLinea, (Px1 + Px2) / 2 - Raggio, (Py1 + Py2) / 2 - Raggio, Raggio * 2, Raggio * 2)
                        Case "RILIEVO_RC"
                            PennaLinea.Color = Color.Red
                            PennaLinea.Width = 2
                            PennaLinea.DashStyle = DashStyle.Solid
                            J = 1
                        Case "RILIEVO_RP"
                            PennaLinea.Color = Color.Red
                            PennaLinea.Width = 1
                            PennaLinea.DashStyle = DashStyle.Dash
                            J = 1
                        Case "RILIEVO_RT"
                            PennaLinea.Color = Color.Red
                            PennaLinea.Width = 1
                            PennaLinea.DashStyle = DashStyle.Dot
                            J = 1
                        Case "RILIEVO_NC"
                            PennaLinea.Color = Color.Black
                            PennaLinea.Width = 1
                            PennaLinea.DashStyle = DashStyle.Solid
                            J = 1
                        Case "RILIEVO_NP"
                            PennaLinea.Color = Color.Black
                            PennaLinea.Width = 1
                            PennaLinea.DashStyle = DashStyle.Dot
                            J = 1
                        Case "RILIEVO_NT"
                            PennaLinea.Color = Color.Black
                            PennaLinea.Width = 1
                            PennaLinea.DashStyle = DashStyle.Dash
                            J = 1
                        Case "RILIEVO_MI"
                            PennaLinea.Color = Color.Blue
                            PennaLinea.Width = 1
                            PennaLinea.DashStyle = DashStyle.Dash
                            J = 1
                        Case "RILIEVO_SC"
                            PennaLinea.Color = Color.Green
                            PennaLinea.Width = 2
                            PennaLinea.DashStyle = DashStyle.Dot
                            J = 1
                        Case "RILIEVO_PF"
                            PennaLinea.Color = Color.Green
                            PennaLinea.Width = 1
                            PennaLinea.DashStyle = DashStyle.Dot
                            J = 1

                        ' When MisurateSiNo is not 1, J stays 0 and measured extract lines are not
                        ' drawn.
                        Case "ESTRATTO_MI"
                            If MisurateSiNo = 1 Then
                                PennaLinea.Color = Color.Blue
                                PennaLinea.Width = 1
                                PennaLinea.DashStyle = DashStyle.Dash
                                J = 1
                            End If
                        Case "ESTRATTO_SC"
                            If EstrattoSiNo = 1 Then
                                PennaLinea.Color = Color.PaleVioletRed
                                PennaLinea.Width = 2
                                PennaLinea.DashStyle = DashStyle.Dot
                                J = 1
                            End If
                        Case "ESTRATTO_PA" 'Partizione
                            If EstrattoSiNo = 1 Then
                                PennaLinea.Color = Color.Green
                                PennaLinea.Width = 3
                                PennaLinea.DashStyle = DashStyle.Solid
                                J = 1
                            End If
                        Case "ESTRATTO_FA" 'Fabbricato
                            If EstrattoSiNo = 1 Then
                                PennaLinea.Color = Color.Magenta
                                PennaLinea.Width = 3
                                PennaLinea.DashStyle = DashStyle.Solid
                                J = 1
                            End If
                        Case "ESTRATTO_NT" 'Fabbricato non trasportabile da X ad Y
                            If EstrattoSiNo = 1 Then
                                PennaLinea.Color = Color.Black
                                PennaLinea.Width = 2
                                PennaLinea.DashStyle = DashStyle.Dash
                                J = 1
                            End If
                        Case "PROPOSTA_PA" 'Partizione
                            PennaLinea.Color = Color.Green
                            PennaLinea.Width = 3
                            PennaLinea.DashStyle = DashStyle.Solid
                            J = 1
                        Case "PROPOSTA_FA" 'Fabbricato
                            PennaLinea.Color = Color.Magenta
                            PennaLinea.Width = 3
                            PennaLinea.DashStyle = DashStyle.Solid
                            J = 1
                        Case "MAPPA_CORNICE"
                            PennaLinea.Color = Color.Magenta
                            PennaLinea.Width = 2
                            PennaLinea.DashStyle = DashStyle.Solid
                            J = 1
                        Case "MAPPA_GRIGLIA"
                            PennaLinea.Color = Color.Orange
                            PennaLinea.Width = 1
                            PennaLinea.DashStyle = DashStyle.Solid
                            J = 1
                        ' Any unrecognised code is drawn like a proposed partition line: green,
                        ' solid, width 3.
                        Case Else
                            PennaLinea.Color = Color.Green
                            PennaLinea.Width = 3
                            PennaLinea.DashStyle = DashStyle.Solid
                            J = 1
                    End Select
                    ' A segment is dropped only when both endpoints lie past the same canvas edge.
                    ' A segment that crosses the canvas with its ends on opposite sides is still
                    ' drawn, for example Px1 = -10 and Px2 = 900 on an 800 px canvas.
                    If Px1 < 0 And Px2 < 0 Then J = -1
                    If Px1 > larghezzaPic And Px2 > larghezzaPic Then J = -1
                    If Py1 < 0 And Py2 < 0 Then J = -1
                    If Py1 > altezzaPic And Py2 > altezzaPic Then J = -1
                    ' Segments with a non-zero Congela are skipped whatever their style.
                    If Linea(Contatore).Congela = 0 And J = 1 Then g.DrawLine(PennaLinea, Px1, Py1, Px2, Py2)
                Next


                If PuntoTot > 0 Then

                    ' disegna prima i segni e poi i nomi :-)

                    PennaSimboli.Color = Color.Red

                    ' This first pass draws a cross for each point. J starts at -1, and codes tied
                    ' to a toggle copy that toggle's value, so only a toggle equal to 1 draws.
                    ' ESTRATTO_FF, ESTRATTO_PP, KILL, RASTER and unrecognised codes leave J at -1
                    ' and get no cross.
                    For Contatore = 0 To PuntoTot - 1
                        J = -1
                        Select Case Punto(Contatore).Codice
                            Case "ESTRATTO_FF" 'Fiduciali
                                PennaSimboli.Color = Color.Magenta
                                J = -1
                            Case "ESTRATTO_PP" 'Punti Fissi
                                PennaSimboli.Color = Color.Green
                                J = -1
                            Case "ESTRATTO_LL" 'Linea della Partizione
                                PennaSimboli.Color = Color.Black
                                J = PuntiSiNo
                            Case "ESTRATTO_PF" 'Punti Fissi
                                PennaSimboli.Color = Color.Red
                                J = PFSINO


                            Case "ESTRATTO_TT"
                                PennaSimboli.Color = Color.Black
                                J = ToponimiSINO
                            Case "ESTRATTO_SS"
                                PennaSimboli.Color = Color.Green
                                J = GraffaSINO
                            Case "ESTRATTO_**"
                                PennaSimboli.Color = Color.Black
                                J = PuntiSiNo
                            Case "ESTRATTO_%%"
                                PennaSimboli.Color = Color.Red
                                J = PuntiSiNo
                            Case "ESTRATTO_@@"
                                PennaSimboli.Color = Color.Black
                                J = PuntiSiNo
                            Case "ESTRATTO_##"
                                PennaSimboli.Color = Color.Black
                                J = PuntiSiNo
                            Case "ESTRATTO_XX"
                                PennaSimboli.Color = Color.Black
                                J = PuntiSiNo
                            Case "RILIEVO_**"
                                PennaSimboli.Color = Color.Black
                                J = PuntiSiNo
                            Case "RASTER"
                                PennaSimboli.Color = Color.Red
                            Case "KILL"
                                J = -1
                            Case Else
                                PennaSimboli.Color = Color.Red
                        End Select
                        ' The cross arms reach altezzaPic/HSimboli pixels on each side of the
                        ' point. For example, a 600 px canvas with HSimboli 100 gives 6 px arms
                        ' and a 12 px cross.
                        Px1 = Convert.ToSingle(((Punto(Contatore).X1 - CentroX) * Scala))
                        Py1 = Convert.ToSingle(((Punto(Contatore).Y1 - CentroY) * Scala * -1) - (altezzaPic / HSimboli))
                        Px2 = Convert.ToSingle(((Punto(Contatore).X1 - CentroX) * Scala))
                        Py2 = Convert.ToSingle(((Punto(Contatore).Y1 - CentroY) * Scala * -1) + (altezzaPic / HSimboli))
                        PCx = Convert.ToSingle(((Punto(Contatore).X1 - CentroX) * Scala) - (altezzaPic / HSimboli))
                        PCy = Convert.ToSingle(((Punto(Contatore).Y1 - CentroY) * Scala * -1))
                        MDCx = Convert.ToSingle(((Punto(Contatore).X1 - CentroX) * Scala) + (altezzaPic / HSimboli))
                        MDCy = Convert.ToSingle(((Punto(Contatore).Y1 - CentroY) * Scala * -1))
                        ' Culling tests only the cross centre, so a cross near an edge can be
                        ' clipped but is still drawn.
                        If Px1 < 0 Or Px1 > larghezzaPic Then J = -1
                        If PCy < 0 Or PCy > altezzaPic Then J = -1
                        If J = 1 Then
                            g.DrawLine(PennaSimboli, Px1, Py1, Px2, Py2)
                            g.DrawLine(PennaSimboli, PCx, PCy, MDCx, MDCy)
                        End If
                    Next

                    ' Labels sit one text line (drawPunti.Height) above the point's screen
                    ' position.
                    Dim TestoY As Single = drawPunti.Height


                    For Contatore = 0 To PuntoTot - 1

                        ' The label pass uses its own rules. ESTRATTO_FF, ESTRATTO_PP and
                        ' unrecognised codes are labelled even though they get no cross, while
                        ' KILL and RASTER are never labelled. Fiduciary labels are lifted by a
                        ' second text line.
                        J = -1
                        PX = Convert.ToSingle((Punto(Contatore).X1 - CentroX) * Scala)
                        PY = Convert.ToSingle((Punto(Contatore).Y1 - CentroY) * Scala * -1) - TestoY
                        Select Case Punto(Contatore).Codice
                            Case "ESTRATTO_FF" 'Fiduciali
                                drawBrush.Color = Color.Magenta
                                J = 1
                                PY = PY - TestoY

                            Case "ESTRATTO_PP" 'Punti Fissi
                                drawBrush.Color = Color.Green
                                J = 1
                            Case "ESTRATTO_LL" 'Linea della Partizione
                                drawBrush.Color = Color.Black
                                J = PuntiSiNo

                            Case "ESTRATTO_PF" 'Punti Fissi
                                drawBrush.Color = Color.Red
                                J = PFSINO

                            Case "ESTRATTO_TT"
                                drawBrush.Color = Color.Black
                                J = ToponimiSINO
                            Case "ESTRATTO_SS"
                                drawBrush.Color = Color.Green
                                J = GraffaSINO
                            Case "ESTRATTO_**"
                                drawBrush.Color = Color.Black
                                J = PuntiSiNo
                            Case "ESTRATTO_%%"
                                drawBrush.Color = Color.Red
                                J = PuntiSiNo
                            Case "ESTRATTO_@@"
                                drawBrush.Color = Color.Black
                                J = PuntiSiNo
                            Case "ESTRATTO_##"
                                drawBrush.Color = Color.Black
                                J = PuntiSiNo
                            Case "ESTRATTO_XX"
                                drawBrush.Color = Color.Black
                                J = PuntiSiNo

                            Case "RILIEVO_**"
                                drawBrush.Color = Color.Black
                                J = PuntiSiNo
                            Case "KILL"
                                J = -1
                            Case "RASTER"
                                drawBrush.Color = Color.Red
                            Case Else
                                drawBrush.Color = Color.Red
                                J = 1
                        End Select
                        ' A label is culled by its top-left anchor, so text that starts inside the
                        ' canvas but runs past the right edge is still drawn.
                        If PX < 0 Or PX > larghezzaPic Then J = -1
                        If PY < 0 Or PY > altezzaPic Then J = -1
                        If J = 1 Then
                            STempPNG = Punto(Contatore).Nome
                            ' When MostraAreaParticelle is not 1, ESTRATTO_PP names are cut at the
                            ' first "=", so "123=4500" shows "123". Names without "=" are shown
                            ' whole.
                            If MostraAreaParticelle <> 1 Then
                                If Punto(Contatore).Codice = "ESTRATTO_PP" Then
                                    PartiNome = Split(STempPNG, "=")
                                    STempPNG = PartiNome(0)
                                End If
                            End If

                            g.DrawString(STempPNG, drawFontballo, drawBrush, PX, PY)

                        End If
                    Next

                End If
            End If

            ' Names containing "+" are shown whole. Otherwise, with MostraNomeProposta = 0, only
            ' the second "-" field is shown, so "12-34" shows "34" (a name without "-" whole).
            ' These labels are not culled against the canvas.
            If PropostaSiNo = 1 Then
                For Contatore = 0 To NumeroParticelleP - 1
                    PX = Convert.ToSingle(((XParticellaP(Contatore) - CentroX) * Scala))
                    PY = Convert.ToSingle(((YParticellaP(Contatore) - CentroY) * Scala * -1))
                    If InStr(NParticellaP(Contatore), "+") > 0 Then
                        g.DrawString(NParticellaP(Contatore), drawFont1, drawBrush, PX, PY)
                    Else
                        If MostraNomeProposta = 0 Then
                            PartiParticella = Split(NParticellaP(Contatore), "-")
                            g.DrawString(PartiParticella(Math.Min(1, UBound(PartiParticella))), drawFont1, drawBrush, PX, PY)
                        Else
                            g.DrawString(NParticellaP(Contatore), drawFont1, drawBrush, PX, PY)
                        End If

                    End If
                Next
            End If
            ' The drawing extent is framed in red with four lines: the LimiteY1 edge, the Limitex1
            ' edge, the LimiteY2 edge and the Limitex2 edge.
            If IngombroDisegno = 1 Then
                PennaSimboli.Color = Color.Red
                Px1 = Convert.ToSingle(((Limitex1 - CentroX) * Scala))
                Py1 = Convert.ToSingle(((LimiteY1 - CentroY) * Scala * -1))
                Px2 = Convert.ToSingle(((Limitex2 - CentroX) * Scala))
                Py2 = Convert.ToSingle(((LimiteY1 - CentroY) * Scala * -1))
                g.DrawLine(PennaSimboli, Px1, Py1, Px2, Py2)
                x1ris = Px1
                y1ris = Py1
                x2ris = Px2
                Px1 = Convert.ToSingle(((Limitex1 - CentroX) * Scala))
                Py1 = Convert.ToSingle(((LimiteY1 - CentroY) * Scala * -1))
                Px2 = Convert.ToSingle(((Limitex1 - CentroX) * Scala))
                Py2 = Convert.ToSingle(((LimiteY2 - CentroY) * Scala * -1))
                g.DrawLine(PennaSimboli, Px1, Py1, Px2, Py2)
                y2ris = Py2
                Px1 = Convert.ToSingle(((Limitex1 - CentroX) * Scala))
                Py1 = Convert.ToSingle(((LimiteY2 - CentroY) * Scala * -1))
                Px2 = Convert.ToSingle(((Limitex2 - CentroX) * Scala))
                Py2 = Py1
                g.DrawLine(PennaSimboli, Px1, Py1, Px2, Py2)
                Px1 = Convert.ToSingle(((Limitex2 - CentroX) * Scala))
                Py1 = Convert.ToSingle(((LimiteY1 - CentroY) * Scala * -1))
                Px2 = Convert.ToSingle(((Limitex2 - CentroX) * Scala))
                Py2 = Convert.ToSingle(((LimiteY2 - CentroY) * Scala * -1))
                g.DrawLine(PennaSimboli, Px1, Py1, Px2, Py2)
            End If
            ' The grid uses a spacing of 100 world units, anchored at the multiple of 100 at or
            ' below each lower limit (Int floors). For example, Limitex1 1234 and Limitex2 1500
            ' give Righevert = Int(266/100)+1 = 3 and vertical lines at 1300, 1400 and 1500.
            ' Horizontal lines span the full extent width and vertical lines the full extent
            ' height.
            If GrigliaSINO = 1 Then
                PennaMosaico.Color = Color.Bisque
                Dim Righevert As Long = Int((Limitex2 - Limitex1) / 100) + 1
                Dim Righeorizz As Long = Int((LimiteY2 - LimiteY1) / 100) + 1
                x1ris = (Int(Limitex1 / 100) * 100) - CentroX
                y1ris = (Int(LimiteY1 / 100) * 100) - CentroY
                For Contatore = 1 To Righevert
                    ' The horizontal lines sit inside the column loop, so each one is drawn once
                    ' for every vertical line, Righevert times in total.
                    For Contatore2 = 1 To Righeorizz
                        Px1 = Convert.ToSingle(((Limitex1 - CentroX) * Scala))
                        Py1 = Convert.ToSingle(((y1ris + (100 * Contatore2)) * Scala * -1))
                        Px2 = Convert.ToSingle(((Limitex2 - CentroX) * Scala))
                        Py2 = Convert.ToSingle(((y1ris + (100 * Contatore2)) * Scala * -1))
                        g.DrawLine(PennaMosaico, Px1, Py1, Px2, Py2)
                    Next
                    Px1 = Convert.ToSingle(((x1ris + (100 * Contatore)) * Scala))
                    Py1 = Convert.ToSingle(((LimiteY1 - CentroY) * Scala * -1))
                    Px2 = Convert.ToSingle(((x1ris + (100 * Contatore)) * Scala))
                    Py2 = Convert.ToSingle(((LimiteY2 - CentroY) * Scala * -1))
                    g.DrawLine(PennaMosaico, Px1, Py1, Px2, Py2)
                Next
            End If
            ' The crosshair through AumentaPrecisioneX/AumentaPrecisioneY spans the drawing
            ' extent. It uses PennaSimboli in whatever colour it was last given above.
            If AumentaPrecisione = 1 Then
                Px1 = Convert.ToSingle(((Limitex1 - CentroX) * Scala))
                Py1 = Convert.ToSingle(((AumentaPrecisioneY - CentroY) * Scala * -1))
                Px2 = Convert.ToSingle(((Limitex2 - CentroX) * Scala))
                Py2 = Convert.ToSingle(((AumentaPrecisioneY - CentroY) * Scala * -1))
                g.DrawLine(PennaSimboli, Px1, Py1, Px2, Py2)
                Px1 = Convert.ToSingle(((AumentaPrecisioneX - CentroX) * Scala))
                Py1 = Convert.ToSingle(((LimiteY1 - CentroY) * Scala * -1))
                Px2 = Convert.ToSingle(((AumentaPrecisioneX - CentroX) * Scala))
                Py2 = Convert.ToSingle(((LimiteY2 - CentroY) * Scala * -1))
                g.DrawLine(PennaSimboli, Px1, Py1, Px2, Py2)
            End If

            ' Consecutive ListaGaussx/ListaGaussy pairs are joined into an open polyline. At least
            ' two points are needed, and ListaGaussy must hold at least as many entries as
            ' ListaGaussx.
            If ListaGaussx.Count > 1 Then
                For Contatore = 0 To ListaGaussx.Count - 2
                    Px1 = Convert.ToSingle(((ListaGaussx(Contatore) - CentroX) * Scala))
                    Py1 = Convert.ToSingle(((ListaGaussy(Contatore) - CentroY) * Scala * -1))
                    Px2 = Convert.ToSingle(((ListaGaussx(Contatore + 1) - CentroX) * Scala))
                    Py2 = Convert.ToSingle(((ListaGaussy(Contatore + 1) - CentroY) * Scala * -1))
                    g.DrawLine(PennaInfoArea, Px1, Py1, Px2, Py2)
                Next
            End If

            ' Width and height are the scaled differences of the two corners. Because screen Y is
            ' flipped, the rectangle's top is the screen Y of SelezionaPixelY1 minus the height,
            ' which is the screen Y of SelezionaPixelY2. For example, Y1 10, Y2 30, CentroY 0 and
            ' Scala 1 give height 20 and top -30.
            If SelezionaPixelSiNo = 1 Then
                PennaSelezionePixel.DashStyle = DashStyle.DashDotDot
                Px2 = Convert.ToSingle(((SelezionaPixelX2 - SelezionaPixelX1) * Scala))
                Py2 = Convert.ToSingle(((SelezionaPixelY2 - SelezionaPixelY1) * Scala))
                Px1 = Convert.ToSingle(((SelezionaPixelX1 - CentroX) * Scala))
                Py1 = Convert.ToSingle(((SelezionaPixelY1 - CentroY) * Scala * -1) - Py2)
                g.DrawRectangle(PennaSelezionePixel, Px1, Py1, Px2, Py2)
            End If

        Finally
            ' The cleanup runs even when drawing throws. The exception is not caught, so the
            ' assignment to the picture box below is then skipped and the previous frame stays on
            ' screen.
            If g IsNot Nothing Then
                g.Dispose()
            End If
            drawFontballo.Dispose() : drawFontballo2.Dispose() : PennaPNG.Dispose()
        End Try

        ' Refresh repaints the form at once instead of waiting for the next paint message, and the
        ' title is updated to the current file name at the same time.
        Form1.PictureBox1.Image = Image1
        Form1.Text = NomeDelFile
        Form1.Refresh()

    End Sub

End Module
