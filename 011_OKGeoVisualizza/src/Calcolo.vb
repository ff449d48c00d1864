' Builds new survey points from the coordinates picked on screen (PrimoPunto*, SecondoPunto*,
' TerzoPunto*), held in shared variables. Most routines show the NomePunto dialog, stop when it
' sets ContinuaSiNo to -1, and otherwise compute X/Y/Z into Configura. They then call
' AggiungiPunto with code "RILIEVO_**" and the selected raster as layer, redraw with Ridisegna2,
' and advance the name with IncrementaNuovoNome. PuntoDistanza and PuntoSposta instead move an
' existing point. CARPO supplies distance and azimuth, Salvaundo keeps the undo list and
' NumeroUnivoco builds a timestamp string.
Option Explicit On
Module Calcolo

    ''' <summary>
    ''' Midpoint of the first two picks in all three coordinates. Example: (0,0,0) and (10,4,2) give
    ''' (5,2,1).
    ''' </summary>
    Public Sub PuntoMedio()
        NomePunto.ShowDialog()
        If ContinuaSiNo = -1 Then
            Comando_Disegno = 0 : Exit Sub
        End If
        Configura.Nome = Configura.NuovoNomePunto
        Configura.X = (PrimoPuntoX + SecondoPuntoX) / 2
        Configura.Y = (PrimoPuntoY + SecondoPuntoY) / 2
        Configura.Z = (PrimoPuntoZ + SecondoPuntoZ) / 2
        Configura.Des = Configura.NuovaDescrizione
        Configura.Codice = "RILIEVO_**"
        AggiungiPunto(Configura.Nome, Configura.X, Configura.Y, Configura.Z, Configura.Des, Configura.Codice, RasterSelezionato.ToString)
        Ridisegna2()
        IncrementaNuovoNome()
    End Sub


    ''' <summary>
    ''' The new point is the foot of the perpendicular from the third picked point to the line
    ''' through the first two.
    ''' </summary>
    Public Sub PuntoPiede()
        NomePunto.ShowDialog()
        If ContinuaSiNo = -1 Then
            Comando_Disegno = 0 : Exit Sub
        End If
        Configura.Nome = Configura.NuovoNomePunto
        ' The third pick is projected onto the line through the first two, which two coincident
        ' picks do not define.
        If PrimoPuntoX = SecondoPuntoX And PrimoPuntoY = SecondoPuntoY Then MsgBox("Punti coincidenti!") : Exit Sub
        ' t is the projection parameter along the first-to-second vector. Example: picks (0,0),
        ' (10,0), (4,3) give t = 40/100 = 0.4 and foot (4,0). Z is interpolated with the same t. A
        ' t outside 0..1 places the foot beyond the segment.
        Dim t As Double = ((TerzoPuntoX - PrimoPuntoX) * (SecondoPuntoX - PrimoPuntoX) + (TerzoPuntoY - PrimoPuntoY) * (SecondoPuntoY - PrimoPuntoY)) / ((SecondoPuntoX - PrimoPuntoX) ^ 2 + (SecondoPuntoY - PrimoPuntoY) ^ 2)
        Configura.X = PrimoPuntoX + (SecondoPuntoX - PrimoPuntoX) * t
        Configura.Y = PrimoPuntoY + (SecondoPuntoY - PrimoPuntoY) * t
        Configura.Z = PrimoPuntoZ + (SecondoPuntoZ - PrimoPuntoZ) * t
        Configura.Des = Configura.NuovaDescrizione
        Configura.Codice = "RILIEVO_**"
        AggiungiPunto(Configura.Nome, Configura.X, Configura.Y, Configura.Z, Configura.Des, Configura.Codice, RasterSelezionato.ToString)
        Ridisegna2()
        IncrementaNuovoNome()
    End Sub


    Public Sub PuntoAllineato()
        NomePunto.ShowDialog()
        If ContinuaSiNo = -1 Then
            Comando_Disegno = 0 : Exit Sub
        End If
        ' Horizontal distance only, so coincident picks at different heights are also rejected.
        Configura.D = Math.Sqrt((PrimoPuntoX - SecondoPuntoX) ^ 2 + (PrimoPuntoY - SecondoPuntoY) ^ 2)
        ' Two coincident picks give no direction to go along.
        If Configura.D = 0 Then MsgBox("Punti coincidenti!") : Exit Sub
        Dim D As String
        D = InputBox("Distanza 2 Punti = " + Format(Configura.D, "####0.000") + vbCrLf + "Inserisci Distanza", "Punto in Allineamento")
        Configura.Distanza1 = Val(D)
        Configura.Nome = Configura.NuovoNomePunto
        ' Steps the typed distance along the unit direction, with Z scaled in proportion. Example:
        ' (0,0) and (3,4) with D = 5 and input 10 give (6,8). A negative value goes behind the
        ' first pick, and empty input gives 0, so the point lands on the first pick.
        Configura.X = PrimoPuntoX + (SecondoPuntoX - PrimoPuntoX) / Configura.D * Configura.Distanza1
        Configura.Y = PrimoPuntoY + (SecondoPuntoY - PrimoPuntoY) / Configura.D * Configura.Distanza1
        Configura.Z = PrimoPuntoZ + (SecondoPuntoZ - PrimoPuntoZ) / Configura.D * Configura.Distanza1
        Configura.Des = Configura.NuovaDescrizione
        Configura.Codice = "RILIEVO_**"
        AggiungiPunto(Configura.Nome, Configura.X, Configura.Y, Configura.Z, Configura.Des, Configura.Codice, RasterSelezionato.ToString)
        Ridisegna2()
        IncrementaNuovoNome()
    End Sub


    ''' <summary>
    ''' Moves the existing point PuntoIndice along the first-to-second direction instead of adding
    ''' one, so the name is not advanced. A distance of 0 or below is rejected.
    ''' </summary>
    Public Sub PuntoDistanza()
        If PuntoIndice < 0 Then
            Exit Sub
        End If
        Configura.D = Math.Sqrt((PrimoPuntoX - SecondoPuntoX) ^ 2 + (PrimoPuntoY - SecondoPuntoY) ^ 2)
        If Configura.D = 0 Then MsgBox("Punti coincidenti!") : Exit Sub
        Dim D As String
        D = InputBox("Distanza 2 Punti = " + Format(Configura.D, "####0.000") + vbCrLf + vbCrLf + "Distanza dal Primo Punto:", "Punto Distanza")
        If Val(D) <= 0 Then Exit Sub
        Configura.Distanza1 = Val(D)
        Punto(PuntoIndice).X1 = PrimoPuntoX + (SecondoPuntoX - PrimoPuntoX) / Configura.D * Configura.Distanza1
        Punto(PuntoIndice).Y1 = PrimoPuntoY + (SecondoPuntoY - PrimoPuntoY) / Configura.D * Configura.Distanza1
        Punto(PuntoIndice).Z1 = PrimoPuntoZ + (SecondoPuntoZ - PrimoPuntoZ) / Configura.D * Configura.Distanza1
        Ridisegna2()
    End Sub


    Public Sub PuntoSposta()
        ' Proceeds only when PuntoIndice is negative, then moves point PuntoIndice1 onto the
        ' second pick.
        If PuntoIndice > -1 Then MsgBox("Punto esistente!") : Exit Sub
        Punto(PuntoIndice1).X1 = SecondoPuntoX
        Punto(PuntoIndice1).Y1 = SecondoPuntoY
        Punto(PuntoIndice1).Z1 = SecondoPuntoZ
        Ridisegna2()
    End Sub


    ''' <summary>
    ''' The first input is the distance along the line from the first pick, the second the
    ''' perpendicular offset. Adding π/2 to the azimuth (X uses sine, Y uses cosine) puts a positive
    ''' offset to the right of the direction of travel. Example: (0,0) to (0,10) has AZ = 0, and
    ''' distance 4 with offset 3 gives (3,4).
    ''' </summary>
    Public Sub PuntoSquadro()
        CARPO(PrimoPuntoX, PrimoPuntoY, SecondoPuntoX, SecondoPuntoY)
        If Configura.D = 0 Then MsgBox("Punti coincidenti!") : Exit Sub
        Dim str As String, D As Double, A As Double
        str = InputBox("Distanza = " + Format(Configura.D, "####0.000") + vbCrLf + "Azimut = " + Format(Configura.AZCent, "####0.0000") + vbCrLf + "Inserisci Distanza", "Punto a Squadro")
        D = Val(str)
        Configura.D = Math.Sqrt((PrimoPuntoX - SecondoPuntoX) ^ 2 + (PrimoPuntoY - SecondoPuntoY) ^ 2)
        str = InputBox("Distanza = " + Format(Configura.D, "####0.000") + vbCrLf + "Azimut = " + Format(Configura.AZCent, "####0.0000") + vbCrLf + "Inserisci Squadro")
        A = Val(str)
        Configura.Distanza1 = D
        Configura.X1 = PrimoPuntoX + (SecondoPuntoX - PrimoPuntoX) / Configura.D * Configura.Distanza1 : Configura.Y1 = PrimoPuntoY + (SecondoPuntoY - PrimoPuntoY) / Configura.D * Configura.Distanza1 : Configura.Z1 = PrimoPuntoZ + (SecondoPuntoZ - PrimoPuntoZ) / Configura.D * Configura.Distanza1
        Configura.X = Configura.X1 + A * Math.Sin(Configura.AZ + Math.PI / 2) : Configura.Y = Configura.Y1 + A * Math.Cos(Configura.AZ + Math.PI / 2) : Configura.Z = Configura.Z1
        NomePunto.ShowDialog()
        If ContinuaSiNo = -1 Then
            Comando_Disegno = 0 : Exit Sub
        End If
        Configura.Nome = Configura.NuovoNomePunto
        Configura.Des = Configura.NuovaDescrizione
        Configura.Codice = "RILIEVO_**"
        AggiungiPunto(Configura.Nome, Configura.X, Configura.Y, Configura.Z, Configura.Des, Configura.Codice, RasterSelezionato.ToString)
        Ridisegna2()
        IncrementaNuovoNome()
    End Sub

    ''' <summary>
    ''' Sets Configura.D and the azimuth from north, clockwise, in radians (AZ, 0..2π) and in gon
    ''' (AZCent, full circle 400). It uses the half-angle form 2·atan(DX/(DY+D)). Example: DX=1,
    ''' DY=0 gives π/2 and 100 gon, while DX=-1, DY=0 gives -π/2, wrapped to 3π/2 and 300 gon.
    ''' </summary>
    Public Sub CARPO(X1 As Double, Y1 As Double, x2 As Double, Y2 As Double)
        Dim DX As Double, DY As Double
        DX = x2 - X1
        DY = Y2 - Y1
        Configura.D = Math.Sqrt(DX ^ 2 + DY ^ 2)
        ' DY+D is near 0 only when the second point lies due south or coincides with the first,
        ' where the formula would divide by zero, so π (200 gon) is set directly.
        If DY + Configura.D < 1 / 10000 Then
            Configura.AZ = Math.PI
            Configura.AZCent = 200
        Else
            Configura.AZ = 2 * Math.Atan(DX / (DY + Configura.D))
            If Configura.AZ < 0 Then Configura.AZ = Configura.AZ + 2 * Math.PI
            Configura.AZCent = Configura.AZ / Math.PI * 200
        End If
    End Sub


    ''' <summary>
    ''' Advances the index, then overwrites the slot if it already exists (after undoing) or
    ''' appends. Example: with 3 entries and index 2, the index becomes 3 and is not below 3, so the
    ''' snapshot is appended and the index stays 3.
    ''' </summary>
    Public Sub Salvaundo()
        SorryIndice += 1
        If SorryCount > SorryIndice Then
            Sorry(SorryIndice) = LibrettoSplit.Estratto
        Else
            Sorry.Add(LibrettoSplit.Estratto)
            SorryCount = Sorry.Count
            SorryIndice = SorryCount - 1
        End If
    End Sub
    Public Sub NumeroUnivoco()
        Dim U As String
        ' Date and time to the millisecond plus the AM/PM designator, with the separators stripped
        ' below, leaving one run of characters.
        U = Date.Now.ToString("yyyy/MM/dd HH:mm:ss.fff tt")
        U = Replace(U, "/", "")
        U = Replace(U, ":", "")
        U = Replace(U, " ", "")
        U = Replace(U, ".", "")
        NumeroUnico = U
    End Sub


End Module
