''' <summary>
''' The TAF and misurate files of the Agenzia's TafDis service, as Form1 downloads them (layout in
''' stubs/web/tafdis.py). TAF record, 250 chars: 1-4 comune, 5 section, 6-9 sheet, 10-11 PF number,
''' 12-71 description, 72-85 North, 86-99 East, 100 reliability, 101-110 elevation. DIS record:
''' 1-11 and 12-22 the two PFs (as TAF 1-11), 23-32 distance, 33-42 date, 43-60 protocol.
''' </summary>
Module ModuloTaf
    Public NomeFileTaf As String
    Public NomeFileDis As String
    Public TempTaf As String
    Public TempOtto As String
    Public TempOttoAlt As String
    Public MappaliDaStralciare As String

    ''' <summary>The Pregeo name of a PF from TAF columns 1-11, e.g. "H501 012003" gives PF03/0120/H501.</summary>
    Function NomePF(Codice As String) As String
        Return "PF" & Mid(Codice, 10, 2) & "/" & Mid(Codice, 6, 4) & "/" & Mid(Codice, 1, 4)
    End Function

    ''' <summary>
    ''' TempTaf (one TAF record) as two Pregeo rows 8: TempOtto "8|PF|North|East|" and TempOttoAlt,
    ''' the same with the elevation "8|PF|North|East|Elevation|".
    ''' </summary>
    Sub DecoTaf()
        TempOtto = "8|" & NomePF(TempTaf) & "|" & Trim(Mid(TempTaf, 72, 14)) & "|" & Trim(Mid(TempTaf, 86, 14)) & "|"
        TempOttoAlt = TempOtto & Trim(Mid(TempTaf, 101, 10)) & "|"
    End Sub

    ''' <summary>
    ''' The misurate of pregeo\arch\NomeFileDis in readable form, FIDUCIAL\DATI\XY.DDD: a line per
    ''' measure "PFa - PFb distance date protocol", sorted so that the measures of a pair come
    ''' together, each pair closed by its mean.
    ''' </summary>
    Sub GeneraMisUmana()
        Dim Righe As New List(Of String)
        Dim PuntoA, PuntoB As String
        For Each Riga As String In IO.File.ReadAllLines(DrivePregeoProg & "\pregeo\arch\" & NomeFileDis)
            If Len(Riga) < 32 Then Continue For
            PuntoA = NomePF(Mid(Riga, 1, 11))
            PuntoB = NomePF(Mid(Riga, 12, 11))
            If PuntoA > PuntoB Then
                PuntoA = PuntoB
                PuntoB = NomePF(Mid(Riga, 1, 11))
            End If
            Righe.Add(PuntoA & " - " & PuntoB & " " & Mid(Riga, 23, 10) & "  " & Mid(Riga, 33, 10) & "  " & Trim(Mid(Riga, 43)))
        Next
        Righe.Sort()

        Dim Testo As String = "Misurate " & NomeFileDis & vbNewLine
        Dim Somma As Double
        Dim Numero As Integer
        For A As Integer = 0 To Righe.Count - 1
            Testo = Testo & Righe(A) & vbNewLine
            Somma += Val(Mid(Righe(A), 33, 10))
            Numero += 1
            If A = Righe.Count - 1 OrElse Microsoft.VisualBasic.Left(Righe(A + 1), 31) <> Microsoft.VisualBasic.Left(Righe(A), 31) Then
                Testo = Testo & Space(31) & " Media = " & Replace(Format(Somma / Numero, "#####0.000"), ",", ".") & " (" & Numero & ")" & vbNewLine
                Somma = 0
                Numero = 0
            End If
        Next
        My.Computer.FileSystem.WriteAllText(DrivePregeoProg & "\FIDUCIAL\DATI\" & Mid(NomeFileDis, 1, 2) & ".DDD", Testo, False, System.Text.Encoding.ASCII)
    End Sub

    ''' <summary>IOPre (the Pregeo archive tool that OK_GeoMappa starts) opens the archive named in
    ''' CartellaOK_Geo\risorse\cfg\IOPRE.TXT: this Pregeo's pregeo\arch\ARCH2.DB.</summary>
    Sub ConfiguraIOPRE()
        My.Computer.FileSystem.WriteAllText(CartellaOK_Geo & "\risorse\cfg\IOPRE.TXT", DrivePregeoProg & "\pregeo\arch\ARCH2.DB", False, System.Text.Encoding.ASCII)
    End Sub
End Module
