''' <summary>The Docfa province in use: ProvinciaDocfa ("XX,NAME", from TARIFFE.DAT and
''' comuni.dat), and the row chosen among the downloaded archives.</summary>
Public Module ArchiviDocfa
    Public ProvinciaDocfa As String
    Public IndiceProvincia As Integer
End Module

Partial Class Form1
    ''' <summary>Finds Docfa as OK_DocfaBackup does: CartellaDocfa from OK_GeoPlan.TXT, else asked
    ''' for with FolderBrowserDialog1 where NCUSTO.DAT is missing; the program ends without it.</summary>
    Public Sub CaricaCartellaDefaultDocfa()
        If Dir(CartellaOK_Geo & "\plani.emp") <> "" Then Kill(CartellaOK_Geo & "\plani.emp")
        If Dir(CartellaOK_Geo & "\plani.png") <> "" Then Kill(CartellaOK_Geo & "\plani.png")

        CartellaDocfa = "C:\Docfa4"
        If Dir(CartellaOK_Geo & "\OK_GeoPlan.TXT") <> "" Then CartellaDocfa = My.Computer.FileSystem.ReadAllText(CartellaOK_Geo & "\OK_GeoPlan.TXT")
        ' CARTELLA DOCFA
        If Dir(CartellaDocfa & "\NCUSTO.DAT") = "" Then
            FolderBrowserDialog1.Description = "Seleziona la cartella di Installazione di DOCFA"
            FolderBrowserDialog1.ShowDialog()
            CartellaDocfa = FolderBrowserDialog1.SelectedPath
            If CartellaDocfa <> "" Then
                My.Computer.FileSystem.WriteAllText(CartellaOK_Geo & "\OK_GeoPlan.TXT", CartellaDocfa, False, System.Text.Encoding.UTF8)
            Else
                MsgBox("IL file NCUSTO.DAT NON è STATO TROVATO!" & vbCrLf & "Verificare installazione di Docfa!")
                End
            End If
        End If
    End Sub

    ''' <summary>"Verifica Aggiornamenti Sito Agenzia": opens the Agenzia's page of the Docfa
    ''' provincial archives, which gives the date of each.</summary>
    Sub VerificaAggiornamenti()
        Process.Start("xdg-open", OK_Geo.IndirizzoWeb("https://wwwt.agenziaentrate.gov.it/servizi/ArchiviSW/ricerca.php?sw=docfa4004"))
    End Sub
End Class
