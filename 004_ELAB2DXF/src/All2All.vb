''' <summary>
''' All2All: the points of CartellaOK_Geo\risorse\cfg\All2All.TXT ("name,X,Y,height,description",
''' written by the XYZ and paste conversions, or opened from any such file of other elaborations,
''' and editable here) to a DXF, with the schema of the libretto Libretto_All2All.TXT when there
''' is one and it is asked for.
''' </summary>
Public Class All2All
    Private Sub All2All_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TextBox1.Text = ""
        If Dir(CartellaOK_Geo & "\risorse\cfg\All2All.TXT") <> "" Then TextBox1.Text = My.Computer.FileSystem.ReadAllText(CartellaOK_Geo & "\risorse\cfg\All2All.TXT")
        CheckBox1.Enabled = Dir(CartellaOK_Geo & "\risorse\cfg\Libretto_All2All.TXT") <> ""
        CheckBox1.Checked = CheckBox1.Enabled
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim DialogoFile As New OpenFileDialog()
        DialogoFile.Title = "Seleziona un file di punti: Nome,X,Y,Quota,Descrizione"
        DialogoFile.Filter = "File di punti (*.TXT;*.CSV)|*.TXT;*.CSV|Tutti i file (*.*)|*.*"
        If DialogoFile.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            TextBox1.Text = My.Computer.FileSystem.ReadAllText(DialogoFile.FileName)
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim DialogoFile As New SaveFileDialog()
        DialogoFile.Title = "Nome del file DXF da creare"
        DialogoFile.Filter = "File DXF (*.DXF)|*.DXF"
        If DialogoFile.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        My.Computer.FileSystem.WriteAllText(CartellaOK_Geo & "\risorse\cfg\All2All.TXT", TextBox1.Text, False, System.Text.Encoding.ASCII)
        NuovoDXF()
        PuntiDXF(TextBox1.Text)
        If CheckBox1.Checked Then LibrettoDXF(My.Computer.FileSystem.ReadAllText(CartellaOK_Geo & "\risorse\cfg\Libretto_All2All.TXT"))
        SalvaDXF(DialogoFile.FileName)
        MsgBox("Creato il file DXF" & vbCrLf & DialogoFile.FileName)
    End Sub
End Class
