''' <summary>
''' "Da EstrDati (DataExtraction) CSV > DXF": the table that a CAD's data extraction writes (a
''' header row with the column names, then a row per block; "," or ";" between fields, quotes
''' allowed). The columns of name, X, Y, height and description are chosen here (guessed from
''' their names); the points go through the DXF writer into the DXF of the same name as the CSV.
''' </summary>
Public Class EstrDati
    Private Righe() As String
    Private Separatore As String

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim DialogoFile As New OpenFileDialog()
        DialogoFile.Title = "Seleziona il file CSV di Estrazione Dati"
        DialogoFile.Filter = "CSV files (*.CSV)|*.CSV"
        If DialogoFile.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        TextBox1.Text = DialogoFile.FileName
        Righe = Split(Replace(Replace(My.Computer.FileSystem.ReadAllText(TextBox1.Text), vbCr, ""), """", ""), vbLf)
        Separatore = If(InStr(Righe(0), ";") > 0, ";", ",")
        Dim Colonne() As String = Split(Righe(0), Separatore)
        Dim Indovina() As String = {"NOME|NAME|PUNTO|NUMERO", "POSITION X|POSIZIONE X|X", "POSITION Y|POSIZIONE Y|Y", "POSITION Z|POSIZIONE Z|QUOTA|Z", "DESCR"}
        For Each Scelta In {ComboBox1, ComboBox2, ComboBox3, ComboBox4, ComboBox5}
            Scelta.Items.Clear()
            Scelta.Items.Add("")
            Scelta.Items.AddRange(Colonne)
            Scelta.SelectedIndex = 0
        Next
        Dim Scelte() As ComboBox = {ComboBox1, ComboBox2, ComboBox3, ComboBox4, ComboBox5}
        For Indice As Integer = 0 To 4
            For Each Nome As String In Split(Indovina(Indice), "|")
                Dim Trovata As Integer = Array.FindIndex(Colonne, Function(Colonna) UCase(Trim(Colonna)) = Nome)
                If Trovata >= 0 And Scelte(Indice).SelectedIndex = 0 Then Scelte(Indice).SelectedIndex = Trovata + 1
            Next
        Next
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If TextBox1.Text = "" Or ComboBox2.SelectedIndex < 1 Or ComboBox3.SelectedIndex < 1 Then
            MsgBox("Aprire il file CSV e scegliere almeno le colonne X e Y.")
            Exit Sub
        End If
        Dim Punti As String = ""
        For Indice As Integer = 1 To UBound(Righe)
            Dim Campo() As String = Split(Righe(Indice), Separatore)
            If UBound(Campo) < Math.Max(ComboBox2.SelectedIndex, ComboBox3.SelectedIndex) - 1 Then Continue For
            Dim Riga As String = ""
            For Each Scelta In {ComboBox1, ComboBox2, ComboBox3, ComboBox4, ComboBox5}
                Dim Valore As String = If(Scelta.SelectedIndex > 0 AndAlso Scelta.SelectedIndex - 1 <= UBound(Campo), Trim(Campo(Scelta.SelectedIndex - 1)), "")
                ' With ";" between fields the decimals may have a comma.
                If Scelta IsNot ComboBox1 And Scelta IsNot ComboBox5 Then Valore = Replace(Valore, ",", ".")
                Riga = Riga & Replace(Valore, ",", " ") & ","
            Next
            Punti = Punti & Riga & vbCrLf
        Next
        NuovoDXF()
        PuntiDXF(Punti)
        SalvaDXF(System.IO.Path.ChangeExtension(TextBox1.Text, "DXF"))
        MsgBox("Creato il file DXF" & vbCrLf & System.IO.Path.ChangeExtension(TextBox1.Text, "DXF"))
    End Sub
End Class
