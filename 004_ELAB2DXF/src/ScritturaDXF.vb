''' <summary>
''' The one DXF writer of Elab2DXF (All2All, Dapregeoadxf, EstrDati): a plain ASCII DXF (R12,
''' AC1009) that every CAD opens. NuovoDXF starts a drawing; PuntiDXF adds the points of a list (a
''' POINT on LayerPunti, and its name, height and description as TEXT on LayerNomi, LayerQuote and
''' LayerDescrizioni at DistanzaNomi, DistanzaQuote and DistanzaDescrizioni from it, where DXF2CSV
''' looks for them); LibrettoDXF adds the schema of a Pregeo libretto; SalvaDXF writes the file.
''' </summary>
Public Module ScritturaDXF
    Private Entita As New System.Text.StringBuilder
    Private Layer As New List(Of String)
    ' The points added, by upper-case name: X, Y (for the libretto schema).
    Private Coordinate As New Dictionary(Of String, Double())
    Private Const AltezzaTesto As Double = 1

    Public Sub NuovoDXF()
        Entita.Clear()
        Layer.Clear()
        Coordinate.Clear()
    End Sub

    ' A group: its code, right-aligned in three columns, and its value, a line each.
    Private Function G(Codice As Integer, Valore As Object) As String
        If TypeOf Valore Is Double Then Valore = Trim(Str(Valore))
        Return CStr(Codice).PadLeft(3) & vbCrLf & Valore & vbCrLf
    End Function

    Private Sub Entita0(Tipo As String, NomeLayer As String)
        If Not Layer.Contains(NomeLayer) Then Layer.Add(NomeLayer)
        Entita.Append(G(0, Tipo) & G(8, NomeLayer))
    End Sub

    Private Sub TestoDXF(Testo As String, X As Double, Y As Double, NomeLayer As String)
        If Testo = "" Then Exit Sub
        Entita0("TEXT", NomeLayer)
        Entita.Append(G(10, X) & G(20, Y) & G(30, 0.0) & G(40, AltezzaTesto) & G(1, Testo))
    End Sub

    Public Sub LineaDXF(X1 As Double, Y1 As Double, X2 As Double, Y2 As Double, NomeLayer As String)
        Entita0("LINE", NomeLayer)
        Entita.Append(G(10, X1) & G(20, Y1) & G(30, 0.0) & G(11, X2) & G(21, Y2) & G(31, 0.0))
    End Sub

    ''' <summary>A point a line: "name,X,Y[,height[,description]]", or "name,North,East,..." when
    ''' NordEst. Lines with fewer than three fields are passed over. The name goes up and right of
    ''' the point, the height to its right, the description below it.</summary>
    Public Sub PuntiDXF(Testo As String, Optional NordEst As Boolean = False)
        For Each Riga As String In Split(Replace(Testo, vbCr, ""), vbLf)
            Dim Campo() As String = Split(Riga, ",")
            If UBound(Campo) < 2 Then Continue For
            ReDim Preserve Campo(4)
            Dim X As Double = Val(Campo(If(NordEst, 2, 1))), Y As Double = Val(Campo(If(NordEst, 1, 2)))
            Coordinate(UCase(Trim(Campo(0)))) = {X, Y}
            Entita0("POINT", LayerPunti)
            Entita.Append(G(10, X) & G(20, Y) & G(30, Val(Campo(3))))
            TestoDXF(Trim(Campo(0)), X + 0.6 * Val(DistanzaNomi), Y + 0.8 * Val(DistanzaNomi), LayerNomi)
            TestoDXF(Trim(Campo(3)), X + Val(DistanzaQuote), Y, LayerQuote)
            TestoDXF(Trim(Campo(4)), X, Y - Val(DistanzaDescrizioni), LayerDescrizioni)
        Next
    End Sub

    ''' <summary>
    ''' The schema of a Pregeo libretto ("|" records, a line each): a line from each station (1
    ''' record, its name in field 1) to each point it observes (the 2 records after it) on layer
    ''' LIBRETTO, and the lines of each 7 record joining, in order, the points it names, on layer
    ''' LINEE. Only points whose coordinates PuntiDXF added are drawn.
    ''' </summary>
    Public Sub LibrettoDXF(Libretto As String)
        Dim Stazione As String = ""
        For Each Riga As String In Split(Replace(Libretto, vbCr, ""), vbLf)
            Dim Campo() As String = Split(UCase(Riga), "|")
            If UBound(Campo) < 1 Then Continue For
            Select Case Trim(Campo(0))
                Case "1"
                    Stazione = Trim(Campo(1))
                Case "2"
                    Unisci({Stazione, Trim(Campo(1))}, "LIBRETTO")
                Case "7"
                    Unisci(Campo.Skip(1).Select(Function(Nome) Trim(Nome)).Where(Function(Nome) Coordinate.ContainsKey(Nome)).ToArray(), "LINEE")
            End Select
        Next
    End Sub

    Private Sub Unisci(Nomi() As String, NomeLayer As String)
        For Indice As Integer = 1 To UBound(Nomi)
            If Coordinate.ContainsKey(Nomi(Indice - 1)) And Coordinate.ContainsKey(Nomi(Indice)) Then
                LineaDXF(Coordinate(Nomi(Indice - 1))(0), Coordinate(Nomi(Indice - 1))(1), Coordinate(Nomi(Indice))(0), Coordinate(Nomi(Indice))(1), NomeLayer)
            End If
        Next
    End Sub

    ''' <summary>Writes the drawing (ASCII): the layers used, each in its own colour, then the
    ''' entities.</summary>
    Public Sub SalvaDXF(NomeFile As String)
        Dim Testo As String = G(0, "SECTION") & G(2, "HEADER") & G(9, "$ACADVER") & G(1, "AC1009") & G(0, "ENDSEC") &
            G(0, "SECTION") & G(2, "TABLES") & G(0, "TABLE") & G(2, "LTYPE") & G(70, 1) &
            G(0, "LTYPE") & G(2, "CONTINUOUS") & G(70, 0) & G(3, "Solid line") & G(72, 65) & G(73, 0) & G(40, 0.0) & G(0, "ENDTAB") &
            G(0, "TABLE") & G(2, "LAYER") & G(70, Layer.Count)
        For Indice As Integer = 0 To Layer.Count - 1
            Testo = Testo & G(0, "LAYER") & G(2, Layer(Indice)) & G(70, 0) & G(62, Indice Mod 7 + 1) & G(6, "CONTINUOUS")
        Next
        Testo = Testo & G(0, "ENDTAB") & G(0, "ENDSEC") & G(0, "SECTION") & G(2, "ENTITIES") & Entita.ToString() & G(0, "ENDSEC") & G(0, "EOF")
        My.Computer.FileSystem.WriteAllText(NomeFile, Testo, False, System.Text.Encoding.ASCII)
    End Sub
End Module
