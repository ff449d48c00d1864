''' <summary>
''' The settings of Elab2DXF, kept in CartellaOK_Geo\risorse\cfg\Elab2DXF.TXT as "NAME=value"
''' lines: the layers of the points, names, heights and descriptions (upper-case, as DXF2CSV
''' compares them), the distance of each label from its point (the DXF writer puts the labels at
''' these distances, DXF2CSV looks for them there) and DXF2CSV's switches (0 off, 1 on).
''' </summary>
Public Module Configurazione
    Public LayerPunti As String = "PUNTI", LayerNomi As String = "NOMI", LayerQuote As String = "QUOTE", LayerDescrizioni As String = "DESCRIZIONI"
    Public DistanzaNomi As String = "1.5", DistanzaQuote As String = "1", DistanzaDescrizioni As String = "2"
    Public CercaIlPiuVicino As Integer, AzzeraQuote As Integer, EliminaDescrizione As Integer, Export As Integer
    ' The "OUTDXF<libretto>" argument of the command line, for Dapregeoadxf.
    Public Libretto2DXF As String = ""

    Public Sub CaricaConfigurazione()
        If Dir(CartellaOK_Geo & "\risorse\cfg\Elab2DXF.TXT") = "" Then Exit Sub
        For Each Riga As String In Split(My.Computer.FileSystem.ReadAllText(CartellaOK_Geo & "\risorse\cfg\Elab2DXF.TXT"), vbCrLf)
            Dim Uguale As Integer = InStr(Riga, "=")
            If Uguale = 0 Then Continue For
            Dim Valore As String = Mid(Riga, Uguale + 1)
            Select Case Left(Riga, Uguale - 1)
                Case "LAYERPUNTI" : LayerPunti = UCase(Valore)
                Case "LAYERNOMI" : LayerNomi = UCase(Valore)
                Case "LAYERQUOTE" : LayerQuote = UCase(Valore)
                Case "LAYERDESCRIZIONI" : LayerDescrizioni = UCase(Valore)
                Case "DISTANZANOMI" : DistanzaNomi = Valore
                Case "DISTANZAQUOTE" : DistanzaQuote = Valore
                Case "DISTANZADESCRIZIONI" : DistanzaDescrizioni = Valore
                Case "CERCAILPIUVICINO" : CercaIlPiuVicino = Val(Valore)
                Case "AZZERAQUOTE" : AzzeraQuote = Val(Valore)
                Case "ELIMINADESCRIZIONE" : EliminaDescrizione = Val(Valore)
                Case "EXPORT" : Export = Val(Valore)
            End Select
        Next
    End Sub

    Public Sub SalvaConfigurazione()
        My.Computer.FileSystem.WriteAllText(CartellaOK_Geo & "\risorse\cfg\Elab2DXF.TXT",
            "LAYERPUNTI=" & LayerPunti & vbCrLf & "LAYERNOMI=" & LayerNomi & vbCrLf & "LAYERQUOTE=" & LayerQuote & vbCrLf &
            "LAYERDESCRIZIONI=" & LayerDescrizioni & vbCrLf & "DISTANZANOMI=" & DistanzaNomi & vbCrLf &
            "DISTANZAQUOTE=" & DistanzaQuote & vbCrLf & "DISTANZADESCRIZIONI=" & DistanzaDescrizioni & vbCrLf &
            "CERCAILPIUVICINO=" & CercaIlPiuVicino & vbCrLf & "AZZERAQUOTE=" & AzzeraQuote & vbCrLf &
            "ELIMINADESCRIZIONE=" & EliminaDescrizione & vbCrLf & "EXPORT=" & Export & vbCrLf, False, System.Text.Encoding.ASCII)
    End Sub

    ''' <summary>Downloads the maker's update file (aggiornamento.txt) into CartellaOK_Geo\temp,
    ''' where OK_GeoMappa compares it with the installed one.</summary>
    Public Sub ScaricaFileAggiornamento()
        FileRemoto = "https://www.studiotopo.example/aggiornamento.txt"
        FileLocale = CartellaOK_Geo & "\temp\aggiornamento.txt"
        DownLoadDiretto()
    End Sub

    ''' <summary>
    ''' "Incolla risultati elaborazione": the text of a Pregeo elaboration report on the clipboard.
    ''' Each line that holds a point name followed by its coordinates (North, East and, when
    ''' given, the height, with a dot as decimal separator) becomes a line "name,East,North,height"
    ''' of All2All.TXT; the libretto of an earlier conversion is removed, as the report has none.
    ''' </summary>
    Public Sub DecodificaElaborazionePregeo()
        If Clipboard.ContainsText() = False Then
            MsgBox("Gli Appunti non contengono testo!")
            Exit Sub
        End If
        Dim Punti As String = ""
        For Each Riga As System.Text.RegularExpressions.Match In System.Text.RegularExpressions.Regex.Matches(Clipboard.GetText(), "^[ \t|]*([^ \t|]+)[ \t|]+(-?\d+\.\d+)[ \t|]+(-?\d+\.\d+)(?:[ \t|]+(-?\d+\.\d+))?[ \t|]*\r?$", System.Text.RegularExpressions.RegexOptions.Multiline)
            Punti = Punti & Riga.Groups(1).Value & "," & Riga.Groups(3).Value & "," & Riga.Groups(2).Value & "," & Riga.Groups(4).Value & vbCrLf
        Next
        My.Computer.FileSystem.WriteAllText(CartellaOK_Geo & "\risorse\cfg\All2All.TXT", Punti, False, System.Text.Encoding.ASCII)
        If Dir(CartellaOK_Geo & "\risorse\cfg\Libretto_All2All.TXT") <> "" Then Kill(CartellaOK_Geo & "\risorse\cfg\Libretto_All2All.TXT")
        If Punti = "" Then MsgBox("Negli Appunti non ci sono coordinate di punti elaborati da Pregeo.")
    End Sub
End Module
