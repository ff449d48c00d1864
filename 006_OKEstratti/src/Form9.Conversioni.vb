' Toolbar actions over a list of file names in ListBox1, each resolved against the folder shown in
' Label1.Text. The filter buttons shrink the list into a work queue: one drops entries that
' already have a same-named EMP file, another drops entries that are not single-bit PNG images.
' Images can be written through Clone1bpp into the temp folder under CartellaOK_Geo and later
' copied back over the originals under the same names, so the temp step must run first. Label15
' shows as a busy indicator around the long loops.
Partial Public Class Form9
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripButton4_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        Label15.Visible = True
        Refresh()

        Dim x As Integer
        Dim fila As String
        ' Walking from the last index down keeps the remaining indices valid after RemoveAt. Dir
        ' returns an empty string when nothing matches, so only entries with an existing EMP file
        ' are removed.
        For x = ListBox1.Items.Count - 1 To 0 Step -1
            fila = Label1.Text & "\" & ListBox1.Items(x)
            If Dir(IO.Path.ChangeExtension(fila, "EMP")) <> "" Then
                ListBox1.Items.RemoveAt(x)
            End If
        Next
        Label15.Visible = False
        Refresh()
        MsgBox("Fatto!")
    End Sub

    Private Sub ToolStripButton8_Click_2(sender As Object, e As EventArgs) Handles ToolStripButton8.Click
        Dim indice As Integer = ListBox1.SelectedIndex
        If indice < 0 Then
            MsgBox("Seleziona un Estratto!")
            Exit Sub
        End If
        FileRemoto = Label1.Text & "\" & IO.Path.ChangeExtension(ListBox1.Items(indice), "EMP")
        Dim Reading As String = My.Computer.FileSystem.ReadAllText(FileRemoto)
        Dim ArraySplit = Split(Reading, vbCrLf)
        ' The output always starts with this fixed header record, followed by the kept lines in
        ' their original order.
        Dim NuovaStringa As String = "0|AUTOALLESTITO|0|0|0|0|0|0|0|0|" & vbCrLf
        ' The last split piece is read too: it is the last record when the file does not end with
        ' a line break, and empty (so skipped) when it does.
        For indice = 0 To UBound(ArraySplit)
            ' Val reads the leading number and stops at the first pipe, so "7|..." gives 7 and is
            ' kept. "6|INQUADRAMENTO|..." is kept by text match, while a record such as
            ' "6|ALTRO|..." is dropped.
            If Val(ArraySplit(indice)) = 7 Or InStr(ArraySplit(indice), "6|INQUADRAMENTO|") > 0 Or Val(ArraySplit(indice)) = 8 Then
                NuovaStringa = NuovaStringa & ArraySplit(indice) & vbCrLf
            End If
        Next
        If MsgBox("Rendere l'estratto Autoallestito ? : " & vbCrLf & vbCrLf & NuovaStringa, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' The EMP file is overwritten only after the user confirms the preview. Answering No
            ' leaves it untouched.
            My.Computer.FileSystem.WriteAllText(FileRemoto, NuovaStringa, False, System.Text.Encoding.ASCII)
        End If
    End Sub

    Private Sub ToolStripButton20_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton20.Click
        Label15.Visible = True
        Refresh()
        Dim x As Integer
        Dim fila As String
        Dim Reading As String
        For x = ListBox1.Items.Count - 1 To 0 Step -1
            Me.Text = x.ToString
            fila = Label1.Text & "\" & ListBox1.Items(x)
            ' Entries whose path holds neither VAX nor MOSAICATO are removed without being read.
            ' The title bar shows the current index as progress.
            If InStr(fila, "VAX") > 0 Or InStr(fila, "MOSAICATO") > 0 Then
                Reading = My.Computer.FileSystem.ReadAllText(fila)
                ' InStr is 1-based and returns 0 when the text is absent, so this holds only when
                ' "PNG" starts within the first nine characters. Other files in the VAX/MOSAICATO
                ' group stay in the list.
                If InStr(Reading, "PNG") < 10 And InStr(Reading, "PNG") > 0 Then
                    Dim ImmaginePng As Bitmap = Image.FromFile(Replace(fila, "\", "/"))
                    If ImmaginePng.PixelFormat.ToString = "Format1bppIndexed" Then
                        ListBox1.Items.RemoveAt(x)
                    End If
                    ImmaginePng.Dispose()
                End If
            Else
                ListBox1.Items.RemoveAt(x)
            End If
        Next
        Clipboard.Clear()
        Label15.Visible = False
        Refresh()
        MsgBox("Fatto!")
    End Sub

    Private Sub ToolStripButton26_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton26.Click
        Dim indice As Integer = ListBox1.SelectedIndex
        Label15.Visible = True
        Refresh()
        ' Kill raises an error when its pattern matches nothing, so the temp folder is emptied
        ' only when Dir finds a file.
        If Dir(CartellaOK_Geo & "\temp\*.*") <> "" Then Kill(CartellaOK_Geo & "\temp\*.*")

        Dim fila As String
        For indice = 0 To ListBox1.Items.Count - 1
            Me.Text = indice.ToString
            fila = Label1.Text & "\" & ListBox1.Items(indice)
            Dim ImmagineFile As Image = Image.FromFile(Replace(fila, "\", "/"))
            Clipboard.SetImage(ImmagineFile)
            Dim OriginalImage As Bitmap = New Bitmap(Replace(fila, "\", "/"))
            Dim ClonedDuplicate As Bitmap = Clone1bpp(OriginalImage)
            ' The source bitmap is released right after cloning. The result is saved in temp under
            ' the same name, where ToolStripButton28 picks it up.
            OriginalImage.Dispose()
            ClonedDuplicate.Save(Replace(CartellaOK_Geo & "\temp\" & ListBox1.Items(indice), "\", "/"))
            ClonedDuplicate.Dispose()
            ImmagineFile.Dispose()
        Next
        Clipboard.Clear()
        Label15.Visible = False
        MsgBox("Fatto!")
    End Sub

    Public Sub SalvaEstrattoDefault()
        If ListBox1.SelectedIndex < 0 Then Exit Sub
        Selezione = ListBox1.SelectedIndex
        EstrattoSelezione = UCase(ListBox1.Items(Selezione))
        ' Stores the folder plus the upper-cased name, replacing any earlier content of the file.
        My.Computer.FileSystem.WriteAllText(CartellaOK_Geo & "\temp\EstrattoDefault.TXT", Label1.Text & "\" & EstrattoSelezione, False, System.Text.Encoding.UTF8)
    End Sub

    Private Sub ToolStripButton28_Click(sender As Object, e As EventArgs) Handles ToolStripButton28.Click
        Label15.Text = "Sto copiando ..."
        Refresh()
        ListBox1.SelectedIndex = -1
        Dim indice As Integer
        ' Each listed name must already exist in temp, otherwise FileCopy fails partway through
        ' the list.
        For indice = 0 To ListBox1.Items.Count - 1
            FileRemoto = CartellaOK_Geo & "\temp\" & ListBox1.Items(indice)
            FileLocale = Label1.Text & "\" & ListBox1.Items(indice)
            FileCopy(FileRemoto, FileLocale)
        Next
        Label15.Visible = False
        Refresh()
    End Sub
    Private Sub Label16_Click(sender As Object, e As EventArgs) Handles Label16.Click
        Dim CartellaAllestimenti As String = CartellaOK_Geo & "\ASEDM\PDF"
        PictureBox1.Image = Nothing
        ListBox1.Items.Clear()

        ' When the folder is missing, the list and picture stay cleared and Label1.Text keeps the
        ' previous folder.
        If Dir(CartellaAllestimenti, vbDirectory) <> "" Then

            Label1.Text = CartellaAllestimenti
            AggiornaListon()
        End If

    End Sub

    Private Sub ListBox1_DoubleClick(sender As Object, e As EventArgs) Handles ListBox1.DoubleClick
        Dim OldSelectedIndex As Integer = ListBox1.SelectedIndex
        If OldSelectedIndex < 0 Then Exit Sub
        ListBox1.Items.RemoveAt(ListBox1.SelectedIndex)
        ' With five entries, removing index 2 leaves four and reselects index 2, which is the
        ' following entry. Removing index 3 leaves nothing reselected.
        If OldSelectedIndex < ListBox1.Items.Count - 1 Then ListBox1.SelectedIndex = OldSelectedIndex
    End Sub

End Class
