''' <summary>
''' Lists the PDF forms in the modulistica folder under DrivePregeoProg and lets the user inspect,
''' export, import or hand off the selected one. Every action that parses a PDF first reads the
''' whole file as text into the shared PDF_Modulistica and then calls EsplodiPDFPubblicoPregeo. It
''' then reads the shared PDF_TempLibretto and PDF_Proposta, so that order must be kept. Imports by
''' dialog or drag and drop copy the file into the folder and rebuild the list through
''' AggiornaElencoFile. Other actions open the file or folder, or start companion executables with a
''' quoted path.
''' </summary>
Public Class Modulistica

    Private Sub Modulistica_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Without this the DragEnter and DragDrop handlers below never fire.
        Me.AllowDrop = True
        AggiornaElencoFile()

        ' The caption shows the folder being listed.
        Me.Text = DrivePregeoProg & "\fiducial\modulistica"

    End Sub

    Private Sub ListBox1_SelectedIndexChanged_1(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged

        ' AggiornaElencoFile clears the list, which raises this event with index -1, so that case
        ' must be ignored.
        If ListBox1.SelectedIndex < 0 Then Exit Sub

        PDF_Modulistica = My.Computer.FileSystem.ReadAllText(DrivePregeoProg & "\fiducial\modulistica\" & ListBox1.Items(ListBox1.SelectedIndex))
        EsplodiPDFPubblicoPregeo()

        Dim txt_in
        ' The two parsed sections are joined and split into lines. The loop stops at UBound - 1,
        ' so the empty piece after a final CrLf is skipped: "A\r\nB\r\n" gives "A", "B", "" and
        ' adds only "A" and "B".
        txt_in = Split(PDF_TempLibretto + PDF_Proposta, vbCrLf)

        Dim riga As Long
        ListBox2.Items.Clear()
        For riga = 0 To UBound(txt_in) - 1
            ListBox2.Items.Add(txt_in(riga))
        Next

    End Sub

    Sub AggiornaElencoFile()

        Me.ListBox1.Items.Clear()
        For Each FileName As String In My.Computer.FileSystem.GetFiles(DrivePregeoProg & "\fiducial\modulistica")

            Dim A As String, B
            ' The upper-cased path is used for both the extension test and the shown name, so
            ' entries appear in upper case.
            A = UCase(FileName)

            B = Split(A, ".")
            ' The last piece after a dot is the extension, so "rilievo.pdf" qualifies.
            If B(UBound(B)) = "PDF" Then
                ' Only the last path segment, the bare file name, is listed. Other actions rebuild
                ' the full path from it.
                B = Split(A, IO.Path.DirectorySeparatorChar)
                Me.ListBox1.Items.Add(B(UBound(B)))
            End If

        Next

    End Sub

    Private Sub ToolStripButton4_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        ScattaUnaFoto()
    End Sub

    Private Sub ToolStripButton3_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        Me.Dispose()
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Dim dir As String = DrivePregeoProg & "\fiducial\modulistica"
        Dim prc As Process
        ' The folder path is quoted so that spaces survive as a single argument to xdg-open.
        prc = System.Diagnostics.Process.Start("xdg-open", """" & dir & """")

    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        If ListBox1.SelectedIndex < 0 Then Exit Sub
        Dim Censuario As String

        PDF_Modulistica = My.Computer.FileSystem.ReadAllText(DrivePregeoProg & "\fiducial\modulistica\" & ListBox1.Items(ListBox1.SelectedIndex))
        EsplodiPDFPubblicoPregeo()
        ' An empty libretto after parsing means the selected PDF has no measurement book to
        ' extract.
        If PDF_TempLibretto = "" Then
            MsgBox("Il documento non contiene Libretto delle Misure!")
            Exit Sub
        End If
        LibrettoSplit.Libretto = PDF_TempLibretto
        EsplodiLibretto()

        Censuario = LibrettoSplit.Censuario
        ' Pipe separators become tabs, so "A|B" pastes into two spreadsheet cells.
        Censuario = Replace(Censuario, "|", vbTab)

        Clipboard.SetText(Censuario)
        MsgBox("Modello Censuario copiato!" + vbCrLf + vbCrLf + "Ora puoi incollarlo sullo Spreadsheet.")

    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click

        If ListBox1.SelectedIndex < 0 Then Exit Sub

        Dim PdfFile As String = DrivePregeoProg & "\fiducial\modulistica\" & ListBox1.Items(ListBox1.SelectedIndex)
        Process.Start("xdg-open", """" & PdfFile & """")

    End Sub

    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click

        If ListBox1.SelectedIndex < 0 Then Exit Sub

        PDF_Modulistica = My.Computer.FileSystem.ReadAllText(DrivePregeoProg & "\fiducial\modulistica\" & ListBox1.Items(ListBox1.SelectedIndex))
        EsplodiPDFPubblicoPregeo()
        If PDF_TempLibretto = "" Then
            MsgBox("Il documento non contiene Libretto delle Misure!")
            Exit Sub
        End If
        ' The file is overwritten, not appended, with the libretto followed by the proposal in
        ' ASCII, and then opened in Notepad.
        My.Computer.FileSystem.WriteAllText(CartellaOK_Geo & "\temp\Libretto.TXT", PDF_TempLibretto + PDF_Proposta, False, System.Text.Encoding.ASCII)
        Dim myProcess As System.Diagnostics.Process = System.Diagnostics.Process.Start("NOTEPAD.EXE", """" & CartellaOK_Geo & "\temp\Libretto.TXT""")
        Exit Sub

    End Sub

    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click

        If ListBox1.SelectedIndex < 0 Then Exit Sub

        PDF_Modulistica = My.Computer.FileSystem.ReadAllText(DrivePregeoProg & "\fiducial\modulistica\" & ListBox1.Items(ListBox1.SelectedIndex))
        EsplodiPDFPubblicoPregeo()
        If PDF_TempLibretto = "" Then
            MsgBox("Il documento non contiene Libretto delle Misure!")
            Exit Sub
        End If

        ' Only the libretto is written for the next module. This form is disposed after
        ' AttivaModulo returns.
        My.Computer.FileSystem.WriteAllText(CartellaOK_Geo & "\provviso.TXT", PDF_TempLibretto, False, System.Text.Encoding.ASCII)

        ModuloDaAttivare = "OK_GeoLibretti.EXE"
        AttivaModulo()
        Me.Dispose()

    End Sub

    Private Sub ToolStripButton8_Click(sender As Object, e As EventArgs) Handles ToolStripButton8.Click

        Dim OpenFileDialog1 As New OpenFileDialog()
        Dim A As String

        ' The value is reset first, so no libretto from an earlier parse is left over if parsing
        ' yields nothing.
        PDF_TempLibretto = ""
        OpenFileDialog1.Title = "Seleziona Modulistica PDF"
        OpenFileDialog1.Filter = "PDF files (*.PDF)|*.PDF"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.RestoreDirectory = False
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Me.Refresh()
            A = OpenFileDialog1.FileName


            PDF_Modulistica = My.Computer.FileSystem.ReadAllText(A)
            EsplodiPDFPubblicoPregeo()
            If PDF_TempLibretto = "" Then
                MsgBox("Il documento non contiene Libretto delle Misure!")
                Exit Sub
            End If

            Dim B
            B = Split(UCase(A), IO.Path.DirectorySeparatorChar)
            ' The file is copied only when a libretto was found, under its upper-cased bare name.
            FileCopy(A, DrivePregeoProg & "\fiducial\modulistica\" & B(UBound(B)))

        End If


        ' This runs even when the dialog is cancelled.
        AggiornaElencoFile()

    End Sub

    Private Sub Modulistica_DragEnter(sender As Object, e As DragEventArgs) Handles Me.DragEnter

        ' Only file drops get the Copy effect. Anything else keeps the default effect, and the
        ' drop is refused.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If

    End Sub

    Private Sub Modulistica_DragDrop(sender As Object, e As DragEventArgs) Handles Me.DragDrop

        PDF_TempLibretto = ""

        Try
            Dim FileName As String
            ' Only the first of several dropped files is handled.
            FileName = CType(e.Data.GetData(DataFormats.FileDrop), Array).GetValue(0).ToString

            Dim A As String
            A = Replace(FileName, """", "")


            Dim B
            B = Split(A, ".")

            Dim i As Long

            ' The extension test ignores case here because the name was not upper-cased.
            If UCase(B(UBound(B))) = "PDF" Then
                PDF_Modulistica = My.Computer.FileSystem.ReadAllText(A)
                EsplodiPDFPubblicoPregeo()
                If PDF_TempLibretto = "" Then
                    MsgBox("Il documento non contiene Libretto delle Misure!")
                    Exit Sub
                End If
                ' Unlike the dialog import, a drop also needs a proposal section before it is
                ' copied.
                If PDF_Proposta = "" Then
                    MsgBox("Il documento non contiene Proposta di Aggiornamento!")
                    Exit Sub
                End If

                B = Split(UCase(A), IO.Path.DirectorySeparatorChar)
                FileCopy(A, DrivePregeoProg & "\fiducial\modulistica\" & B(UBound(B)))
                AggiornaElencoFile()
                A = B(UBound(B))
                ' The copied file is found again by a case-insensitive name match and selected.
                ' That raises SelectedIndexChanged and fills ListBox2.
                For i = 0 To ListBox1.Items.Count - 1
                    If UCase(A) = UCase(ListBox1.Items(i)) Then
                        ListBox1.SelectedIndex = i
                        Exit For
                    End If


                Next


                MsgBox("File copiato!")

            Else
                MsgBox("Non è un documento PDF!")
            End If


        Catch err As Exception
            MessageBox.Show("Errore durante Drag & Drop")
            Exit Sub
        End Try

    End Sub


    Private Sub ToolStripButton9_Click(sender As Object, e As EventArgs) Handles ToolStripButton9.Click

        If ListBox1.SelectedIndex < 0 Then Exit Sub
        Dim FileName As String, A
        FileName = DrivePregeoProg & "\fiducial\modulistica\" & ListBox1.Items(ListBox1.SelectedIndex)

        ' Only the text after the last dot is replaced, so "MOD.X.PDF" becomes "MOD.X.DAT" beside
        ' the PDF.
        A = Split(FileName, ".")
        A(UBound(A)) = "DAT"
        FileName = Join(A, ".")

        ' The selected PDF is parsed again, as an import may have parsed another file since.
        PDF_Modulistica = My.Computer.FileSystem.ReadAllText(DrivePregeoProg & "\fiducial\modulistica\" & ListBox1.Items(ListBox1.SelectedIndex))
        EsplodiPDFPubblicoPregeo()
        My.Computer.FileSystem.WriteAllText(FileName, PDF_TempLibretto + PDF_Proposta, False, System.Text.Encoding.ASCII)

        ' The viewer is started from the application's own folder and given the quoted .DAT path.
        Dim myProcess As System.Diagnostics.Process = System.Diagnostics.Process.Start(IO.Path.Combine(Application.StartupPath, "OK_GeoVisualizza.exe"), """" & FileName & """")

        Exit Sub

    End Sub

    Private Sub ToolStripButton10_Click(sender As Object, e As EventArgs) Handles ToolStripButton10.Click

        If ListBox1.SelectedIndex < 0 Then Exit Sub

        Dim FileName As String = DrivePregeoProg & "\fiducial\modulistica\" & ListBox1.Items(ListBox1.SelectedIndex)


        ' This viewer receives the PDF path itself, not an extracted text file.
        Dim myProcess As System.Diagnostics.Process = System.Diagnostics.Process.Start(Application.StartupPath & "\" & "OK_GeoMappa.exe", """" & FileName & """")


    End Sub
End Class
