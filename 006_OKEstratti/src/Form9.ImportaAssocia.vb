' Imports an extract (an EMP file, or a ZIP holding one) into the folder shown in Label1, lets the
' user browse and view the listed extracts, and records the chosen one by writing its path to
' ESTRATTOASSOCIATO.txt in the temp folder under CartellaOK_Geo. Choosing an item in ListBox1 sets
' the shared Selezione, EstrattoSelezione and FileRemoto and fills Label13 with the extract's
' province. ToolStripButton7 later parses Label13 to offer saving that province in LibrettoSplit.
' After an import, the lists are refreshed and the imported name is selected again, which raises
' the selection handler.
Imports System.IO
Imports System.IO.Directory
Imports System.Text
Imports System.Drawing.Image
Imports System.Windows.Forms
Imports System.IO.Compression.ZipFile

Partial Public Class Form9
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The extension is the text after the last dot, upper-cased, so "C:\a.b\x.emp" gives "EMP"
    ''' even though the folder name also has a dot.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        'Seleziona EMP da cartella remota
        Dim OpenDialog As New OpenFileDialog
        Dim FileEstratto As String
        Dim Aux, NomeOrig As String
        Dim Buff
        Dim Estensione

        OpenDialog.Filter = "EMP-ZIP files (*.EMP;*.ZIP)|*.EMP;*.ZIP"
        OpenDialog.RestoreDirectory = False

        If OpenDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            FileEstratto = OpenDialog.FileName
            NomeOrig = UCase(OpenDialog.SafeFileName)

            Aux = Label1.Text + "\" + NomeOrig

            Buff = Split(FileEstratto, ".")
            Estensione = UCase(Buff(UBound(Buff)))

            Select Case Estensione
                ' Both paths are compared case-insensitively with slashes made alike, so choosing
                ' a file already in the target folder stops before FileCopy would copy it onto
                ' itself.
                Case "EMP"
                    'se c'è EXT
                    If (UCase(Replace(FileEstratto, "\", "/")) = UCase(Replace(Aux, "\", "/"))) Then
                        MsgBox("Impossibile copiare su se stessi!")
                        Exit Sub
                    End If
                    ' The EMP is copied before the PNG, which is copied only where there is one.
                    FileCopy(FileEstratto, Aux)
                    'se c'è immagine
                    If Dir(IO.Path.ChangeExtension(FileEstratto, "PNG")) <> "" Then FileCopy(IO.Path.ChangeExtension(FileEstratto, "PNG"), Replace(Aux, ".EMP", ".PNG"))
                    MsgBox(NomeOrig & " importato in " & Label1.Text & "\")
                    EstrattoSelezione = UCase(NomeOrig)
                    AggiornaListon()
                ' The dialog filter offers only EMP and ZIP, so these cases do nothing, and
                ' control goes on to the list refresh.
                Case "PNG", "PDF"
                Case "ZIP"
                    ' Only EMP, PNG and PDF files are cleared from temp. The Dir lookup below then
                    ' sees only this archive's EMP, and ExtractToDirectory, which fails on a file
                    ' that already exists, does not meet those names again.
                    If Dir(CartellaOK_Geo & "\temp\" & "*.EMP") <> "" Then Kill(CartellaOK_Geo & "\temp\*.EMP")
                    If Dir(CartellaOK_Geo & "\temp\" & "*.PNG") <> "" Then Kill(CartellaOK_Geo & "\temp\*.PNG")
                    If Dir(CartellaOK_Geo & "\temp\" & "*.PDF") <> "" Then Kill(CartellaOK_Geo & "\temp\*.PDF")

                    ExtractToDirectory(FileEstratto, CartellaOK_Geo & "\temp\")
                    ' Dir returns only the first match, so one EMP per archive is taken, with
                    ' the PNG of its name.
                    NomeOrig = Dir(CartellaOK_Geo & "\temp\" & "*.EMP")
                    'se c'è EMP
                    If NomeOrig = "" Then
                        MsgBox("Nessun EMP nell'archivio!")
                        Exit Sub
                    End If
                    ' The name is kept as it appears in the archive; only the EMP branch
                    ' upper-cases it.
                    FileCopy(CartellaOK_Geo & "\temp\" & NomeOrig, Label1.Text + "\" + NomeOrig)
                    'se c'è PNG
                    NomeOrig = Replace(NomeOrig, ".EMP", ".PNG")
                    If Dir(CartellaOK_Geo & "\temp\" & NomeOrig) <> "" Then FileCopy(CartellaOK_Geo & "\temp\" & NomeOrig, Label1.Text + "\" + NomeOrig)

                    ' EstrattoSelezione holds the PNG name here. The reselect loop drops the last
                    ' four characters, so the extension makes no difference.
                    EstrattoSelezione = NomeOrig
                    AggiornaListon()
            End Select
        End If

        ' This also runs when the dialog is cancelled, reselecting whatever EstrattoSelezione
        ' already held.
        AggiornaLista()

        ' Names are matched without their four-character extension: "ABC.PNG" in EstrattoSelezione
        ' matches item "abc.emp", since both become "ABC". Setting SelectedIndex raises
        ' ListBox1_SelectedIndexChanged, which loads that extract.
        For i As Integer = 0 To ListBox1.Items.Count - 1
            Aux = UCase(ListBox1.Items(i))
            Aux = Mid(Aux, 1, Len(Aux) - 4)
            If Aux = Mid(EstrattoSelezione, 1, Len(EstrattoSelezione) - 4) Then
                ListBox1.SelectedIndex = i
                Exit For
            End If
        Next
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' The association file is deleted before SalvaEstrattoDefault, so no extract stays associated
    ''' when the form closes this way.
    ''' </summary>
    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        If Dir(CartellaOK_Geo & "\temp\" & "ESTRATTOASSOCIATO.txt") <> "" Then Kill(CartellaOK_Geo & "\temp\" & "ESTRATTOASSOCIATO.txt")
        SalvaEstrattoDefault()

        TornaAGeomappa()
        Me.Dispose()
    End Sub

    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        Dim Buff
        Dim ss As String

        If ListBox1.SelectedIndex < 0 Then
            MsgBox("Selezionare un EStratto!")
            Exit Sub
        End If

        ' The item's last extension is replaced by EMP, so "X.PNG" becomes "<Label1>\X.EMP". A
        ' file outside DrivePregeoProg\pregeo\estratti\ (a case-sensitive test) is copied there
        ' with its PNG, and ss is pointed at the copy.
        ss = Label1.Text + "\" & ListBox1.Items(ListBox1.SelectedIndex)
        Buff = Split(ss, ".")
        Buff(UBound(Buff)) = "EMP"
        ss = Join(Buff, ".")

        'FArea selezione 07/09/2023
        If Mid(ss, 1, Len(DrivePregeoProg & "\pregeo\estratti\")) <> DrivePregeoProg & "\pregeo\estratti\" Then
            ' The prefix test takes the whole length of DrivePregeoProg plus "\pregeo\estratti\".
            If Dir(ss) = "" Then
                MsgBox("Il file : " & ss & vbCrLf & "NON è stato trovato!")
                Exit Sub
            Else
                Buff = Split(ss, "\")
                FileCopy(ss, DrivePregeoProg & "\pregeo\estratti\" & Buff(UBound(Buff)))

                ss = Replace(ss, ".EMP", ".PNG")
                Buff = Split(ss, "\")
                FileCopy(ss, DrivePregeoProg & "\pregeo\estratti\" & Buff(UBound(Buff)))

                ' Buff still holds the pieces of the PNG path, so ss names the PNG copy; the next
                ' lines turn it back into the EMP name.
                ss = DrivePregeoProg & "\pregeo\estratti\" & Buff(UBound(Buff))

                Buff = Split(ss, ".")
                Buff(UBound(Buff)) = "EMP"
                ss = Join(Buff, ".")
            End If
        End If

        ' The file is overwritten, in UTF-8, so accented letters of the path are kept.
        My.Computer.FileSystem.WriteAllText(CartellaOK_Geo & "\temp\ESTRATTOASSOCIATO.txt", ss, False, Encoding.UTF8)

        ' The province code is the first two characters after the colon: "Provincia Estratto:RM
        ' Roma" gives "RM". If Label13 names no province, Buff(1) is empty and no prompt appears.
        ' The stored value is changed only on Yes.
        If ToolStripButton7.Text = "Associa" Then
            Buff = Split(Label13.Text, ":")
            Buff(1) = Trim(Buff(1))
            Buff(1) = Mid(Buff(1), 1, 2)
            If Buff(1) <> "" Then
                'PROVINCIA
                If Trim(Replace(LibrettoSplit.PregeoSiglaProvDiComp, vbCrLf, "")) <> Buff(1) Then

                    If MsgBox("Vuoi associare la Provincia di : " & vbCrLf & vbCrLf & Label13.Text & vbCrLf & vbCrLf & "in Pregeo?", vbYesNo) = vbYes Then
                        LibrettoSplit.PregeoSiglaProvDiComp = Buff(1)
                        Call SalvaProvinciaCompetenza()
                    End If

                End If
            End If
        End If

        ' SalvaEstrattoDefault runs after the association file is written, so both the file and
        ' the default reflect the chosen extract.
        SalvaEstrattoDefault()
        Me.Dispose()
    End Sub

    Private Sub ListBox1_Click(sender As Object, e As EventArgs) Handles ListBox1.Click
    End Sub

    ''' <summary>
    ''' A negative index, such as when the list is cleared, leaves the shared selection state
    ''' unchanged.
    ''' </summary>
    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        Dim File As String
        Dim Buff As Object
        Dim Buff1 As Object
        Dim q As Long

        If ListBox1.SelectedIndex < 0 Then Exit Sub
        Selezione = ListBox1.SelectedIndex
        EstrattoSelezione = UCase(ListBox1.Items(Selezione))
        ' The index is zero-based, so one is added: the first of 5 items shows "1/5".
        Label3.Text = (ListBox1.SelectedIndex + 1).ToString & "/" & ListBox1.Items.Count.ToString
        Label3.Visible = True

        VisualizzaEstrattoSelezionato()
        ' FileRemoto is built from the Label1 folder and the item name with an EMP extension. It
        ' is passed to ArchiviaWEGIS before its existence is checked.
        FileRemoto = IO.Path.ChangeExtension(Label1.Text & "\" & ListBox1.Items(ListBox1.SelectedIndex), "EMP")
        ArchiviaWEGIS(FileRemoto)

        'SE NON C'è IL FILE
        If Dir(FileRemoto) = "" Then
            Label13.Text = "Provincia Estratto:"
            Label4.Text = "EMP assente!"
            Exit Sub
        End If
        'prende la prima riga dell'estratto
        File = My.Computer.FileSystem.ReadAllText(FileRemoto)
        Buff = Split(File, vbCrLf)
        'la stacca in campi
        Buff1 = Split(Buff(0), "|")

        'DA PROSIGLE PRENDE LA PROVINCIA
        Buff = Split(Prosigle, vbCrLf)

        ' If no line matches, Label13 names no province.
        Label13.Text = "Provincia Estratto:"
        ' Only the first matching line is used.
        For q = 0 To UBound(Buff)
            If Mid(Buff(q), 1, 2) = Buff1(6) Then
                'lo restituisce la stringa
                Label13.Text = "Provincia Estratto:" & Buff(q)
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Opens the selected item's EMP in Notepad. WaitForExit blocks the form until Notepad is
    ''' closed.
    ''' </summary>
    Private Sub ListBox2_Click(sender As Object, e As EventArgs) Handles ListBox2.Click
        If ListBox2.Visible = False Then Exit Sub
        Dim Ss As String = ListBox1.Items(ListBox1.SelectedIndex)
        ' Only the text after the last dot is replaced.
        Ss = Label1.Text & "\" & IO.Path.ChangeExtension(Ss, "EMP")

        ' The path is wrapped in quotes, so folders with spaces reach Notepad as one argument.
        Dim objProc As Process = System.Diagnostics.Process.Start("notepad", """" & Ss & """")
        objProc.WaitForExit()
    End Sub

    Private Sub ListBox1_Move(sender As Object, e As EventArgs) Handles ListBox1.Move
    End Sub

    Private Sub ListBox1_RightToLeftChanged(sender As Object, e As EventArgs) Handles ListBox1.RightToLeftChanged
    End Sub

End Class
