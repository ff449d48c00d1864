''' <summary>
''' Libretto automation: from an extract prepared by the user (AUTOALLESTITO, with the outlines
''' and points drawn in OK_GeoVisualizza) it makes the Pregeo libretto, the points (records 8)
''' then the outlines (records 7), and saves it as a .DAT beside the extract.
''' LibrettoSplit.EstrattoNome names the extract's PNG in the folder Form9 shows.
''' </summary>
Public Class Form4

    Private Function NomeEstratto() As String
        Return Application.OpenForms.OfType(Of Form9)().First().Label1.Text & "\" & LibrettoSplit.EstrattoNome
    End Function

    Private Sub Form4_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Not Visible Then Exit Sub
        Label1.Text = NomeEstratto()
        Using Immagine As New Bitmap(Replace(NomeEstratto(), "\", "/"))
            PictureBox1.Image = New Bitmap(Immagine)
        End Using
        Dim Righe = Split(My.Computer.FileSystem.ReadAllText(IO.Path.ChangeExtension(NomeEstratto(), "EMP")), vbCrLf)
        LibrettoSplit.Libretto = "0|" & Format(Now, "ddMMyyyy") & "|" & IO.Path.GetFileNameWithoutExtension(NomeEstratto()) & "|" & vbCrLf
        For Each Record As String In {"8|", "7|"}
            For Each Riga As String In Righe
                If Riga.StartsWith(Record) Then LibrettoSplit.Libretto = LibrettoSplit.Libretto & Riga & vbCrLf
            Next
        Next
        TextBox1.Text = LibrettoSplit.Libretto
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        LibrettoSplit.Libretto = TextBox1.Text
        My.Computer.FileSystem.WriteAllText(IO.Path.ChangeExtension(NomeEstratto(), "DAT"), LibrettoSplit.Libretto, False, System.Text.Encoding.ASCII)
        MsgBox("Libretto creato : " & IO.Path.ChangeExtension(NomeEstratto(), "DAT"))
    End Sub
End Class
