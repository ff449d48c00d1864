''' <summary>
''' "Download Agenzia": the TAF or the misurate (DIST) of a province straight from the Agenzia's
''' TafDis service, opened in the browser, which saves the ZIP where the user wants.
''' </summary>
Public Class Form2
    Private Sub Form2_Load(sender As Object, e As EventArgs) Handles Me.Load
        ComboBox1.Items.Clear()
        For Each Riga As String In Split(Prosigle, vbNewLine)
            If Riga <> "" Then ComboBox1.Items.Add(Riga)
            If Riga <> "" And Microsoft.VisualBasic.Left(Riga, 2) = Replace(LibrettoSplit.PregeoSiglaProvDiComp, vbNewLine, "") Then ComboBox1.Text = Riga
        Next
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ScaricaDaAgenzia("TAF")
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ScaricaDaAgenzia("DIST")
    End Sub

    Sub ScaricaDaAgenzia(TipoFile As String)
        If InStr(ComboBox1.Text, ",") = 0 Then
            MsgBox("Selezionare una Provincia!")
            Exit Sub
        End If
        Process.Start("xdg-open", IndirizzoWeb("http://www1.agenziaentrate.gov.it/servizi/TafDis/download.php?&tipofile=" & TipoFile & "&iduff=" & Split(ComboBox1.Text, ",")(0) & "1"))
    End Sub
End Class
