''' <summary>
''' What Form9 uses and no file held: the resources folder of OK_Geo and the archiving of a WEGIS
''' extract into the Archivio Storico Estratti di Mappa (ASEDM), by the rules of Archivia
''' (ToolStripButton11).
''' </summary>
Public Module Estratti

    Public ReadOnly Property CartellaOK_GeoRISORSE As String
        Get
            Return CartellaOK_Geo & "\risorse"
        End Get
    End Property

    ''' <summary>
    ''' Copies the EMP and its PNG into CartellaOK_Geo\ASEDM\SS\SS_CCCCs_FOGLIO_YYYYMMDD_NNNNNNN,
    ''' when both exist, the file is not already in ASEDM, and the header is of a WEGIS extract
    ''' (not AUTOALLESTITO, "|PUB|", at least 10 fields, more than 6 lines). An extract already
    ''' archived is left as it is.
    ''' </summary>
    Public Sub ArchiviaWEGIS(FileEMP As String)
        Dim FilePNG As String = System.IO.Path.ChangeExtension(FileEMP, "PNG")
        If InStr(UCase(FileEMP), "\OK_GEO\ASEDM\") > 0 Then Exit Sub
        If Dir(FileEMP, vbNormal) = "" Or Dir(FilePNG, vbNormal) = "" Then Exit Sub

        Dim Righe = Split(My.Computer.FileSystem.ReadAllText(FileEMP), vbCrLf)
        If InStr(Righe(0), "0|AUTOALLESTITO|") > 0 Or InStr(Righe(0), "|PUB|") < 1 Or UBound(Righe) < 6 Then Exit Sub
        Dim Campi = Split(Righe(0), "|")
        If UBound(Campi) < 9 Or Campi(0) <> "0" Then Exit Sub

        Dim Numero = Split(Campi(2), "/")
        Dim Codice3 As String = Campi(6) & "_" & Mid(Campi(3) & "0", 1, 5) & "_" & Campi(4) & "_" & Mid(Campi(1), 5, 4) & Mid(Campi(1), 3, 2) & Mid(Campi(1), 1, 2) & "_" & Mid(Numero(0), 3)
        Dim Cartella As String = CartellaOK_Geo & "\ASEDM\" & Campi(6)
        If Dir(Cartella & "\" & Codice3 & ".EMP", vbNormal) <> "" Then Exit Sub
        System.IO.Directory.CreateDirectory(Cartella)
        FileCopy(FileEMP, Cartella & "\" & Codice3 & ".EMP")
        FileCopy(FilePNG, Cartella & "\" & Codice3 & ".PNG")
    End Sub
End Module
