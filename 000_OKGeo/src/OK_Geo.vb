''' <summary>
''' The suite's data folder and its web access. CartellaOK_Geo is MyDocuments\OK_GEO, without a
''' trailing "\". DownLoadDiretto and VerificaConnessione go to the real address, or, when the
''' environment variable OK_GEO_WEB is set (e.g. http://127.0.0.1:8765), to that scheme and host.
''' </summary>
Public Module OK_Geo
    Public CartellaOK_Geo As String
    Public ModuloDaAttivare As String
    Public FileRemoto As String
    Public FileLocale As String
    ' -1 = not connected, 1 = connected.
    Public Connessione As Integer

    Public Sub CreaCartellaOK_Geo()
        CartellaOK_Geo = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\OK_GEO"
        For Each Cartella As String In {"", "\temp", "\risorse", "\risorse\cfg", "\risorse\utente", "\risorse\login", "\risorse\DocfaBackup", "\TempDocfa", "\BackDocfa", "\ARCHIVI\XML", "\ARCHIVI\FUSIONI", "\risorse\COPIA", "\ASEDM\PDF", "\ASEDM\0 Solo Mosaicati", "\LavoriAperti", "\ZIPUNZIP"}
            System.IO.Directory.CreateDirectory(CartellaOK_Geo & Cartella)
        Next
    End Sub

    ''' <summary>The address with scheme and host replaced by OK_GEO_WEB, when it is set.</summary>
    Public Function IndirizzoWeb(Indirizzo As String) As String
        Dim Servizio As String = Environ("OK_GEO_WEB")
        If Servizio = "" Then Return Indirizzo
        Dim Uri As New System.Uri(Indirizzo)
        Return Servizio.TrimEnd("/"c) & Uri.PathAndQuery
    End Function

    ''' <summary>
    ''' Downloads FileRemoto into FileLocale, replacing it. It never throws: the callers test
    ''' whether FileLocale exists and try again.
    ''' </summary>
    Public Sub DownLoadDiretto()
        Try
            If System.IO.File.Exists(FileLocale) Then System.IO.File.Delete(FileLocale)
            System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12
            Using Client As New System.Net.WebClient()
                Client.DownloadFile(IndirizzoWeb(FileRemoto), FileLocale)
            End Using
        Catch ex As Exception
            If System.IO.File.Exists(FileLocale) AndAlso New System.IO.FileInfo(FileLocale).Length = 0 Then System.IO.File.Delete(FileLocale)
        End Try
    End Sub

    Public Sub VerificaConnessione()
        Connessione = -1
        Try
            Dim Richiesta = System.Net.WebRequest.Create(IndirizzoWeb("https://www.agenziaentrate.gov.it/"))
            Richiesta.Timeout = 5000
            Richiesta.GetResponse().Close()
            Connessione = 1
        Catch ex As System.Net.WebException When ex.Response IsNot Nothing
            Connessione = 1
        Catch ex As Exception
        End Try
    End Sub
End Module
