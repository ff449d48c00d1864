''' <summary>
''' "Libretto Elaborato in Pregeo > DXF": a Pregeo libretto (DAT) and the coordinates that its
''' elaboration exported beside it (the XYZ of the same name, "name,North,East,height" a line)
''' become the DXF of the same name: the points with their labels and, when asked, the schema of
''' the libretto. Started with "OUTDXF<libretto>" (Libretto2DXF: the command line, or a file
''' dropped on Elab2DXF) it converts that libretto at once and closes.
''' </summary>
Public Class Dapregeoadxf
    Private Sub Dapregeoadxf_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Mid(Libretto2DXF, 1, 6) = "OUTDXF" Then
            TextBox1.Text = Trim(Mid(Libretto2DXF, 7))
            Button2_Click(Button2, EventArgs.Empty)
            Close()
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim DialogoFile As New OpenFileDialog()
        DialogoFile.Title = "Seleziona il Libretto elaborato in Pregeo"
        DialogoFile.Filter = "Libretto Pregeo (*.DAT)|*.DAT"
        If DialogoFile.ShowDialog() = System.Windows.Forms.DialogResult.OK Then TextBox1.Text = DialogoFile.FileName
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim Libretto As String = System.IO.Path.ChangeExtension(TextBox1.Text, "DAT")
        If TextBox1.Text = "" Or Dir(System.IO.Path.ChangeExtension(TextBox1.Text, "XYZ")) = "" Then
            MsgBox("Le coordinate elaborate " & System.IO.Path.ChangeExtension(TextBox1.Text, "XYZ") & vbCrLf & "Non sono state trovate." & vbCrLf & "Elaborare il Libretto in Pregeo ed esportare il file XYZ.")
            Exit Sub
        End If
        NuovoDXF()
        PuntiDXF(Replace(My.Computer.FileSystem.ReadAllText(System.IO.Path.ChangeExtension(TextBox1.Text, "XYZ")), " ", ""), True)
        If CheckBox1.Checked And Dir(Libretto) <> "" Then LibrettoDXF(My.Computer.FileSystem.ReadAllText(Libretto))
        SalvaDXF(System.IO.Path.ChangeExtension(Libretto, "DXF"))
        MsgBox("Creato il file DXF" & vbCrLf & System.IO.Path.ChangeExtension(Libretto, "DXF"))
    End Sub
End Class
