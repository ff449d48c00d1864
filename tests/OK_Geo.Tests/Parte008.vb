Public Class Parte008
    Private Function Lanciatore() As OK_GeoMappa2025.Form1
        Prepara()
        OK_GeoMappa2025.OK_Geo.CreaCartellaOK_Geo()
        OK_GeoMappa2025.Pregeo.CaricaRisorsePregeo()
        OK_GeoMappa2025.TEMPOSCADUTO.TempoScadutoNew()
        Assert.Equal(0, OK_GeoMappa2025.TEMPOSCADUTO.Logato)
        OK_GeoMappa2025.TEMPOSCADUTO.Logato = 1
        Return New OK_GeoMappa2025.Form1
    End Function

    <Fact>
    Public Sub ComuniPregeoInNotepad()
        Dim F = Lanciatore()
        F.ToolStripMenuItem6.PerformClick()
        Assert.Contains("comuni.TXT", ProgrammiAvviati())
        Assert.Contains("1H501ROMA", File.ReadAllText(OK_GeoMappa2025.OK_Geo.CartellaOK_Geo & "/temp/comuni.TXT"))
    End Sub

    <Fact>
    Public Sub Button28RiattivaAvvisoTaf()
        Dim F = Lanciatore()
        F.Button28.PerformClick()
        Assert.Equal("0", File.ReadAllText(OK_GeoMappa2025.OK_Geo.CartellaOK_Geo & "/risorse/cfg/NONCHIEDERMELOPIUAggiornaTaf.TXT"))
        Assert.Contains("OK_TAFMIS", String.Join("|", Messaggi))
    End Sub
End Class
