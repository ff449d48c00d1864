''' <summary>
''' The Pregeo install that the suite works with. DrivePregeoProg is the folder that holds
''' pregeo\exe (Comunt.DAT, qualita.txt, Prosigle.txt, pregeo.config, pregeo.exe), pregeo\arch and
''' fiducial; it is kept in CartellaOK_Geo\OK_GeoPregeo.TXT and asked for when Comunt.DAT is not
''' there. pregeo.config (version 2.15) or PercorsoWindows\pregeo.ini (2.12) holds "key=value"
''' lines: Distanze (the associated misurate) and Versione (the internal version).
''' </summary>
Public Module Pregeo
    Public DrivePregeoProg As String
    Public PercorsoWindows As String
    Public Comuni As String
    Public Prosigle As String
    Public Qualita As String
    Public VersionePregeo As String
    Public InternalVersion As String
    Public MisurateAssociate As String
    Public PregeoINI As String
    Public SplitPregeoINI
    ' A Pregeo modulistica PDF read as text, and what EsplodiPDFPubblicoPregeo takes out of it.
    Public PDF_Modulistica, PDF_TempLibretto, PDF_Proposta, PDF_CodiceEstratto As String

    Public Class LibrettoSplit
        Public Shared PregeoSiglaProvDiComp As String
        Public Shared Libretto As String
        Public Shared Censuario As String
        Public Shared Estratto As String
        Public Shared Estratto7 As String
        Public Shared Estratto8 As String
        Public Shared EstrattoINQUADRAMENTO As String
        Public Shared EstrattoProssimoPunto As Integer
        Public Shared Riga7Split As String
        Public Shared EstrattoNome As String
    End Class

    Public Sub CaricaRisorsePregeo()
        DrivePregeoProg = "C:"
        If Dir(CartellaOK_Geo & "\OK_GeoPregeo.TXT") <> "" Then DrivePregeoProg = My.Computer.FileSystem.ReadAllText(CartellaOK_Geo & "\OK_GeoPregeo.TXT")
        If Dir(DrivePregeoProg & "\pregeo\exe\Comunt.DAT") = "" Then
            Dim Cartella As New System.Windows.Forms.FolderBrowserDialog
            Cartella.Description = "Seleziona la cartella di Installazione di PREGEO"
            Cartella.ShowDialog()
            If Cartella.SelectedPath <> "" Then
                DrivePregeoProg = Cartella.SelectedPath
                My.Computer.FileSystem.WriteAllText(CartellaOK_Geo & "\OK_GeoPregeo.TXT", DrivePregeoProg, False, System.Text.Encoding.UTF8)
            End If
        End If
        PercorsoWindows = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Windows)

        CaricaComuni()
        Prosigle = Leggi(DrivePregeoProg & "\pregeo\exe\Prosigle.txt")
        Qualita = Leggi(DrivePregeoProg & "\pregeo\exe\qualita.txt")
        LibrettoSplit.PregeoSiglaProvDiComp = Leggi(DrivePregeoProg & "\pregeo\Default")

        VersionePregeo = "PREGEO NON riconosciuto"
        PregeoINI = ""
        If Dir(FilePregeoINI()) <> "" And Comuni <> "" Then
            VersionePregeo = If(FilePregeoINI().EndsWith(".config"), "PREGEO 10.00-G,APAG 2.15", "PREGEO 10.00-G,APAG 2.12")
            PregeoINI = Leggi(FilePregeoINI())
        End If
        MisurateAssociate = ValorePregeoINI("Distanze")
        InternalVersion = ValorePregeoINI("Versione")
    End Sub

    Public Sub CaricaComuni()
        Comuni = Leggi(DrivePregeoProg & "\pregeo\exe\Comunt.DAT")
    End Sub

    Private Function Leggi(NomeFile As String) As String
        If Dir(NomeFile) = "" Then Return ""
        Return My.Computer.FileSystem.ReadAllText(NomeFile, System.Text.Encoding.Default)
    End Function

    ''' <summary>pregeo.config where it exists (2.15), otherwise PercorsoWindows\pregeo.ini (2.12).</summary>
    Private Function FilePregeoINI() As String
        If Dir(DrivePregeoProg & "\pregeo\exe\pregeo.config") <> "" Then Return DrivePregeoProg & "\pregeo\exe\pregeo.config"
        Return PercorsoWindows & "\pregeo.ini"
    End Function

    Private Function ValorePregeoINI(Chiave As String) As String
        For Each Riga As String In Split(PregeoINI, vbCrLf)
            If UCase(Riga).StartsWith(UCase(Chiave) & "=") Then Return Mid(Riga, Len(Chiave) + 2)
        Next
        Return ""
    End Function

    ''' <summary>
    ''' Writes the province of competence to DrivePregeoProg\pregeo\Default (a line: the callers
    ''' compare PregeoSiglaProvDiComp with the sigla and vbCrLf) and MisurateAssociate
    ''' to the Distanze line of the Pregeo settings, then reads them again into PregeoINI.
    ''' </summary>
    Public Sub SalvaProvinciaCompetenza()
        My.Computer.FileSystem.WriteAllText(DrivePregeoProg & "\pregeo\Default", Replace(LibrettoSplit.PregeoSiglaProvDiComp, vbCrLf, "") & vbCrLf, False, System.Text.Encoding.ASCII)
        If Dir(FilePregeoINI()) = "" Then Exit Sub
        Dim Righe As New List(Of String)(Split(Leggi(FilePregeoINI()), vbCrLf))
        Dim Riga As Integer = Righe.FindIndex(Function(R) UCase(R).StartsWith("DISTANZE="))
        If Riga < 0 Then Righe.Add("Distanze=" & MisurateAssociate) Else Righe(Riga) = "Distanze=" & MisurateAssociate
        PregeoINI = Join(Righe.ToArray, vbCrLf)
        My.Computer.FileSystem.WriteAllText(FilePregeoINI(), PregeoINI, False, System.Text.Encoding.ASCII)
    End Sub

    ''' <summary>Copies pregeo\arch\ARCH2.DB to pregeo\arch\Backup\ARCH2_yyyyMMdd_HHmmss.DB.</summary>
    Public Sub SalvaArch2()
        System.IO.Directory.CreateDirectory(DrivePregeoProg & "\pregeo\arch\Backup")
        If Dir(DrivePregeoProg & "\pregeo\arch\ARCH2.DB") <> "" Then
            FileCopy(DrivePregeoProg & "\pregeo\arch\ARCH2.DB", DrivePregeoProg & "\pregeo\arch\Backup\ARCH2_" & Format(Now, "yyyyMMdd_HHmmss") & ".DB")
        End If
    End Sub

    ''' <summary>Backs up ARCH2.DB, then starts Pregeo.</summary>
    Public Sub LancioPregeo()
        SalvaArch2()
        Process.Start(DrivePregeoProg & "\pregeo\exe\pregeo.exe")
    End Sub

    ''' <summary>
    ''' Takes the libretto and the proposta out of a Pregeo modulistica PDF read as text into
    ''' PDF_Modulistica. Its lines are the strings that uncompressed content streams show
    ''' ("(...) Tj"), other lines as they are; of these only the Pregeo records ("n|...") count. The
    ''' libretto begins at the first "0|" header, the proposta (an EMP, with its part after
    ''' "6|ESTRATTO DI MAPPA AGGIORNATO|") at the next one and runs to the end. Both come out as
    ''' lines ending with vbCrLf, "" when missing; PDF_CodiceEstratto is field 2 of the proposta's
    ''' header, the code of its extract.
    ''' </summary>
    Public Sub EsplodiPDFPubblicoPregeo()
        Dim Righe As New List(Of String), Intestazioni As Integer = 0
        PDF_TempLibretto = ""
        PDF_Proposta = ""
        PDF_CodiceEstratto = ""
        For Each Riga As String In Split(Replace(PDF_Modulistica, vbCr, vbLf), vbLf)
            Dim Mostrate = System.Text.RegularExpressions.Regex.Matches(Riga, "\(((?:\\.|[^\\)])*)\)\s*(?:Tj|')")
            If Mostrate.Count = 0 Then Righe.Add(Riga)
            For Each Mostrata As System.Text.RegularExpressions.Match In Mostrate
                Righe.Add(System.Text.RegularExpressions.Regex.Replace(Mostrata.Groups(1).Value, "\\(.)", "$1"))
            Next
        Next
        For Each Riga As String In Righe
            If Not System.Text.RegularExpressions.Regex.IsMatch(Riga, "^[0-9]+\|") Then Continue For
            If Riga.StartsWith("0|") Then Intestazioni += 1
            If Intestazioni = 1 Then PDF_TempLibretto &= Riga & vbCrLf
            If Intestazioni = 2 And PDF_Proposta = "" And UBound(Split(Riga, "|")) > 2 Then PDF_CodiceEstratto = Split(Riga, "|")(2)
            If Intestazioni >= 2 Then PDF_Proposta &= Riga & vbCrLf
        Next
    End Sub

    ''' <summary>
    ''' Splits LibrettoSplit.Libretto: its census model (Censuario) is the records after the
    ''' heading record "6|MODELLO CENSUARIO|", to the end, each ending with vbCrLf ("" without it).
    ''' </summary>
    Public Sub EsplodiLibretto()
        Dim Parti = Split(LibrettoSplit.Libretto, "6|MODELLO CENSUARIO|")
        LibrettoSplit.Censuario = ""
        If UBound(Parti) > 0 Then LibrettoSplit.Censuario = Mid(Parti(1), InStr(Parti(1), vbCrLf) + 2)
    End Sub
End Module
