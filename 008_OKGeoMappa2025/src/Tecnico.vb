''' <summary>
''' The technician that Pregeo puts on the survey documents, kept in
''' DrivePregeoProg\pregeo\exe\tecnico.config as "key=value" lines.
''' </summary>
Public Class Tecnico
    Private ReadOnly Dati() As String = {"Titolo", "Cognome", "Nome", "CodiceFiscale", "Albo", "Provincia", "NumeroIscrizione"}

    Private Function FileTecnico() As String
        Return Pregeo.DrivePregeoProg & "\pregeo\exe\tecnico.config"
    End Function

    Private Sub Tecnico_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Righe() As String = {}
        ' When the file is missing, Righe stays empty and every key is listed with an empty value.
        If Dir(FileTecnico()) <> "" Then Righe = Split(My.Computer.FileSystem.ReadAllText(FileTecnico()), vbCrLf)
        DataGridView1.Rows.Clear()
        For Each Dato As String In Dati
            Dim Valore As String = ""
            For Each Riga As String In Righe
                ' The value is the text after "key=", so "Albo=Geometri" gives Mid from position
                ' 4+2=6, "Geometri"; if a key repeats, the last line wins.
                If Riga.StartsWith(Dato & "=") Then Valore = Mid(Riga, Len(Dato) + 2)
            Next
            DataGridView1.Rows.Add(Dato, Valore)
        Next
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim Testo As String = ""
        For Each Riga As DataGridViewRow In DataGridView1.Rows
            Testo = Testo & Riga.Cells(0).Value & "=" & Trim(Riga.Cells(1).Value) & vbCrLf
        Next
        ' The file is replaced as a whole by one "key=value" line per grid row, so keys outside
        ' Dati are not kept.
        My.Computer.FileSystem.WriteAllText(FileTecnico(), Testo, False, System.Text.Encoding.ASCII)
        MsgBox("Tecnico salvato in " & FileTecnico())
        Me.Close()
    End Sub
End Class
