''' <summary>Informazioni: the program's version and the folders and Pregeo it works with.</summary>
Public Class Form6

    Private Sub Form6_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label1.Text = "OK_ESTRATTI  Gestione Estratti  " & Versione & vbCrLf & vbCrLf &
            "Versione Pregeo : " & VersionePregeo & vbCrLf &
            "Estratti Pregeo : " & DrivePregeoProg & "\pregeo\estratti" & vbCrLf &
            "Archivio Storico Estratti di Mappa : " & CartellaOK_Geo & "\ASEDM" & vbCrLf &
            "Cartella Copia : " & CartellaOK_GeoRISORSE & "\COPIA"
    End Sub
End Class
