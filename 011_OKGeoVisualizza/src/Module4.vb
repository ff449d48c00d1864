''' <summary>
''' What the drawing commands of OK_GeoVisualizza share and no other file holds: the picked points,
''' the area and misurate lists, the split of the extract (LibrettoSplit) into its points, rings and
''' INQUADRAMENTO line and back, the settings file risorse\GeoVisualizza1.TXT (read here, written
''' by SalvaGeo), the list of recent jobs and the checks of the extract.
''' </summary>
Module Module4
    Public PrimoPuntoX, PrimoPuntoY, PrimoPuntoZ, SecondoPuntoX, SecondoPuntoY, SecondoPuntoZ, TerzoPuntoX, TerzoPuntoY As Double
    Public PrimoPuntoNome, SecondoPuntoNome, TerzoPuntoNome As String
    Public ListaGaussx As New List(Of Double), ListaGaussy As New List(Of Double)
    Public ListaMisurate As New List(Of String)
    Public AreaGauss As Double
    Public PFNumero As Integer
    ' The lines of the extract that are neither points, rings nor INQUADRAMENTO: before the first
    ' point or ring, after them, and the proposal (from "6|ESTRATTO DI MAPPA AGGIORNATO|").
    Private EstrattoTesta, EstrattoCoda, EstrattoProposta As String

    ''' <summary>Area of the polygon ListaGaussx/y (its first vertex repeated at the end).</summary>
    Public Sub CalcoloAreaGauss()
        Dim Somma As Double = 0
        For i As Integer = 0 To ListaGaussx.Count - 2
            Somma += ListaGaussx(i) * ListaGaussy(i + 1) - ListaGaussx(i + 1) * ListaGaussy(i)
        Next
        AreaGauss = Math.Round(Math.Abs(Somma) / 2, 3)
    End Sub

    ''' <summary>
    ''' Splits LibrettoSplit.Estratto into Estratto8 ("8|" lines), Estratto7 ("7|" lines) and
    ''' EstrattoINQUADRAMENTO, each line of the first two ending with CRLF.
    ''' </summary>
    Public Sub EsplodiEstratto()
        LibrettoSplit.Estratto7 = "" : LibrettoSplit.Estratto8 = "" : LibrettoSplit.EstrattoINQUADRAMENTO = ""
        EstrattoTesta = "" : EstrattoCoda = "" : EstrattoProposta = ""
        For Each Riga As String In Split(Replace(LibrettoSplit.Estratto, vbCrLf, vbLf), vbLf)
            If Riga = "" Then Continue For
            If Riga.StartsWith("6|INQUADRAMENTO|") Then
                LibrettoSplit.EstrattoINQUADRAMENTO = Riga
            ElseIf EstrattoProposta <> "" Or Riga.StartsWith("6|ESTRATTO DI MAPPA AGGIORNATO|") Then
                EstrattoProposta &= Riga & vbCrLf
            ElseIf Riga.StartsWith("8|") Then
                LibrettoSplit.Estratto8 &= Riga & vbCrLf
            ElseIf Riga.StartsWith("7|") Then
                LibrettoSplit.Estratto7 &= Riga & vbCrLf
            ElseIf LibrettoSplit.Estratto7 = "" And LibrettoSplit.Estratto8 = "" Then
                EstrattoTesta &= Riga & vbCrLf
            Else
                EstrattoCoda &= Riga & vbCrLf
            End If
        Next
    End Sub

    ''' <summary>The reverse of EsplodiEstratto: INQUADRAMENTO stays the last line.</summary>
    Public Sub ComponiEstratto()
        LibrettoSplit.Estratto = EstrattoTesta & LibrettoSplit.Estratto8 & LibrettoSplit.Estratto7 & EstrattoCoda & EstrattoProposta
        If LibrettoSplit.EstrattoINQUADRAMENTO <> "" Then LibrettoSplit.Estratto &= LibrettoSplit.EstrattoINQUADRAMENTO & vbCrLf
    End Sub

    ''' <summary>
    ''' Riga7Split: line 0 a header, then one line per ring of Estratto7 (continuation "7|0|" lines
    ''' joined), as "tail_|v1|...|vk|" where tail holds the fields after the vertices (4 of them,
    ''' 1 for a hatching "L" line), e.g. "NC|12|12|450|_|1|2|3|1|". No CRLF at the end.
    ''' </summary>
    Public Sub EsplodiSette()
        EsplodiEstratto()
        Dim Anelli As New List(Of String)
        Dim Coda As String = "", Vertici As String = ""
        For Each Riga As String In Split(LibrettoSplit.Estratto7, vbCrLf)
            If Riga = "" Then Continue For
            Dim Campi() As String = Split(Riga, "|")
            If Campi(1) = "0" Then
                For j As Integer = 2 To UBound(Campi) - 2
                    Vertici &= "|" & Campi(j)
                Next
            Else
                If Vertici <> "" Then Anelli.Add(Coda & "_" & Vertici & "|")
                Dim NCoda As Integer = If(InStr(Riga, "L") > 0, 1, 4)
                Coda = "" : Vertici = ""
                For j As Integer = 2 To UBound(Campi) - NCoda - 1
                    Vertici &= "|" & Campi(j)
                Next
                For j As Integer = UBound(Campi) - NCoda To UBound(Campi) - 1
                    Coda &= Campi(j) & "|"
                Next
            End If
        Next
        If Vertici <> "" Then Anelli.Add(Coda & "_" & Vertici & "|")
        Anelli.Insert(0, "RIGA7")
        LibrettoSplit.Riga7Split = Join(Anelli.ToArray, vbCrLf)
    End Sub

    ''' <summary>The next free number N for a new "N%" vertex: the highest in Estratto8, plus 1.</summary>
    Public Sub ProssimoPuntoEstratto()
        Dim Massimo As Integer = 0
        For Each Riga As String In Split(LibrettoSplit.Estratto8, vbCrLf)
            Dim Campi() As String = Split(Riga, "|")
            If UBound(Campi) > 1 AndAlso Campi(1).EndsWith("%") AndAlso Val(Campi(1)) > Massimo Then Massimo = Val(Campi(1))
        Next
        LibrettoSplit.EstrattoProssimoPunto = Massimo + 1
    End Sub

    ''' <summary>Reads risorse\GeoVisualizza1.TXT ("value_KEY" lines, as SalvaGeo writes them).</summary>
    Public Sub CaricaGeo()
        Dim NomeFile As String = CartellaOK_Geo & "\risorse\GeoVisualizza1.TXT"
        If Dir(NomeFile) = "" Then Exit Sub
        For Each Riga As String In Split(My.Computer.FileSystem.ReadAllText(NomeFile), vbCrLf)
            Dim p As Integer = InStrRev(Riga, "_")
            If p < 1 Then Continue For
            Dim Valore As String = Left(Riga, p - 1)
            Select Case Mid(Riga, p + 1)
                Case "PUNTISINO" : Configura.PuntiSiNo = Val(Valore)
                Case "MAPPASINO" : MappaSino = Val(Valore)
                Case "ESTRATTOSINO" : EstrattoSiNo = Val(Valore)
                Case "MISURATESINO" : MisurateSiNo = Val(Valore)
                Case "PROPOSTASINO" : PropostaSiNo = Val(Valore)
                Case "ANTIALIASINGSINO" : AntiAliasing = Val(Valore)
                Case "FATTOREDIZOOM" : If Val(Valore) > 1 Then FattoreDiZoom = Val(Valore)
                Case "MOSTRAPROPOSTASINO" : MostraNomeProposta = Val(Valore)
                Case "CONTORNOMAPPASINO" : ContornoMappa = Val(Valore)
                Case "INGOMBRODISEGNOSINO" : IngombroDisegno = Val(Valore)
                Case "NOMENUOVOPUNTO" : Configura.NuovoNomePunto = Valore
                Case "INCREMENTO" : If Val(Valore) <> 0 Then Configura.Incrementa = Val(Valore)
                Case "NUOVADESCRIZIONE" : Configura.NuovaDescrizione = Valore
                Case "GRAFFASINO" : Configura.GraffaSINO = Val(Valore)
                Case "TOPONIMISINO" : Configura.ToponimiSINO = Val(Valore)
                Case "HNOMI" : Configura.HNomi = Val(Valore)
                Case "HFONT" : If Val(Valore) > 0 Then AltezzaFont = Val(Valore)
                Case "HSIMBOLI" : If Val(Valore) > 0 Then Configura.HSimboli = Val(Valore)
                Case "GRIGLIASINO" : Configura.GrigliaSINO = Val(Valore)
                Case "MAPPASCSINO" : MappaSinoSC = Val(Valore)
            End Select
        Next
    End Sub

    ''' <summary>Puts the job at the top of risorse\Riapri.TXT, the list of Riapri TGF (at most 10).</summary>
    Public Sub AggiungiaRiapri(Percorso As String)
        Dim Elenco As New List(Of String) From {Percorso}
        If Dir(CartellaOK_Geo & "\risorse\Riapri.TXT") <> "" Then
            For Each Riga As String In Split(My.Computer.FileSystem.ReadAllText(CartellaOK_Geo & "\risorse\Riapri.TXT"), vbCrLf)
                If Riga <> "" And UCase(Riga) <> UCase(Percorso) And Elenco.Count < 10 Then Elenco.Add(Riga)
            Next
        End If
        My.Computer.FileSystem.WriteAllText(CartellaOK_Geo & "\risorse\Riapri.TXT", Join(Elenco.ToArray, vbCrLf) & vbCrLf, False)
    End Sub

    Public Sub UltimoFileAperto(Percorso As String)
        AggiungiaRiapri(Percorso)
    End Sub

    ''' <summary>Empties CartellaOK_Geo\ZIPUNZIP, where a job file is unzipped.</summary>
    Public Sub RifareZipUnzip()
        If System.IO.Directory.Exists(CartellaOK_Geo & "\ZIPUNZIP") Then System.IO.Directory.Delete(CartellaOK_Geo & "\ZIPUNZIP", True)
        System.IO.Directory.CreateDirectory(CartellaOK_Geo & "\ZIPUNZIP")
    End Sub

    ''' <summary>Writes the text to temp\INFO.TXT and shows it in Notepad.</summary>
    Public Sub MostraInfo(Testo As String)
        My.Computer.FileSystem.WriteAllText(CartellaOK_Geo & "\temp\INFO.TXT", Testo, False, System.Text.Encoding.ASCII)
        Process.Start("NOTEPAD.EXE", """" & CartellaOK_Geo & "\temp\INFO.TXT""")
    End Sub

    ''' <summary>
    ''' Adjacent parcels must share their vertices: a vertex of one parcel lying on a side of another
    ''' (closer than 1 cm, between its ends) without being a vertex there is reported.
    ''' </summary>
    Public Sub VerificaParticelleAdiacenti()
        Dim INFO As String = "Verifica Adiacenza Particelle" & vbCrLf & vbCrLf
        Dim Errori As Integer = 0
        Dim Vertici As New HashSet(Of Integer)
        For i As Integer = 0 To NumeroLinee - 1
            Vertici.Add(Linea1(i)) : Vertici.Add(Linea2(i))
        Next
        For i As Integer = 0 To NumeroLinee - 1
            Dim A As Integer = Linea1(i), B As Integer = Linea2(i)
            Dim DX As Double = PuntoX(B) - PuntoX(A), DY As Double = PuntoY(B) - PuntoY(A)
            Dim L2 As Double = DX ^ 2 + DY ^ 2
            If L2 = 0 Then Continue For
            For Each p As Integer In Vertici
                If p = A Or p = B Or PuntoNome(p) = PuntoNome(A) Or PuntoNome(p) = PuntoNome(B) Then Continue For
                Dim t As Double = ((PuntoX(p) - PuntoX(A)) * DX + (PuntoY(p) - PuntoY(A)) * DY) / L2
                If t <= 0 Or t >= 1 Then Continue For
                Dim D As Double = Math.Abs((PuntoX(p) - PuntoX(A)) * DY - (PuntoY(p) - PuntoY(A)) * DX) / Math.Sqrt(L2)
                If D < 0.01 Then
                    INFO &= "Punto " & PuntoNome(p) & " sul lato " & PuntoNome(A) & "-" & PuntoNome(B) & " di " & Split(NomeLinea(i), "=")(0) & " ma non vertice" & vbCrLf
                    Errori += 1
                End If
            Next
        Next
        MostraInfo(INFO & vbCrLf & "Errori: " & Errori & vbCrLf)
    End Sub

    ''' <summary>
    ''' Checks the structure of the extract: each ring closed (last vertex = first) and each vertex
    ''' defined by an "8|" point.
    ''' </summary>
    Public Sub VerificaStrutturaEstratto()
        EsplodiEstratto()
        EsplodiSette()
        Dim Nomi As New List(Of String)
        For Each Riga As String In Split(LibrettoSplit.Estratto8, vbCrLf)
            If Riga <> "" Then Nomi.Add(Split(Riga, "|")(1))
        Next
        Dim INFO As String = "Verifica Struttura Estratto" & vbCrLf & "Punti: " & Nomi.Count & vbCrLf
        Dim Anelli() As String = Split(LibrettoSplit.Riga7Split, vbCrLf)
        INFO &= "Contorni: " & UBound(Anelli) & vbCrLf & vbCrLf
        Dim Errori As Integer = 0
        For i As Integer = 1 To UBound(Anelli)
            Dim Parti() As String = Split(Anelli(i), "_")
            Dim Vertici() As String = Split(Trim(Parti(1)).Trim("|"c), "|")
            Dim Nome As String = Split(Parti(0), "|")(Math.Min(1, UBound(Split(Parti(0), "|"))))
            If Vertici(0) <> Vertici(UBound(Vertici)) Then
                INFO &= "Contorno " & Nome & " non chiuso (" & Vertici(0) & " ... " & Vertici(UBound(Vertici)) & ")" & vbCrLf
                Errori += 1
            End If
            For Each V As String In Vertici
                If Not Nomi.Contains(V) Then
                    INFO &= "Contorno " & Nome & ": vertice " & V & " non definito" & vbCrLf
                    Errori += 1
                End If
            Next
        Next
        MostraInfo(INFO & vbCrLf & "Errori: " & Errori & vbCrLf)
    End Sub

    ' Punto(PuntiEstratto...) and Linea(LineeEstratto...) are not the extract: the survey points and
    ' lines, kept in the working folder's PuntiELinee.DXC.
    Public PuntiEstratto As Long, LineeEstratto As Long

    ''' <summary>
    ''' Writes the survey points ("P|name,East,North,Z,descr") and lines ("L|0,E1,N1,Z1,E2,N2,Z2,code")
    ''' to CartellaLavoro\PuntiELinee.DXC, which CaricaCartellaLavoro and RigeneraTutto read back.
    ''' </summary>
    Public Sub SalvaPuntiELinee()
        Dim Testo As String = ""
        For i As Long = PuntiEstratto To PuntoTot - 1
            If Punto(i).Codice <> "KILL" Then Testo &= "P|" & Punto(i).Nome & "," & Numero(Punto(i).X1) & "," & Numero(Punto(i).Y1) & "," & Numero(Punto(i).Z1) & "," & Punto(i).Descrizione & vbCrLf
        Next
        For i As Long = LineeEstratto To LineaTot - 1
            If Linea(i).Codice <> "PUNTIVICINI" Then Testo &= "L|0," & Numero(Linea(i).X1) & "," & Numero(Linea(i).Y1) & "," & Numero(Linea(i).Z1) & "," & Numero(Linea(i).X2) & "," & Numero(Linea(i).Y2) & "," & Numero(Linea(i).Z2) & "," & Linea(i).Codice & vbCrLf
        Next
        DXC = Testo
        System.IO.Directory.CreateDirectory(CartellaLavoro)
        My.Computer.FileSystem.WriteAllText(CartellaLavoro & "\PuntiELinee.DXC", Testo, False, System.Text.Encoding.ASCII)
    End Sub

    Private Function Numero(Valore As Double) As String
        Return Replace(Format(Valore, "0.000"), ",", ".")
    End Function
End Module
