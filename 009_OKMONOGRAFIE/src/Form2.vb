' Lets the user choose a province, a comune and a sheet number, query a remote results page, and
' download the listed PDF monographs into the fiducial\monografie folder under DrivePregeoProg.
' Lists are filled in a chain: the Comuni records go to ListBox7, a province click in ListBox3
' filters them into ListBox2, and a comune click fills TextBox2. Every download sets
' OK_Geo.FileLocale and OK_Geo.FileRemoto first and then calls DownLoadDiretto, which works only
' from those two fields. ListBox1 holds each query string and ListBox6 its short name at the same
' index. The three text fields are saved to the settings store on close and read back on load.
Imports System.ComponentModel
Imports System.IO
Public Class Form2

    Private Sub Form2_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        CreaCartellaOK_Geo()
        TempoScadutoNew()
        CaricaRisorsePregeo()

        ' Split puts any text before the first "@B" at index 0, so the loop starts at 1 and each
        ' record that follows becomes one fixed-width line in ListBox7.
        Dim a = Split(Comuni, "@B")
        Dim I As Long
        For I = 1 To UBound(a)
            ListBox7.Items.Add(a(I))
        Next

        ListaProvince()
        ListBox4.Items.Clear()
        ' Sheet numbers 1 to 1190 are offered; Str adds a leading space to positive numbers, which
        ' Trim removes so the items can be matched by substring.
        For I = 1 To 1190
            ListBox4.Items.Add(Trim(Str(I)))
        Next
        CaricaListaMonografie()
        Label7.Text = DrivePregeoProg & "\fiducial\monografie\"

        ' Setting TextBox3 here raises TextBox3_TextChanged, so a saved province code also
        ' reselects its line in ListBox3.
        TextBox3.Text = GetSetting("OK_GeoMappa", "OK_GeoETM", "PROVINCIAMONOGRAFIE", "")
        TextBox2.Text = GetSetting("OK_GeoMappa", "OK_GeoETM", "COMUNEMONOGRAFIE", "")
        TextBox1.Text = GetSetting("OK_GeoMappa", "OK_GeoETM", "FOGLIOMONOGRAFIE", "")


        VerificaConnessione()
    End Sub
    ''' <summary>
    ''' Rebuilds ListBox5 from the PDF files in the archive folder, creating the folder first so
    ''' that GetFiles has a directory to read.
    ''' </summary>
    Sub CaricaListaMonografie()
        ListBox5.Items.Clear()
        If Not Directory.Exists(DrivePregeoProg & "\fiducial\monografie") Then
            My.Computer.FileSystem.CreateDirectory(DrivePregeoProg & "\fiducial\monografie")
        End If
        Dim dirInfo = New DirectoryInfo(DrivePregeoProg & "\fiducial\monografie\")
        Dim files As FileInfo() = dirInfo.GetFiles("*.PDF")
        Dim fi As FileInfo
        For Each fi In files
            ListBox5.Items.Add(fi.Name)
        Next
    End Sub
    ''' <summary>
    ''' Runs the search, parses the results into ListBox1 and ListBox6, and then downloads every
    ''' result through Button2_Click.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ListBox1.Items.Clear()
        ListBox6.Items.Clear()
        Dim FileRemoto As String = "http://www1.agenziaentrate.gov.it/servizi/Monografie/ricerca.php"
        If TextBox3.Text = "" Then
            MsgBox("Selezionare una Provincia!")
            Exit Sub
        End If
        If TextBox2.Text = "" Then
            MsgBox("Selezionare un Comune!")
            Exit Sub
        End If
        If TextBox1.Text = "" Then
            MsgBox("Selezionare un foglio!")
            Exit Sub
        End If
        Dim CoCo As String = TextBox2.Text
        Dim Foglio As String = Trim(TextBox1.Text)
        ' The province name is taken from the selected ListBox3 line from its fourth character on,
        ' with spaces removed; for example, a line "AB,NEW CITY" gives "NEWCITY".
        FileRemoto = "https://www1.agenziaentrate.gov.it/servizi/Monografie/risultato.php?provincia=" & Replace(Mid(ListBox3.Text, 4), " ", "") & "&co=" & CoCo & "&foglio=" & Foglio
        Clipboard.Clear()
        Clipboard.SetText(FileRemoto)
        ' The results page is saved to temp\info.txt, and the check below only tests whether that
        ' file exists.
        OK_Geo.FileLocale = CartellaOK_Geo & "\temp\info.txt"
        OK_Geo.FileRemoto = FileRemoto
        DownLoadDiretto()
        If Not File.Exists(CartellaOK_Geo & "\temp\info.txt") Then
            MsgBox("Il file " & CartellaOK_Geo & "\temp\info.txt" & vbCrLf & "Non è stato trovato!" & vbCrLf & "Verificare connessione Internet!")
            Exit Sub
        End If
        FileRemoto = My.Computer.FileSystem.ReadAllText(CartellaOK_Geo & "\temp\info.txt")
        ' The text before the first "download.php?" holds no link, so parsing starts at index 1
        ' and each later piece gives one result.
        Dim Rig = Split(FileRemoto, "download.php?")
        Dim a1 As Integer
        Dim a2, a3
        FileRemoto = ""
        ListBox1.Items.Clear()
        For a1 = 1 To UBound(Rig)
            ' The query string is cut at " src=", "&amp;" becomes "&", and the text is cut again
            ' at the first double quote. For example, a=1&amp;b=XY12" src=... becomes a=1&b=XY12,
            ' and the part after the last "=" (XY12) is the name shown.
            a2 = Split(Trim(Rig(a1)), " src=")
            FileRemoto = a2(0)
            FileRemoto = Replace(FileRemoto, "amp;", "")
            a2 = Split(FileRemoto, """")
            FileRemoto = a2(0)
            a2 = Split(FileRemoto, "=")
            ListBox1.Items.Add(FileRemoto)
            ListBox6.Items.Add(a2(UBound(a2)))

        Next
        Label9.Text = "Monografie trovate : " & ListBox6.Items.Count
        ' Button1 is passed as sender, so the search goes straight on to download every result
        ' found.
        Button2_Click(Button1, Nothing)
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ListBox1.SelectedIndexChanged

    End Sub

    Private Sub ListBox1_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ListBox1.MouseClick

    End Sub

    ''' <summary>
    ''' Fills ListBox3 with the lines of Prosigle; the loop stops one short of UBound, so the piece
    ''' after the last vbCrLf is left out.
    ''' </summary>
    Sub ListaProvince()
        Dim Rig
        Dim I As Long
        Dim Provincia As String
        Rig = Split(Prosigle, vbCrLf)
        For I = 0 To UBound(Rig) - 1
            Provincia = Mid(Rig(I), 1, 2)
            ListBox3.Items.Add(Rig(I))
        Next I

    End Sub

    ''' <summary>
    ''' Loads a .DAT province file chosen by the user into ListBox2, one line per item, and shows
    ''' the first two characters of its file name in Label2.
    ''' </summary>
    Private Sub Label1_Click(sender As System.Object, e As System.EventArgs) Handles Label1.Click
        OpenFileDialog1.InitialDirectory = DrivePregeoProg & "\pregeo\arch\"
        OpenFileDialog1.Filter = "Provincia (*.DAT)|*.DAT"
        OpenFileDialog1.RestoreDirectory = False
        Dim Rig
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim NomeFile As String = OpenFileDialog1.FileName
            Dim linea As String
            If File.Exists(NomeFile) Then
                linea = My.Computer.FileSystem.ReadAllText(NomeFile)
            End If
            ' If the chosen file is gone, linea stays empty, Split returns one element, and the
            ' loop from 0 to -1 adds nothing.
            Rig = Split(linea, vbCrLf)
            ListBox2.Items.Clear()
            Dim I As Long
            For I = 0 To UBound(Rig) - 1
                ListBox2.Items.Add(Rig(I))
            Next
            Rig = Split(NomeFile, "\")
            Label2.Text = Mid(Rig(UBound(Rig)), 1, 2)
        End If

    End Sub

    Private Sub ListBox3_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ListBox3.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Selects the first sheet whose text contains the typed text; for example, "0" selects "10",
    ''' because 1 to 9 have no zero.
    ''' </summary>
    Private Sub TextBox1_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox1.TextChanged
        For i As Integer = 0 To ListBox4.Items.Count - 1
            If InStr(ListBox4.Items(i), UCase(TextBox1.Text)) <> 0 Then
                ListBox4.SelectedIndex = i
                Exit For
            End If
        Next
    End Sub

    Private Sub ListBox4_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ListBox4.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Substring search over the ListBox2 lines built by ListBox3_Click, selecting the first match.
    ''' </summary>
    Private Sub TextBox2_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox2.TextChanged
        For i As Integer = 0 To ListBox2.Items.Count - 1
            If InStr(ListBox2.Items(i), UCase(TextBox2.Text)) <> 0 Then
                ListBox2.SelectedIndex = i
                Exit For
            End If
        Next

    End Sub

    Private Sub ListBox2_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ListBox2.SelectedIndexChanged

    End Sub

    Private Sub ListBox2_Click(sender As Object, e As System.EventArgs) Handles ListBox2.Click
        If ListBox2.SelectedIndex < 0 Then Exit Sub
        ' Field 1 of the "|"-separated line is the four-character code that Button1 sends as the
        ' comune; the sheet is cleared because it belonged to the previous comune.
        Dim Rig = Split(ListBox2.Items(ListBox2.SelectedIndex), "|")
        TextBox2.Text = Rig(1)
        TextBox1.Text = ""
    End Sub

    ''' <summary>
    ''' Unlike the other two text boxes, this one needs an exact match on the first two characters
    ''' of a province line.
    ''' </summary>
    Private Sub TextBox3_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox3.TextChanged
        For i As Integer = 0 To ListBox3.Items.Count - 1
            If Mid(ListBox3.Items(i), 1, 2) = UCase(Trim(TextBox3.Text)) Then
                ListBox3.SelectedIndex = i
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' The text before the first comma is the province code; setting TextBox3 raises its
    ''' TextChanged handler, which reselects this same line.
    ''' </summary>
    Private Sub ListBox3_Click(sender As Object, e As System.EventArgs) Handles ListBox3.Click
        If ListBox3.SelectedIndex < 0 Then Exit Sub
        Dim Rig = Split(ListBox3.Items(ListBox3.SelectedIndex), ",")
        Dim I As Long
        Dim Provincia$ = Rig(0)
        TextBox3.Text = Provincia
        ListBox2.Items.Clear()
        For I = 0 To ListBox7.Items.Count - 1
            ' Records in ListBox7 are fixed-width, with the province code in columns 25 and 26.
            If Mid(ListBox7.Items(I), 25, 2) = Provincia Then
                ' Each line is built as province|columns 2-5|column 1|columns 63-66|columns
                ' 29-62|, and ListBox2_Click relies on the second field being columns 2-5.
                ListBox2.Items.Add(Provincia & "|" & Mid(ListBox7.Items(I), 2, 4) & "|" & Mid(ListBox7.Items(I), 1, 1) & "|" & Mid(ListBox7.Items(I), 63, 4) & "|" & Mid(ListBox7.Items(I), 29, 34) & "|")
            End If
        Next I


        ' Both fields are cleared because a comune or sheet chosen earlier may not belong to the
        ' new province.
        TextBox2.Text = ""
        TextBox1.Text = ""
    End Sub

    Private Sub ListBox5_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ListBox5.SelectedIndexChanged
        ' Opens the chosen archived PDF through explorer.exe; the path is quoted so that spaces in
        ' folder names stay in one argument.
        If ListBox5.SelectedIndex < 0 Then Exit Sub
        Label6.Text = ListBox5.Items(ListBox5.SelectedIndex)
        Dim PathFile As String = DrivePregeoProg & "\fiducial\monografie\" & Label6.Text
        If Not File.Exists(PathFile) Then Exit Sub
        Dim proc As System.Diagnostics.Process
        proc = System.Diagnostics.Process.Start("explorer.exe", """" & PathFile & """")

    End Sub

    Private Sub ListBox6_Click(sender As Object, e As System.EventArgs) Handles ListBox6.Click
        'Quando clicco su uno Pregeo scarico davvero !!!!!!
        If ListBox6.SelectedIndex < 0 Then
            MsgBox("Selezionare un PF!")
            Exit Sub
        End If
        ' ListBox1 and ListBox6 were filled in the same loop, so the same index gives the matching
        ' query string.
        ListBox1.SelectedIndex = ListBox6.SelectedIndex
        Dim FileRemoto As String = ListBox1.Items(ListBox1.SelectedIndex)
        FileRemoto = "https://www1.agenziaentrate.gov.it/servizi/Monografie/download.php?" & FileRemoto
        Clipboard.SetText(FileRemoto)
        Dim FileLocale As String = DrivePregeoProg & "\fiducial\monografie\" & ListBox6.Items(ListBox6.SelectedIndex) & ".PDF"
        Label6.Text = ListBox6.Items(ListBox6.SelectedIndex) & ".PDF"
        OK_Geo.FileLocale = FileLocale
        OK_Geo.FileRemoto = FileRemoto
        ' Up to three attempts are made, and each one runs only while the file is still missing; a
        ' PDF already on disk is opened without downloading.
        If Not File.Exists(FileLocale) Then DownLoadDiretto()
        If Not File.Exists(FileLocale) Then DownLoadDiretto()
        If Not File.Exists(FileLocale) Then DownLoadDiretto()

        If Not File.Exists(FileLocale) Then Exit Sub
        ' The archive list gets the file once, and only when it is there.
        If Not ListBox5.Items.Contains(Label6.Text) Then ListBox5.Items.Add(Label6.Text)
        Dim proc As System.Diagnostics.Process
        proc = System.Diagnostics.Process.Start("explorer.exe", """" & FileLocale & """")
    End Sub

    Private Sub Label7_Click(sender As System.Object, e As System.EventArgs) Handles Label7.Click
        Dim proc As System.Diagnostics.Process
        ' Opens the archive folder with xdg-open, quoting the path as one argument.
        proc = System.Diagnostics.Process.Start("xdg-open", """" & DrivePregeoProg & "\fiducial\monografie""")
    End Sub

    Private Sub ListBox4_Click(sender As System.Object, e As System.EventArgs) Handles ListBox4.Click
        ' Str keeps a leading space, so TextBox1 gets, for example, " 12", which
        ' TextBox1_TextChanged cannot match; Button1 trims it before use. With no selection, the
        ' index -1 gives " 0".
        TextBox1.Text = Str(ListBox4.SelectedIndex + 1)
    End Sub

    Private Sub Form2_HelpButtonClicked(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.HelpButtonClicked

    End Sub

    ''' <summary>
    ''' End stops the process at once, so FormClosing does not run and the three fields are not
    ''' saved.
    ''' </summary>
    Private Sub ToolStripButton3_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton3.Click
        End
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As System.EventArgs)

    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Downloads every search result again, even files already in the archive, then reloads
    ''' ListBox5 and reports which files are present.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As System.EventArgs) Handles Button2.Click
        Dim Mess$ = "Monografie scaricate con successo: " & vbCrLf
        Dim FileLocale As String, FileRemoto As String, I As Integer, Rig
        If ListBox6.Items.Count < 1 Then
            MsgBox("Prima si cerca e poi puoi scaricare!!!")
            Exit Sub
        End If
        Label10.Visible = True
        ' Refresh repaints the form so that Label10 shows before the loop blocks the UI thread.
        Refresh()
        For I = 0 To ListBox1.Items.Count - 1

            FileRemoto = ListBox1.Items(I)
            FileRemoto = "https://www1.agenziaentrate.gov.it/servizi/Monografie/download.php?" & FileRemoto
            ' The part after the last "=" is the same name shown in ListBox6, so both download
            ' paths give the same file name.
            Rig = Split(FileRemoto, "=")
            FileLocale = DrivePregeoProg & "\fiducial\monografie\" & Rig(UBound(Rig)) & ".PDF"
            Label6.Text = Rig(UBound(Rig)) & ".PDF"
            OK_Geo.FileLocale = FileLocale
            OK_Geo.FileRemoto = FileRemoto
            DownLoadDiretto()

            ' This check only sees that the file exists, so a PDF already in the archive counts
            ' even if this download failed.
            If File.Exists(OK_Geo.FileLocale) Then
                Mess = Mess & OK_Geo.FileLocale & vbCrLf
            End If
        Next
        CaricaListaMonografie()
        Label10.Visible = False
        Refresh()

        ' Mess holds a header line plus one line per file, each ending in vbCrLf; with 2 files
        ' Split gives 4 elements, UBound is 3, and 3 - 1 = 2. The subtraction is done before the
        ' concatenation.
        Rig = Split(Mess, vbCrLf)
        MsgBox(Mess & vbCrLf & " Monografie Scaricate " & UBound(Rig) - 1)

    End Sub

    Private Sub ToolStripButton2_Click_1(sender As System.Object, e As System.EventArgs)
        ModuloDaAttivare = "OK_GeoMappa.EXE"
        AttivaModulo()
    End Sub

    ''' <summary>
    ''' Hands control to the OK_TafMis module through ModuloDaAttivare and AttivaModulo, then
    ''' disposes of this form.
    ''' </summary>
    Private Sub ToolStripButton2_Click_2(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        ModuloDaAttivare = "OK_TafMis"
        AttivaModulo()
        Dispose()
    End Sub

    Private Sub ListBox6_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ListBox6.SelectedIndexChanged

    End Sub

    Private Sub ToolStripButton4_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton4.Click
        ' Opens the remote search page with xdg-open, so the user can search by hand.
        System.Diagnostics.Process.Start("xdg-open", "http://www1.agenziaentrate.gov.it/servizi/Monografie/ricerca.php")

    End Sub

    Private Sub ToolStripButton5_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton5.Click
        TornaAGeomappa()
        Dispose()
    End Sub
    Private Sub Form2_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Uses the same section and keys that Form2_Load reads, so the province, comune and sheet
        ' come back on the next load.
        SaveSetting("OK_GeoMappa", "OK_GeoETM", "PROVINCIAMONOGRAFIE", TextBox3.Text)
        SaveSetting("OK_GeoMappa", "OK_GeoETM", "COMUNEMONOGRAFIE", TextBox2.Text)
        SaveSetting("OK_GeoMappa", "OK_GeoETM", "FOGLIOMONOGRAFIE", TextBox1.Text)
    End Sub

    Private Sub ToolStripButton6_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton6.Click
        LancioPregeo()
        Dispose()
    End Sub

    Private Sub ToolStripButton7_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton7.Click
        ModuloDaAttivare = "OK_GeoETM"
        AttivaModulo()
        Dispose()
    End Sub

    Private Sub ToolStripButton8_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton8.Click
        ModuloDaAttivare = "OK_Misurate"
        AttivaModulo()
        Dispose()
    End Sub

    Private Sub ToolStripButton9_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub ListBox3_Enter(sender As Object, e As System.EventArgs) Handles ListBox3.Enter

    End Sub

    Private Sub ListBox3_Format(sender As Object, e As ListControlConvertEventArgs) Handles ListBox3.Format

    End Sub

    Private Sub ToolStripButton9_Click_1(sender As System.Object, e As System.EventArgs) Handles ToolStripButton9.Click
        ' The clipboard is emptied first; ScattaUnaFoto then puts the picture of this window on it
        ' and saves it in temp.
        Clipboard.Clear()
        ScattaUnaFoto()
    End Sub

    Private Sub ToolStripButton10_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub ToolStripButton11_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton11.Click
        ' Creates a desktop shortcut that points at the running executable.
        Dim WshShell = New WScriptShell
        Dim ShortCut = WshShell.CreateShortcut(My.Computer.FileSystem.SpecialDirectories.Desktop & "\Gestione Monografie.lnk")
        ShortCut.TargetPath = Application.ExecutablePath
        ShortCut.Save()

    End Sub

    Private Sub ToolStripButton12_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub Form2_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        ' TornaAGeomappa is also called by ToolStripButton5 before Dispose.
        TornaAGeomappa()
    End Sub
End Class
