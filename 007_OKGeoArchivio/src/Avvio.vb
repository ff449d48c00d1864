''' <summary>
''' The start of OK_GeoArchivio (the launcher's "Archivio Documenti"): it sets up the data folder
''' and Pregeo, and opens the four archives. Their windows come back here when closed
''' (ContinuaSiNo stays False); closing this one ends the program.
''' </summary>
Public Class Avvio
    Inherits Form
    Friend WithEvents Button1 As New Button With {.Text = "Visure XML", .Dock = DockStyle.Top, .Height = 40}
    Friend WithEvents Button2 As New Button With {.Text = "Fusioni Estratti", .Dock = DockStyle.Top, .Height = 40}
    Friend WithEvents Button3 As New Button With {.Text = "Archivio Modulistica", .Dock = DockStyle.Top, .Height = 40}
    Friend WithEvents Button4 As New Button With {.Text = "Archivio Particelle", .Dock = DockStyle.Top, .Height = 40}
    Friend WithEvents Button5 As New Button With {.Text = "Particelle da Estratti EMP", .Dock = DockStyle.Top, .Height = 40}

    Public Sub New()
        Text = "OK_GeoArchivio"
        ClientSize = New Size(300, 200)
        Controls.AddRange({Button5, Button4, Button3, Button2, Button1})
    End Sub

    Private Sub Avvio_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CreaCartellaOK_Geo()
        CaricaRisorsePregeo()
        ContinuaSiNo = False
        IO.Directory.CreateDirectory(DrivePregeoProg & "\fiducial\modulistica")
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        EsploraVisure.Show()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        FusioneEStratti.Show()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Modulistica.Show()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Particelle.Show()
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Particelle.Show()
        Particelle.CaricaParticelleDaEstratti()
    End Sub
End Class
