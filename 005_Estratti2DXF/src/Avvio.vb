''' <summary>
''' The start of Estratti2DXF, by its command line: no argument shows Scansioni (the scanned
''' extracts of ASEDM\PDF); CXF2WEGIS turns the CXF sheet whose path OK_GeoMappa kept in
''' risorse\cfg\LinkCXF.TXT into an AUTOALLESTITO WEGIS extract (EMP with its PNG) and a DXF; an
''' .EMP path turns that extract into a DXF. The DXF is written by FusioneDXF (part 010's code,
''' linked here), from the extract's EMP and PNG, beside them.
''' </summary>
Public Module Avvio
    Public NomeDelFileFusione As String
    Public VisualizzaContorno As Integer = 1

    <STAThread>
    Public Sub Main()
        CreaCartellaOK_Geo()
        Dim Argomento As String = Trim(Replace(Command(), """", ""))
        If UCase(Argomento) = "CXF2WEGIS" Then
            CXF2WEGIS()
        ElseIf UCase(IO.Path.GetExtension(Argomento)) = ".EMP" Then
            EMP2DXF(Argomento)
        Else
            CaricaRisorsePregeo()
            Application.Run(New Scansioni)
        End If
    End Sub

    ''' <summary>The extract's DXF (NomeEMP with the extension DXF): FusioneDXF with the one sheet,
    ''' the EMP's PNG placed by its INQUADRAMENTO line.</summary>
    Public Sub EMP2DXF(NomeEMP As String)
        NomeFilePNG = NomeEMP
        Module1.MappeTXT = ""
        For Each Riga As String In Split(My.Computer.FileSystem.ReadAllText(NomeEMP), vbCrLf)
            If Riga.StartsWith("6|INQUADRAMENTO|") Then
                Dim Campi() As String = Split(Riga, "|")
                Module1.MappeTXT = "6|INQUADRAMENTO|" & Campi(2) & "|" & Campi(3) & "|" & Campi(4) & "|" & Replace(IO.Path.ChangeExtension(NomeEMP, "PNG"), "\", "/") & "|" & vbCrLf
            End If
        Next
        If Module1.MappeTXT = "" Then
            MsgBox("Manca la riga 6|INQUADRAMENTO| nell'estratto " & NomeEMP)
            Exit Sub
        End If
        Application.Run(New FusioneDXF)
    End Sub

    ''' <summary>
    ''' The CXF of LinkCXF.TXT (a signed .P7M is opened with Debian's openssl first) to a WEGIS
    ''' extract beside it: an EMP (the vertices of each BORDO as "8|n|N|E|" points, each BORDO ring
    ''' as "7|k|n1|...|nk|NC|code|code|area|", the fiducial points as "8|PFnumber|N|E|", and the
    ''' INQUADRAMENTO line), and a PNG at 200 dpi of the sheet's scale with the rings, the LINEA
    ''' lines and the texts; then the DXF from them.
    ''' </summary>
    Public Sub CXF2WEGIS()
        Dim NomeCXF As String = ""
        If Dir(CartellaOK_Geo & "\risorse\cfg\LinkCXF.TXT") <> "" Then NomeCXF = Trim(My.Computer.FileSystem.ReadAllText(CartellaOK_Geo & "\risorse\cfg\LinkCXF.TXT"))
        If NomeCXF = "" OrElse Dir(NomeCXF) = "" Then
            MsgBox("Nessun file CXF: trascinalo sul pulsante Da CXF a DXF di OK_GeoMappa")
            Exit Sub
        End If
        If UCase(IO.Path.GetExtension(NomeCXF)) = ".P7M" Then
            Dim Firmato As String = NomeCXF
            NomeCXF = Left(Firmato, Len(Firmato) - 4)
            If UCase(IO.Path.GetExtension(NomeCXF)) <> ".CXF" Then NomeCXF = NomeCXF & ".CXF"
            Process.Start(New ProcessStartInfo("openssl", "cms -verify -noverify -inform DER -in """ & Firmato & """ -out """ & NomeCXF & """") With {.UseShellExecute = False}).WaitForExit()
        End If
        Dim Righe() As String = Split(Replace(My.Computer.FileSystem.ReadAllText(NomeCXF), vbCr, ""), vbLf)
        For k As Integer = 0 To UBound(Righe)
            Righe(k) = Trim(Righe(k))
        Next
        If Val(Righe(2)) > 0 Then ScalaFoglio = Val(Righe(2))
        ScalaMappa = ScalaFoglio * 0.0254 / 200
        Dim Punti As New List(Of Double()), NomiPunti As New Dictionary(Of String, Integer)
        Dim Anelli As New List(Of List(Of Integer)), Codici As New List(Of String)
        Dim Linee As New List(Of Double()), Testi As New List(Of Object()), Fiduciali As New List(Of String), PuntiFiduciali As New List(Of Double())
        Dim i As Integer = 0
        Do While i <= UBound(Righe)
            Select Case Righe(i)
                Case "BORDO"
                    ' Code, size, angle, text X/Y, inner point X/Y, islands, vertices; then the
                    ' vertices of each island, then the X and Y of every vertex.
                    Dim Isole As Integer = Val(Righe(i + 8)), Vertici As Integer = Val(Righe(i + 9))
                    Testi.Add({Righe(i + 1), Val(Righe(i + 4)), Val(Righe(i + 5))})
                    Dim Conteggi As New List(Of Integer)
                    For k As Integer = 1 To Isole
                        Conteggi.Add(Val(Righe(i + 9 + k)))
                    Next
                    Conteggi.Insert(0, Vertici - Conteggi.Sum())
                    Dim Riga As Integer = i + 10 + Isole
                    For Each Numero As Integer In Conteggi
                        Dim Anello As New List(Of Integer)
                        For k As Integer = 1 To Numero
                            Dim Chiave As String = Righe(Riga) & "|" & Righe(Riga + 1)
                            If Not NomiPunti.ContainsKey(Chiave) Then
                                Punti.Add({Val(Righe(Riga)), Val(Righe(Riga + 1))})
                                NomiPunti.Add(Chiave, Punti.Count)
                            End If
                            Anello.Add(NomiPunti(Chiave))
                            Riga += 2
                        Next
                        If Anello.Count > 0 AndAlso Anello(0) <> Anello(Anello.Count - 1) Then Anello.Add(Anello(0))
                        Anelli.Add(Anello)
                        Codici.Add(Righe(i + 1))
                    Next
                    i = Riga
                Case "LINEA"
                    For k As Integer = 1 To Val(Righe(i + 2)) - 1
                        Linee.Add({Val(Righe(i + 1 + 2 * k)), Val(Righe(i + 2 + 2 * k)), Val(Righe(i + 3 + 2 * k)), Val(Righe(i + 4 + 2 * k))})
                    Next
                    i = i + 3 + 2 * Val(Righe(i + 2))
                Case "TESTO"
                    Testi.Add({Righe(i + 1), Val(Righe(i + 4)), Val(Righe(i + 5))})
                    i += 6
                Case "FIDUCIALE"
                    Fiduciali.Add("8|PF" & Righe(i + 1) & "|" & Righe(i + 4) & "|" & Righe(i + 3) & "|")
                    PuntiFiduciali.Add({Val(Righe(i + 3)), Val(Righe(i + 4))})
                    i += 7
                Case Else
                    i += 1
            End Select
        Loop
        Dim Tutti As List(Of Double()) = Punti.Concat(PuntiFiduciali).ToList()
        If Tutti.Count = 0 Then
            MsgBox("Il file " & NomeCXF & " non contiene un foglio di mappa CXF")
            Exit Sub
        End If
        ' The picture's top left corner, 10 m beyond the drawing.
        IEST = Tutti.Min(Function(p) p(0)) - 10
        INORD = Tutti.Max(Function(p) p(1)) + 10
        Dim Larghezza As Integer = (Tutti.Max(Function(p) p(0)) + 10 - IEST) / ScalaMappa
        Dim Altezza As Integer = (INORD - Tutti.Min(Function(p) p(1)) + 10) / ScalaMappa

        Dim Testo As New System.Text.StringBuilder
        Testo.Append("0|AUTOALLESTITO|0|0|0|0|0|0|0|0|" & vbCrLf & "6|ESTRATTO DI MAPPA|" & vbCrLf)
        For k As Integer = 0 To Punti.Count - 1
            Testo.Append("8|" & (k + 1) & "|" & Cifra(Punti(k)(1)) & "|" & Cifra(Punti(k)(0)) & "|" & vbCrLf)
        Next
        For Each Riga As String In Fiduciali
            Testo.Append(Riga & vbCrLf)
        Next
        Dim Foto As New Bitmap(Larghezza, Altezza)
        Dim G As Graphics = Graphics.FromImage(Foto)
        G.Clear(Color.White)
        For k As Integer = 0 To Anelli.Count - 1
            Dim Anello As List(Of Integer) = Anelli(k)
            Dim Area As Double = 0
            For v As Integer = 1 To Anello.Count - 1
                Dim p1 As Double() = Punti(Anello(v - 1) - 1), p2 As Double() = Punti(Anello(v) - 1)
                Area += p1(0) * p2(1) - p2(0) * p1(1)
                G.DrawLine(Pens.Black, Pixel(p1(0), p1(1)), Pixel(p2(0), p2(1)))
            Next
            Testo.Append("7|" & Anello.Count & "|" & String.Join("|", Anello) & "|NC|" & Codici(k) & "|" & Codici(k) & "|" & Format(Math.Abs(Area / 2), "0") & "|" & vbCrLf)
        Next
        For Each Linea As Double() In Linee
            G.DrawLine(Pens.Black, Pixel(Linea(0), Linea(1)), Pixel(Linea(2), Linea(3)))
        Next
        Dim Carattere As New Font("Arial", 10)
        For Each Scritta As Object() In Testi
            G.DrawString(Scritta(0), Carattere, Brushes.Black, Pixel(Scritta(1), Scritta(2)))
        Next
        G.Dispose()
        Testo.Append("6|INQUADRAMENTO|" & Cifra(INORD) & "|" & Cifra(IEST) & "|" & Cifra(ScalaMappa) & "|0|0|0|" & vbCrLf)
        Foto.Save(Replace(IO.Path.ChangeExtension(NomeCXF, "PNG"), "\", "/"), Imaging.ImageFormat.Png)
        Foto.Dispose()
        My.Computer.FileSystem.WriteAllText(IO.Path.ChangeExtension(NomeCXF, "EMP"), Testo.ToString, False, System.Text.Encoding.ASCII)
        EMP2DXF(IO.Path.ChangeExtension(NomeCXF, "EMP"))
    End Sub

    ' The point of the picture (pixels) for an east, north pair.
    Private Function Pixel(Est As Double, Nord As Double) As PointF
        Return New PointF((Est - IEST) / ScalaMappa, (INORD - Nord) / ScalaMappa)
    End Function

    Private Function Cifra(Valore As Double) As String
        Return Replace(Format(Valore, "0.000"), ",", ".")
    End Function
End Module
