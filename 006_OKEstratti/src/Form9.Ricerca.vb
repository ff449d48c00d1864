' Filters, previews, deletes and packages the extract files listed for a chosen province folder.
' ListBox1 holds file names from the folder shown in Label1, and each name is mapped to a sibling
' .EMP text file or .PNG image by swapping its extension. The filter handlers read each .EMP file
' and drop list items whose text lacks a pipe-delimited token, so filters stack on the current
' list until AggiornaListon reloads it. Other handlers empty or zip the COPIA folder, copy a
' preview to the clipboard, and send an extract to the Recycle Bin. They also switch the province
' subfolder and save defaults on close. Shared state is Label1.Text as the current folder, plus
' the module-level folder paths and ModuloDaAttivare, which must be set before AttivaModulo is
' called.
Imports System.ComponentModel
Imports System.Drawing.Bitmap
Imports System.IO
Imports System.IO.Compression

Partial Public Class Form9
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Dir with a wildcard returns the first matching name or an empty string, so a non-empty
    ''' result means COPIA holds at least one file for Kill to delete.
    ''' </summary>
    Private Sub ToolStripButton22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton22.Click
        If Dir(CartellaOK_GeoRISORSE & "\COPIA\*.*") <> "" Then
            Kill(CartellaOK_GeoRISORSE & "\COPIA\*.*")
            MsgBox("Azzerato Copia Estratti!")
        Else
            MsgBox("La cartella " & CartellaOK_GeoRISORSE & "\COPIA" & vbCrLf & " è vuota!")
        End If
    End Sub

    ''' <summary>
    ''' Keeps only extracts whose .EMP text contains "|XX|PUB", where XX is the first two characters
    ''' of Label4; for example, Label4 "MI Milano" builds "|MI|PUB". Items with no .EMP file are
    ''' left in the list.
    ''' </summary>
    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.Click
        Dim i As Long
        Dim A As String
        Dim B
        Dim C As String
        Dim Provin As String
        Provin = "|" & Mid(Label4.Text, 1, 2) & "|PUB"
        ' Walking from the last index down means RemoveAt only shifts items that were already
        ' checked.
        For i = ListBox1.Items.Count - 1 To 0 Step -1
            A = Label1.Text & "\" & ListBox1.Items(i)
            ' Only the last dot-separated piece is replaced, so "F1.2.PNG" becomes "F1.2.EMP" and
            ' earlier dots in the folder path survive the Join.
            B = Split(A, ".")
            B(UBound(B)) = "EMP"
            A = Join(B, ".")
            If Dir(A) <> "" Then
                C = My.Computer.FileSystem.ReadAllText(A)
                If InStr(C, Provin) < 1 Then
                    ListBox1.Items.RemoveAt(i)
                End If
            End If
        Next
    End Sub

    Private Sub ToolStripButton23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton23.Click
        Form6.ShowDialog()
    End Sub

    ''' <summary>
    ''' Loads the selected extract's PNG onto the clipboard before the snapshot module is launched.
    ''' </summary>
    Private Sub ToolStripButton24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton24.Click
        Dim A As String
        Dim B
        Dim C As String
        If ListBox1.SelectedIndex < 0 Then
            MsgBox("Seleziona un Estratto!")
            Exit Sub
        End If
        A = ListBox1.Items(ListBox1.SelectedIndex)
        B = Split(A, ".")
        B(UBound(B)) = "PNG"
        C = Label1.Text & "\"
        A = C & Join(B, ".")
        ' Bitmap.FromFile keeps the PNG locked while the image lives. OK_SalvaIstantanea is
        ' started through AttivaModulo, not waited for.
        Clipboard.SetImage(Bitmap.FromFile(Replace(A, "\", "/")))
        ModuloDaAttivare = "OK_SalvaIstantanea.EXE" : AttivaModulo()

    End Sub

    ''' <summary>
    ''' Zips everything in COPIA into a user-chosen file and stops early when Dir finds nothing
    ''' there.
    ''' </summary>
    Private Sub ToolStripButton25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton25.Click
        Dim A As String
        If Dir(CartellaOK_GeoRISORSE & "\COPIA\*.*") = "" Then
            MsgBox("Non vi sono Estratti copiati!")
            Exit Sub
        End If
        Dim SaveFileDialog1 As New SaveFileDialog()
        SaveFileDialog1.Filter = "Zip File (*.ZIP)|*.ZIP"

        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.RestoreDirectory = False

        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            A = SaveFileDialog1.FileName
        Else
            Exit Sub
        End If
        ' ZipFile.CreateFromDirectory throws if the target exists, so an existing file is deleted
        ' after a Yes. A No leaves the file untouched and creates no archive.
        If Dir(A) <> "" Then
            If MsgBox("Il file " & vbCrLf & A & vbCrLf & " è esistente. Sovrascrivere ???", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Kill(A)
            Else
                Exit Sub
            End If
        End If
        ' includeBaseDirectory False puts the entries at the root of the archive, not under COPIA.
        ZipFile.CreateFromDirectory(CartellaOK_Geo & "\risorse\COPIA", A, CompressionLevel.Optimal, False)
        MsgBox("Fatto!")
    End Sub

    Private Sub ToolStripButton26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub ToolStripButton27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton27.Click
        LancioPregeo()
    End Sub

    ''' <summary>
    ''' Each ListBox6 index picks a kind of filter. Every branch re-reads the .EMP file of each
    ''' remaining item and removes the items that fail, so successive choices narrow the list
    ''' further.
    ''' </summary>
    Private Sub ListBox6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox6.Click
        Dim InVal As String
        Dim Msg As String
        Dim Titolo As String
        Dim Def As String
        Dim i As Long
        Dim A As String
        Dim B
        Dim C As String
        Dim D
        Dim D2
        Dim Sig As String

        Select Case ListBox6.SelectedIndex
            ' Indices 0 to 2 use the item text as the prompt default. The input is upper-cased and
            ' wrapped in pipes to match a whole field: "ab" becomes "|AB|", which does not match
            ' "|ABC|".
            Case 0, 1, 2
                A = ListBox6.Items(ListBox6.SelectedIndex)
                Msg = "Inserire criterio di ricerca"
                Titolo = "Ricerca per Criterio"
                Def = A
                InVal = (InputBox(Msg, Titolo, Def))
                ' An empty InputBox result, including Cancel, ends the handler before any item is
                ' removed, so ListBox5 is not cleared either.
                If InVal = "" Then
                    MsgBox("Criterio di ricerca non inserito!")
                    Exit Sub
                End If
                Sig = "|" & UCase(InVal) & "|"
                For i = ListBox1.Items.Count - 1 To 0 Step -1
                    A = Label1.Text & "\" & ListBox1.Items(i)
                    B = Split(A, ".")
                    B(UBound(B)) = "EMP"
                    A = Join(B, ".")
                    If Dir(A) <> "" Then
                        C = My.Computer.FileSystem.ReadAllText(A)
                        If InStr(C, Sig) < 1 Then
                            ListBox1.Items.RemoveAt(i)
                        End If
                    End If
                Next

            ' Quality input is upper-cased but not wrapped in pipes, so it matches anywhere in the
            ' text, including inside a longer field.
            Case 3
                A = ListBox6.Items(3)
                Msg = "Inserire la Qualità cercata"
                Titolo = "Ricerca per Qualità"
                Def = A
                InVal = (InputBox(Msg, Titolo, Def))
                If InVal = "" Then
                    MsgBox("Qualità non inserita!")
                    Exit Sub
                End If
                Sig = UCase(InVal)
                For i = ListBox1.Items.Count - 1 To 0 Step -1
                    A = Label1.Text & "\" & ListBox1.Items(i)
                    B = Split(A, ".")
                    B(UBound(B)) = "EMP"
                    A = Join(B, ".")
                    If Dir(A) <> "" Then
                        C = My.Computer.FileSystem.ReadAllText(A)
                        If InStr(C, Sig) < 1 Then
                            ListBox1.Items.RemoveAt(i)
                        End If
                    End If
                Next
            ' The list item itself is the token. "+" and "-" become "+|" and "-|" with no leading
            ' pipe, while any other item, such as "X", becomes "|X|".
            Case 4, 5, 6, 7
                Sig = ListBox6.Items(ListBox6.SelectedIndex) & "|"
                If Sig <> "+|" And Sig <> "-|" Then Sig = "|" & Sig

                For i = ListBox1.Items.Count - 1 To 0 Step -1
                    A = Label1.Text & "\" & ListBox1.Items(i)
                    B = Split(A, ".")
                    B(UBound(B)) = "EMP"
                    A = Join(B, ".")
                    If Dir(A) <> "" Then
                        C = My.Computer.FileSystem.ReadAllText(A)
                        If InStr(C, Sig) < 1 Then
                            ListBox1.Items.RemoveAt(i)

                        End If

                    End If
                Next


            ' The particle name keeps the case it was typed in and must follow the literal
            ' "6|PARTICELLA|" prefix.
            Case 8
                A = ListBox6.Items(8)
                Msg = "Inserire nome particella cercata"
                Titolo = "Ricerca per particella"
                Def = A
                InVal = (InputBox(Msg, Titolo, Def))
                If InVal = "" Then
                    MsgBox("Particella non inserita!")
                    Exit Sub
                End If

                Sig = "6|PARTICELLA|" & InVal & "|"
                For i = ListBox1.Items.Count - 1 To 0 Step -1
                    A = Label1.Text & "\" & ListBox1.Items(i)
                    B = Split(A, ".")
                    B(UBound(B)) = "EMP"
                    A = Join(B, ".")
                    If Dir(A) <> "" Then
                        C = My.Computer.FileSystem.ReadAllText(A)
                        If InStr(C, Sig) < 1 Then
                            ListBox1.Items.RemoveAt(i)
                        End If
                    End If
                Next

            ' Index 9 drops extracts whose value is below the input, and index 10 drops those
            ' above it. The value is the second pipe field of the first .EMP line from its fifth
            ' character: "ABCD2015" gives Val("2015") = 2015, so input 2010 keeps it under 9 and
            ' removes it under 10.
            Case 9, 10
                A = ListBox6.Items(8)
                Msg = "Inserire DATA"
                Titolo = "Ricerca per DATA precedente"
                Def = ""
                InVal = (InputBox(Msg, Titolo, Def))
                If InVal = "" Then
                    MsgBox("Data non inserita!")
                    Exit Sub
                End If
                Sig = InVal
                For i = ListBox1.Items.Count - 1 To 0 Step -1
                    A = Label1.Text & "\" & ListBox1.Items(i)
                    B = Split(A, ".")
                    B(UBound(B)) = "EMP"
                    A = Join(B, ".")
                    If Dir(A) <> "" Then
                        C = My.Computer.FileSystem.ReadAllText(A)
                        D = Split(C, vbCrLf)
                        D2 = Split(D(0), "|")
                        If ListBox6.SelectedIndex = 9 Then
                            ' Val reads leading digits and returns 0 for text that does not start
                            ' with a number, so non-numeric input compares as 0.
                            If Val(Mid(D2(1), 5)) < Val(Sig) Then
                                ListBox1.Items.RemoveAt(i)
                            End If
                        End If
                        If ListBox6.SelectedIndex = 10 Then
                            If Val(Mid(D2(1), 5)) > Val(Sig) Then
                                ListBox1.Items.RemoveAt(i)
                            End If
                        End If


                    End If
                Next

            ' Technical-code input is matched the same way as indices 0 to 2: upper-cased and
            ' wrapped in pipes.
            Case 11
                A = ListBox6.Items(11)
                Msg = "Inserire primi 6 caratteri del CF"
                Titolo = "Ricerca per CF Tecnico"
                Def = ""
                InVal = (InputBox(Msg, Titolo, Def))
                If InVal = "" Then
                    MsgBox("Tecnico non inserito!")
                    Exit Sub
                End If
                Sig = "|" & UCase(InVal) & "|"
                For i = ListBox1.Items.Count - 1 To 0 Step -1
                    A = Label1.Text & "\" & ListBox1.Items(i)
                    B = Split(A, ".")
                    B(UBound(B)) = "EMP"
                    A = Join(B, ".")
                    If Dir(A) <> "" Then
                        C = My.Computer.FileSystem.ReadAllText(A)
                        If InStr(C, Sig) < 1 Then
                            ListBox1.Items.RemoveAt(i)
                        End If
                    End If
                Next

        End Select
        ' ListBox5 is emptied after every filtering pass.
        ListBox5.Items.Clear()
    End Sub

    ''' <summary>
    ''' Copies field 4 of the pipe-split ListBox5 entry into ListBox6 item 3 and field 2 into item
    ''' 8. Those items then become the InputBox defaults for the quality and particle searches, so
    ''' the entry needs at least five fields.
    ''' </summary>
    Private Sub ListBox5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox5.Click
        Dim A As String
        Dim B
        If ListBox5.SelectedIndex < 0 Then Exit Sub
        A = ListBox5.Items(ListBox5.SelectedIndex)
        B = Split(A, "|")
        ListBox6.Items(3) = B(4)
        ListBox6.Items(8) = B(2)

    End Sub


    Private Sub Label8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label8.Click
        ' xdg-open hands the page address to the desktop's default handler.
        Process.Start("xdg-open", "http://www.geolibretti.example/OK_GeoLibretti/ASEDM.htm")

    End Sub

    Private Sub ToolStripButton29_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton29.Click
        ' AttivaModulo starts whatever ModuloDaAttivare names, so the name is set first; the form
        ' is then disposed.
        ModuloDaAttivare = "RicercaEstratti"
        AttivaModulo()
        Dispose()

    End Sub

    Private Sub Label9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label9.Click
        ' Points the list at the ASEDM root and reloads it, which also drops any filters applied
        ' so far.
        Label1.Text = CartellaOK_Geo & "\ASEDM\"
        AggiornaListon()
    End Sub

    Private Sub ToolStripButton30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    ''' <summary>
    ''' Sends the selected extract's .EMP and .PNG to the Recycle Bin. The list item is removed
    ''' before its file is deleted.
    ''' </summary>
    Private Sub ToolStripButton32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton32.Click
        Dim i As Integer
        Dim A As String
        If ListBox1.SelectedIndex < 0 Then
            MsgBox("Dove vuto ndare sensa un Estratto?" & vbCrLf & "Selezionare un Estratto!")
            Exit Sub
        End If
        i = ListBox1.SelectedIndex

        A = Label1.Text & "\" & ListBox1.Items(ListBox1.SelectedIndex)
        ' Path.ChangeExtension replaces only the final extension, giving the .EMP path and then,
        ' at the later call, the matching .PNG path.
        A = Path.ChangeExtension(A, "EMP")
        If Dir(A) <> "" Then
            ListBox1.Items.RemoveAt(i)
            ' With UICancelOption.DoNothing, cancelling the confirmation dialog leaves the file in
            ' place without an exception.
            My.Computer.FileSystem.DeleteFile(
            A,
            Microsoft.VisualBasic.FileIO.UIOption.AllDialogs,
            Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin,
            Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)

        End If

        A = Path.ChangeExtension(A, "PNG")
        If Dir(A) <> "" Then
            ' The PNG is copied to temp\ERASE.PNG and shown from that copy, so the preview stays
            ' visible after the original is deleted.
            FileCopy(A, CartellaOK_Geo & "\temp\ERASE.PNG")
            ListBox1.SelectedIndex = -1
            Dim Anteprima As Image = Bitmap.FromFile(Replace(CartellaOK_Geo & "\temp\ERASE.PNG", "\", "/"))
            ' A copy is shown, so ERASE.PNG is not kept open for the next delete.
            PictureBox1.Image = New Bitmap(Anteprima)
            Anteprima.Dispose()
            My.Computer.FileSystem.DeleteFile(
        A,
        Microsoft.VisualBasic.FileIO.UIOption.AllDialogs,
        Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin,
        Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)
        End If
        AggiornaListon()
        ' Reselects the same position, or the last item if the list got shorter. An empty list
        ' gives Math.Min = -1, which clears the selection.
        ListBox1.SelectedIndex = Math.Min(i, ListBox1.Items.Count - 1)
    End Sub

    Private Sub ToolStripButton33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton33.Click
        ' Saves the defaults, then disposes the form.
        SalvaEstrattoDefault()
        Dispose()
    End Sub

    ''' <summary>
    ''' The first two characters of the chosen item name a subfolder of ASEDM. The list and preview
    ''' are cleared first, so a missing subfolder leaves an empty list and Label1 unchanged.
    ''' </summary>
    Private Sub ListBox7_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox7.SelectedIndexChanged

        Dim A As String
        A = CartellaOK_Geo & "\ASEDM\" & Mid(ListBox7.Items(ListBox7.SelectedIndex), 1, 2)
        PictureBox1.Image = Nothing
        ListBox1.Items.Clear()
        ' FileAttribute.Directory makes Dir also match folders, so the test succeeds when the
        ' subfolder exists.
        If Dir(A, FileAttribute.Directory) <> "" Then

            Label1.Text = A
            AggiornaListon()
        End If


    End Sub

    Private Sub Form9_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Defaults are saved whenever the form closes, however it was closed.
        SalvaEstrattoDefault()
    End Sub


    Private Sub ToolStripButton12_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton12.Click
        Dim B
        If MsgBox("Vuoi associare la Provincia di : " & vbCrLf & vbCrLf & Label13.Text & vbCrLf & vbCrLf & "in Pregeo?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' Label13 is expected to hold a colon; the trimmed text after the first colon supplies
            ' the two-letter code. After saving, the application restarts, so the new code is in
            ' effect from a fresh start.
            B = Split(Label13.Text, ":")
            B(1) = Trim(B(1))
            If B(1) <> "" Then
                Pregeo.LibrettoSplit.PregeoSiglaProvDiComp = Mid(B(1), 1, 2)
                SalvaProvinciaCompetenza()
                Application.Restart()
            End If
        End If
    End Sub
End Class
