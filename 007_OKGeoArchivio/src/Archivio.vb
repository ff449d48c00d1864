''' <summary>
''' The visure of this part. A visura XML (also the content of a signed .p7m) is read by element
''' or attribute name, wherever it lies: TitoloVisura, Data (yyyy-mm-dd), Ora, Provincia,
''' CodiceComune, Comune, Foglio, Particella, Partita, Qualita, Classe, Superficie,
''' RedditoDominicale, RedditoAgrario, and one Intestato (Nominativo, CodiceFiscale, Diritto) for
''' each owner. LetturaXML fills Mappale with it; NomePartNML archives it under the name that
''' Archivia XML gives and adds its rows to the parcel archive of its sheet.
''' </summary>
Public Module Archivio
    Public ArchivioDitte As String
    Public Mappale As New Visura

    Public Class Visura
        Public TitoloDiVisura, VisuraData, VisuraOra, SiglaProvincia, CodiceComune, NomeComune, Foglio, NomeParticella, Partita As String
        Public Qualita, Classe, SuperficieNominale, RedditoDominicale, RedditoAgrario, SNSR As String
        ' One line for each owner: "Nominativo: CodiceFiscale, Diritto", each ending with vbCrLf.
        Public Intestati As String
    End Class

    ''' <summary>Fills the fields of Mappale (the same object, which callers hold in a With) from the visura FileXML.</summary>
    Public Sub LetturaXML(FileXML As String)
        Dim Documento As New System.Xml.XmlDocument
        Documento.Load(FileXML)
        With Mappale
            .TitoloDiVisura = Valore(Documento, "TitoloVisura")
            .VisuraData = Valore(Documento, "Data")
            .VisuraOra = Valore(Documento, "Ora")
            .SiglaProvincia = Valore(Documento, "Provincia")
            .CodiceComune = Valore(Documento, "CodiceComune")
            .NomeComune = Valore(Documento, "Comune")
            .Foglio = Valore(Documento, "Foglio")
            .NomeParticella = Valore(Documento, "Particella")
            .Partita = Valore(Documento, "Partita")
            .Qualita = Valore(Documento, "Qualita")
            .Classe = Valore(Documento, "Classe")
            .SuperficieNominale = Valore(Documento, "Superficie")
            .RedditoDominicale = Valore(Documento, "RedditoDominicale")
            .RedditoAgrario = Valore(Documento, "RedditoAgrario")
            .Intestati = ""
            For Each Intestato As System.Xml.XmlNode In Documento.SelectNodes("//*[local-name()='Intestato']")
                .Intestati = .Intestati & Valore(Intestato, "Nominativo") & ": " & Valore(Intestato, "CodiceFiscale") & ", " & Valore(Intestato, "Diritto") & vbCrLf
            Next
        End With
    End Sub

    Private Function Valore(Nodo As System.Xml.XmlNode, Nome As String) As String
        Dim Trovato As System.Xml.XmlNode = Nodo.SelectSingleNode(".//*[local-name()='" & Nome & "'] | .//@*[local-name()='" & Nome & "']")
        If Trovato Is Nothing Then Return ""
        Return Trim(Trovato.InnerText)
    End Function

    ''' <summary>
    ''' Reads the visura FileXML, copies it into ARCHIVI\XML as
    ''' Titolo_Provincia_Comune_Foglio_Particella_Data.XML, and adds a row for each owner
    ''' ("Comune|Foglio|Particella|Qualita|Classe|Superficie|Nominativo, CodiceFiscale, Diritto|")
    ''' to ARCHIVI\Particelle\PARTICELLE-CodiceComune-Foglio.txt, unless it is there already.
    ''' </summary>
    Public Sub NomePartNML(FileXML As String)
        Dim Archivio As String, Righe As String = "", Riga As String
        LetturaXML(FileXML)
        With Mappale
            System.IO.Directory.CreateDirectory(CartellaOK_Geo & "\ARCHIVI\XML")
            FileCopy(FileXML, CartellaOK_Geo & "\ARCHIVI\XML\" & .TitoloDiVisura & "_" & .SiglaProvincia & "_" & .CodiceComune & "_" & .Foglio & "_" & .NomeParticella & "_" & .VisuraData & ".XML")
            System.IO.Directory.CreateDirectory(CartellaOK_Geo & "\ARCHIVI\Particelle")
            Archivio = CartellaOK_Geo & "\ARCHIVI\Particelle\PARTICELLE-" & .CodiceComune & "-" & .Foglio & ".txt"
            If Dir(Archivio) <> "" Then Righe = My.Computer.FileSystem.ReadAllText(Archivio)
            For Each Intestato As String In Split(.Intestati, vbCrLf)
                If Intestato = "" Then Continue For
                Riga = .NomeComune & "|" & .Foglio & "|" & .NomeParticella & "|" & .Qualita & "|" & .Classe & "|" & .SuperficieNominale & "|" & Replace(Intestato, ": ", ", ") & "|"
                If InStr(Righe, Riga) = 0 Then Righe = Righe & Riga & vbCrLf
            Next
            My.Computer.FileSystem.WriteAllText(Archivio, Righe, False, System.Text.Encoding.UTF8)
        End With
    End Sub
End Module
