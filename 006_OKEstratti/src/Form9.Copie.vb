' Handles the toolbar actions of a form that works on a folder of extract files. The folder's path
' is held in Label1.Text, and ListBox1 lists the files by name. An extract is a pair of files with
' the same base name: an .EMP text file and a .PNG image. Most actions take the selected list
' entry, swap its extension and build paths under Label1.Text. The two duplicating actions read
' the .EMP first line, increase the number in its third field and write a new pair named from that
' line's fields, then call AggiornaListon and reselect the new entry. The other actions change the
' folder, copy a pair to or from a COPIA folder under CartellaOK_GeoRISORSE, or pass the selected
' name to Form4 through LibrettoSplit.
Partial Public Class Form9
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripButton3_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton3.Click 'apri

        ' This only acts while ListBox2 is shown; otherwise the click does nothing.
        If ListBox2.Visible = True Then
            If ListBox1.SelectedIndex < 0 Then
                MsgBox("Seleziona un Estratto!")
                Exit Sub
            End If

            'listbox1 indice selezionato lista estratti
            Dim NomeFile As String = ListBox1.Items(ListBox1.SelectedIndex)


            ' Only the text after the last dot is replaced.
            NomeFile = Label1.Text + "\" & IO.Path.ChangeExtension(NomeFile, "EMP")
            ' WaitForExit blocks this handler, and so the form, until Notepad is closed.
            Dim exp As Process = Process.Start("notepad", """" & NomeFile & """")
            exp.WaitForExit()

        End If
    End Sub

    Private Sub ToolStripButton8_Click_1(sender As Object, e As EventArgs)


    End Sub

    Private Sub ToolStripButton13_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton13.Click 'cam
        ScattaUnaFoto()
    End Sub

    Private Sub ToolStripButton5_Click_2(sender As Object, e As EventArgs) Handles ToolStripButton5.Click 'scrive file estratti

        If ListBox1.SelectedIndex < 0 Then
            MsgBox("Seleziona un Estratto!")
            Exit Sub
        End If

        Dim Nomefile As String
        Dim Testo As String

        Nomefile = ListBox1.Items(ListBox1.SelectedIndex)
        ' Only the last dot-separated part is replaced by EMP, so A.B.png becomes A.B.EMP, and a
        ' name with no dot becomes just EMP.
        Dim oldspl = Split(Nomefile, ".")
        oldspl(UBound(oldspl)) = "EMP"
        Nomefile = Join(oldspl, ".")

        Testo = My.Computer.FileSystem.ReadAllText(Label1.Text + "\" + Nomefile)
        Dim linedo = Split(Testo, vbCrLf)
        ' The first line is pipe-separated, and fields 1, 2, 3, 4 and 6 are read below, so a first
        ' line with fewer than seven fields throws an index error.
        Dim TestoFP = Split(linedo(0), "|")
        Dim NumFP = Split(TestoFP(2), "/")
        ' The two leading characters are kept and one is added to the rest, padded to seven
        ' digits: AB0000123 becomes AB0000124. Val stops at the first non-digit, so a non-numeric
        ' tail counts as zero and gives 0000001.
        NumFP(0) = Mid(NumFP(0), 1, 2) + Format(Val(Mid(NumFP(0), 3)) + 1, "0000000")


        TestoFP(2) = Join(NumFP, "/")
        linedo(0) = Join(TestoFP, "|")

        Testo = Join(linedo, vbCrLf)


        ' Field 1 is reordered by character positions 5 to 8, then 3 to 4, then 1 to 2, so
        ' 12345678 becomes 56783412.
        Dim Data = Mid(TestoFP(1), 5, 4) + Mid(TestoFP(1), 3, 2) + Mid(TestoFP(1), 1, 2)

        ' Field 3 gets a 0 appended and is cut to five characters, so ABCD becomes ABCD0 and a
        ' longer value is truncated. The name ends with the seven incremented digits.
        Dim NomeCopia As String = TestoFP(6) & "_" &
                Mid(TestoFP(3) & "0", 1, 5) & "_" &
                TestoFP(4) & "_" & Data & "_" &
                Mid(NumFP(0), 3)

        ' An existing pair is never overwritten; if a file with the new name is already there,
        ' nothing is written.
        If Dir(Label1.Text + "\" + NomeCopia + ".EMP") <> "" Then
            MsgBox("L'Estratto " + NomeCopia + vbCrLf + "è esistente!" + vbCrLf + "Impossibile continuare!")
            Exit Sub
        End If
        ' The text is written as ASCII, so any character outside ASCII does not survive in the
        ' copy.
        My.Computer.FileSystem.WriteAllText(Label1.Text + "\" + NomeCopia + ".EMP", Testo, False, System.Text.Encoding.ASCII)

        ' Uppercasing lets the case-sensitive Replace find the .EMP set above. The image is then
        ' copied under the new base name.
        Nomefile = UCase(Nomefile)
        Nomefile = Replace(Nomefile, ".EMP", ".PNG")
        FileCopy(Label1.Text + "\" + Nomefile, Label1.Text + "\" + NomeCopia + ".PNG")
        AggiornaListon()


        ' The new copy is selected by its name.
        ListBox1.SelectedIndex = ListBox1.FindString(NomeCopia & ".")

    End Sub


    Private Sub ToolStripButton17_Click(sender As Object, e As EventArgs) Handles ToolStripButton17.Click 'scrive file doppioni

        If ListBox1.SelectedIndex < 0 Then
            MsgBox("Seleziona un Estratto!")
            Exit Sub
        End If


        Dim Nomefile As String
        Dim Testo As String

        ' This repeats the duplication of the previous handler; afterwards the new .EMP is cut
        ' down to two lines.
        Nomefile = ListBox1.Items(ListBox1.SelectedIndex)
        Dim oldspl = Split(Nomefile, ".")
        oldspl(UBound(oldspl)) = "EMP"
        Nomefile = Join(oldspl, ".")

        Testo = My.Computer.FileSystem.ReadAllText(Label1.Text + "\" + Nomefile)
        Dim linedo = Split(Testo, vbCrLf)
        Dim TestoFP = Split(linedo(0), "|")
        Dim NumFP = Split(TestoFP(2), "/")
        NumFP(0) = Mid(NumFP(0), 1, 2) + Format(Val(Mid(NumFP(0), 3)) + 1, "0000000")


        TestoFP(2) = Join(NumFP, "/")
        linedo(0) = Join(TestoFP, "|")

        Testo = Join(linedo, vbCrLf)


        Dim Data = Mid(TestoFP(1), 5, 4) + Mid(TestoFP(1), 3, 2) + Mid(TestoFP(1), 1, 2)

        Dim NomeCopia As String = TestoFP(6) & "_" &
                Mid(TestoFP(3) & "0", 1, 5) & "_" &
                TestoFP(4) & "_" & Data & "_" &
                Mid(NumFP(0), 3)

        If Dir(Label1.Text + "\" + NomeCopia + ".EMP") <> "" Then
            MsgBox("L'Estratto " + NomeCopia + vbCrLf + "è esistente!" + vbCrLf + "Impossibile continuare!")
            Exit Sub
        End If
        My.Computer.FileSystem.WriteAllText(Label1.Text + "\" + NomeCopia + ".EMP", Testo, False, System.Text.Encoding.ASCII)

        Nomefile = UCase(Nomefile)
        Nomefile = Replace(Nomefile, ".EMP", ".PNG")
        FileCopy(Label1.Text + "\" + Nomefile, Label1.Text + "\" + NomeCopia + ".PNG")
        AggiornaListon()


        ' Selects the copy just created where it is listed, then rewrites it with only its first
        ' line and the line before the final empty element; a text without a final CRLF gets one.
        ListBox1.SelectedIndex = ListBox1.FindString(NomeCopia & ".")
        Nomefile = NomeCopia & ".EMP"


        Testo = My.Computer.FileSystem.ReadAllText(Label1.Text + "\" + Nomefile)
        If Microsoft.VisualBasic.Right(Testo, 2) <> vbCrLf Then Testo = Testo & vbCrLf
        linedo = Split(Testo, vbCrLf)
        ' With lines A, B and C each ending in CRLF, Split gives A, B, C and an empty last
        ' element, so the result is A and C. A one-line file gives its first line twice.
        Testo = linedo(0) & vbCrLf & linedo(UBound(linedo) - 1) & vbCrLf
        My.Computer.FileSystem.WriteAllText(Label1.Text + "\" + Nomefile, Testo, False, System.Text.Encoding.ASCII)
        AggiornaListon()

    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click
        AggiornaListon()
    End Sub

    Public Sub CartellaEstratti()

        Dim Cartella As String

        FolderBrowserDialog1.Description = "Seleziona una nuova Cartella Estratti"
        ' The dialog result is not checked. Only an empty SelectedPath ends the method; any other
        ' path becomes the current folder.
        FolderBrowserDialog1.ShowDialog()
        Cartella = FolderBrowserDialog1.SelectedPath

        If Trim(Cartella) = "" Then
            Exit Sub
        End If
        Label1.Text = Cartella
        AggiornaListon()

        ' Each time a new folder is chosen, MAPPE.TXT is deleted from the risorse folder under
        ' CartellaOK_Geo, if it is there.
        If Dir(CartellaOK_Geo + "\risorse\" + "MAPPE.TXT") <> "" Then
            Kill(CartellaOK_Geo + "\risorse\" + "MAPPE.TXT")
        End If

    End Sub

    Private Sub ToolStripButton18_Click(sender As Object, e As EventArgs) Handles ToolStripButton18.Click
        Form6.ShowDialog()

    End Sub

    Private Sub ToolStripButton19_Click(sender As Object, e As EventArgs) Handles ToolStripButton19.Click 'automatizzazione libretto
        ' Both sides are compared in uppercase, so the pregeo estratti folder is refused whatever
        ' the case of its path.
        If UCase(Label1.Text) = UCase(DrivePregeoProg + "\" + "pregeo" + "\" + "estratti") Then
            MsgBox("Operazione non permessa su questa cartella." + vbCrLf + "Selezionare altra cartella!")
            Exit Sub
        End If

        If ListBox1.SelectedIndex < 0 Then
            MsgBox("Seleziona un Estratto Autoallestito!")
            Exit Sub
        End If

        PictureBox1.Image = Nothing


        LibrettoSplit.EstrattoNome = ListBox1.Items(ListBox1.SelectedIndex)   'prendo il nome dell'estratto
        Dim LinList = Split(LibrettoSplit.EstrattoNome, ".")
        ' LibrettoSplit.EstrattoNome carries the selected name, with its extension changed to PNG,
        ' to Form4, which is shown modally; the picture box is emptied before Form4 opens.
        LinList(UBound(LinList)) = "PNG"

        LibrettoSplit.EstrattoNome = Join(LinList, ".")

        Form4.ShowDialog()

    End Sub

    Private Sub ToolStripButton20_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripButton10_Click(sender As Object, e As EventArgs) Handles ToolStripButton10.Click  'copia estratto in cartella copia
        If ListBox1.SelectedIndex < 0 Then
            MsgBox("Seleziona un Estratto!")
            Exit Sub
        End If

        Dim filecop As String
        filecop = Label1.Text + "\" & ListBox1.Items(ListBox1.SelectedIndex)
        ' The last four characters are dropped, which takes a dot plus a three-letter extension
        ' for granted: X.EMP becomes X. The PNG and EMP with that base are then copied.
        filecop = Mid(filecop, 1, Len(filecop) - 4)
        ' The last backslash-separated part is the bare base name, used for the target files in
        ' COPIA.
        Dim nfi = Split(filecop, "\")

        FileCopy(filecop + ".PNG", CartellaOK_GeoRISORSE + "\" + "COPIA" + "\" & nfi(UBound(nfi)) & ".PNG")
        FileCopy(filecop + ".EMP", CartellaOK_GeoRISORSE + "\" + "COPIA" + "\" & nfi(UBound(nfi)) & ".EMP")
        MsgBox("Estratto copiato in " + CartellaOK_GeoRISORSE + "\COPIA")
    End Sub

    Private Sub ToolStripButton14_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton14.Click  'incolla copia in cartella ok_estr
        If PictureBox1.Image IsNot Nothing Then

            ' The shown image is taken off the picture box before files in this folder are overwritten.
            PictureBox1.Image = Nothing

        End If

        ' Every file in COPIA is copied into the current folder, overwriting files with the same
        ' name.
        My.Computer.FileSystem.CopyDirectory(CartellaOK_GeoRISORSE + "\" + "COPIA", Label1.Text, True)
        AggiornaListon()
    End Sub



    Private Sub ToolStripButton16_Click(sender As Object, e As EventArgs) Handles ToolStripButton16.Click
        ' The current folder is reset to the fixed pregeo estratti path under DrivePregeoProg.
        Label1.Text = DrivePregeoProg + "\" + "pregeo" + "\" + "estratti"
        AggiornaListon()
    End Sub

    Private Sub ToolStripButton21_Click(sender As Object, e As EventArgs) Handles ToolStripButton21.Click  'collegamento desktop

        Dim WshShell
        ' The Windows Script Host shell object saves a Gestione Estratti shortcut on the desktop
        ' that starts this executable.
        WshShell = New WScriptShell

        Dim WshShortcut = WshShell.CreateShortcut(My.Computer.FileSystem.SpecialDirectories.Desktop + "\" + "Gestione Estratti" + ".lnk")
        WshShortcut.TargetPath = Application.ExecutablePath
        WshShortcut.Save()
    End Sub


    Private Sub ToolStrip2_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip2.ItemClicked

    End Sub
End Class
