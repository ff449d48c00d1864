''' <summary>
''' The reminder that the TAF and misurate are more than 31 days old. "Non chiedermelo più"
''' writes "1" to risorse\cfg\NONCHIEDERMELOPIUAggiornaTaf.TXT (Button28 writes "0").
''' </summary>
Public Class Form7
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        My.Computer.FileSystem.WriteAllText(CartellaOK_Geo + "\risorse\cfg\NONCHIEDERMELOPIUAggiornaTaf.TXT",
                                            "1", False, System.Text.Encoding.ASCII)
        Me.Close()
    End Sub
End Class
