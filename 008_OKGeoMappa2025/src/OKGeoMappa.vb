''' <summary>
''' The launcher's own routines: the guides and the update notice from the maker's site, the
''' version, and the CXF file handed to Estratti2DXF.
''' </summary>
Module OKGeoMappa
    Public NomeGuida As String

    ''' <summary>Downloads the guide NomeGuida into CartellaOK_Geo\temp and opens it.</summary>
    Public Sub ScaricaGuida()
        FileRemoto = "https://www.studiotopo.example/Guida/" & NomeGuida
        FileLocale = CartellaOK_Geo & "\temp\" & NomeGuida
        DownLoadDiretto()
        If Dir(FileLocale) = "" Then
            MsgBox("Guida " & NomeGuida & " non disponibile." & vbCrLf & "Verificare connessione Internet!")
            Exit Sub
        End If
        Process.Start("xdg-open", """" & FileLocale & """")
    End Sub

    Public Sub MostraVersione()
        Dim Modalita As String = "Non registrato"
        If Logato = 1 Then Modalita = "Modalità Attiva"
        If Logato = 10 Then Modalita = "Modalità Demo"
        MsgBox("OK_GeoMappa" & vbCrLf & "Versione " & TEMPOSCADUTO.Versione & vbCrLf & Modalita)
    End Sub

    ''' <summary>Keeps the path of the CXF (or signed .P7M) in risorse\cfg\LinkCXF.TXT, where
    ''' Estratti2DXF CXF2WEGIS reads it.</summary>
    Public Sub SalvaLinkCXF(NomeFile As String)
        My.Computer.FileSystem.WriteAllText(CartellaOK_Geo & "\risorse\cfg\LinkCXF.TXT", NomeFile, False, System.Text.Encoding.UTF8)
    End Sub

    ''' <summary>
    ''' Compares StartupPath\aggiornamento.txt with the one on the maker's site and tells the user
    ''' of a newer one, unless risorse\DisattivaAvvisoAggiornamenti.TXT turns the notice off; the
    ''' user may turn it off here ("Aggiornamenti?" turns it on again).
    ''' </summary>
    Public Sub VerificaAggiornamento()
        If Dir(CartellaOK_Geo & "\risorse\DisattivaAvvisoAggiornamenti.TXT") <> "" Then Exit Sub
        FileRemoto = "https://www.studiotopo.example/aggiornamento.txt"
        FileLocale = CartellaOK_Geo & "\temp\aggiornamento.txt"
        DownLoadDiretto()
        If Dir(FileLocale) = "" Then Exit Sub
        Dim Nuovo As String = Trim(My.Computer.FileSystem.ReadAllText(FileLocale))
        Dim Attuale As String = ""
        If Dir(Application.StartupPath & "\aggiornamento.txt") <> "" Then Attuale = Trim(My.Computer.FileSystem.ReadAllText(Application.StartupPath & "\aggiornamento.txt"))
        If Nuovo = "" Or Nuovo = Attuale Then Exit Sub
        If MsgBox("È disponibile l'aggiornamento " & Nuovo & vbCrLf & vbCrLf & "Disattivare questo avviso?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            My.Computer.FileSystem.WriteAllText(CartellaOK_Geo & "\risorse\DisattivaAvvisoAggiornamenti.TXT", Nuovo, False)
        End If
    End Sub
End Module
