Imports System.IO
''' <summary>
''' Manages province data for the program whose folder is CartellaDocfa: it lists the provinces it
''' can download, downloads and runs a province's self-extracting archive, and swaps province data
''' files in and out of that program's folder. On load, it reads comuni.dat to build a sorted,
''' de-duplicated list of "code,name" entries, and uses the first four characters of TARIFFE.DAT to
''' find and select the current province. It then backs up that province's data files under
''' BackDocfa. ScaricaProvince fills TempDocfa with extracted provinces, and ImpostaProvincia copies
''' a backup back into place. ProvinciaDocfa, the ListBox2 items and the BackDocfa folder names all
''' rely on the same "code,name" text, with a hyphen in place of the comma in folder names.
''' </summary>
Public Class Form1

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CreaCartellaOK_Geo()
        TEMPOSCADUTO.TempoScadutoNew()
        CaricaCartellaDefaultDocfa()
        Dim AppoggioData As String
        AppoggioData = My.Computer.FileSystem.ReadAllText(CartellaDocfa & "\TARIFFE.DAT")
        AppoggioData = Mid(AppoggioData, 1, 4)
        ListBox2.Items.Clear()
        Dim ProsigleAttuale As String
        Dim ProsigleItem As String
        Dim Prosigle As Object
        Dim ProsigleRecord As Object
        ' comuni.dat holds records separated by "@F". Element 0 of the split is whatever text
        ' comes before the first marker, so every loop over it starts at index 1.
        ProsigleAttuale = My.Computer.FileSystem.ReadAllText(CartellaDocfa & "\comuni.dat")
        Prosigle = Split(ProsigleAttuale, "@F", , vbBinaryCompare)
        Pregeo.Prosigle = ""
        Dim r As Long
        Dim x As Long
        r = UBound(Prosigle)
        For x = 1 To r
            ' Only records whose character 62 is "1" are listed. The item is the trimmed
            ' 20-character name from column 6, then a comma, then the two characters at column 60;
            ' for example, name "ALFA" and code "AA" give "ALFA,AA".
            If Mid(Prosigle(x), 62, 1) = "1" Then
                ProsigleItem = Trim(Mid(Prosigle(x), 6, 20)) & "," & Mid(Prosigle(x), 60, 2)
                ' An item is skipped when its text already occurs anywhere in the accumulated
                ' list, so each name and code pair is added only once.
                If InStr(Pregeo.Prosigle, ProsigleItem, vbBinaryCompare) > 0 Then GoTo salta
                Pregeo.Prosigle = Pregeo.Prosigle & ProsigleItem & vbCrLf
salta:
            End If
        Next x
        ' The list ends with vbCrLf, so the split leaves an empty string. After sorting, that
        ' empty string comes first at index 0, which the loop below skips.
        Prosigle = Split(Pregeo.Prosigle, vbCrLf, , vbBinaryCompare)
        Array.Sort(Prosigle)
        r = UBound(Prosigle)
        For x = 1 To r
            ProsigleRecord = Split(Prosigle(x), ",", , vbBinaryCompare)
            ' Sorting was done on "name,code" so the list is ordered by name. Only now are the
            ' fields swapped to "code,name" ("ALFA,AA" becomes "AA,ALFA"), which is the form
            ' ScaricaProvince expects when it reads the code from the first two characters.
            Prosigle(x) = ProsigleRecord(1) & "," & ProsigleRecord(0)
        Next x
        Pregeo.Prosigle = Join(Prosigle, vbCrLf)

        Prosigle = Split(ProsigleAttuale, "@F", , vbBinaryCompare)
        r = UBound(Prosigle)
        For x = 1 To r
            ' Looks for the record whose first four characters equal the prefix of TARIFFE.DAT,
            ' and takes that record's province code.
            If AppoggioData = Mid(Prosigle(x), 1, 4) Then
                ProvinciaDocfa = Mid(Prosigle(x), 60, 2)
                Exit For
            End If
        Next x
        r = UBound(Prosigle)
        For x = 1 To r
            ' Rebuilds ProvinciaDocfa as "code,name" from the first flagged record with that code,
            ' so it matches an item text in ListBox2 exactly and the selection loop below can find
            ' it.
            If Mid(Prosigle(x), 60, 2) = ProvinciaDocfa And Mid(Prosigle(x), 62, 1) = "1" Then
                ProvinciaDocfa = Mid(Prosigle(x), 60, 2) & "," & Trim(Mid(Prosigle(x), 6, 20))
                Exit For
            End If
        Next x
        Prosigle = Split(Pregeo.Prosigle, vbCrLf, , vbBinaryCompare)
        r = UBound(Prosigle)
        For x = 1 To r
            ListBox2.Items.Add(Prosigle(x))
        Next x
        CaricaProvinceEsistenti()
        For x = 0 To ListBox2.Items.Count - 1
            If ListBox2.Items(x) = ProvinciaDocfa Then
                ListBox2.SelectedIndex = x
                Exit For
            End If
        Next x
        ' This must run after ProvinciaDocfa is final, because the backup folder is named after
        ' it.
        BackuppaProvinciaInDocfa()
        CaricaProvinceRecenti()
        VerificaConnessione()
    End Sub
    Sub BackuppaProvinciaInDocfa()
        ' Each copy is attempted independently. A missing file or a failed copy is skipped and the
        ' remaining copies still run, and existing backups are overwritten.
        On Error Resume Next
        Dim a As String
        ' The comma is replaced so that "AA,ALFA" becomes the folder name "AA-ALFA", which
        ' CaricaProvinceRecenti later lists as it stands.
        a = Replace(ProvinciaDocfa, ",", "-")
        My.Computer.FileSystem.CopyDirectory(CartellaDocfa & "\CLASSA", OK_Geo.CartellaOK_Geo & "\BackDocfa\" & a & "\CLASSA", True)
        My.Computer.FileSystem.CopyFile(CartellaDocfa & "\ZONACENS.DAT", OK_Geo.CartellaOK_Geo & "\BackDocfa\" & a & "\ZONACENS.DAT", True)
        My.Computer.FileSystem.CopyFile(CartellaDocfa & "\ZONACENS.IDX", OK_Geo.CartellaOK_Geo & "\BackDocfa\" & a & "\ZONACENS.IDX", True)
        My.Computer.FileSystem.CopyFile(CartellaDocfa & "\STRADARI.DAT", OK_Geo.CartellaOK_Geo & "\BackDocfa\" & a & "\STRADARI.DAT", True)
        My.Computer.FileSystem.CopyFile(CartellaDocfa & "\STRADARI.IDX", OK_Geo.CartellaOK_Geo & "\BackDocfa\" & a & "\STRADARI.IDX", True)
        My.Computer.FileSystem.CopyFile(CartellaDocfa & "\TARIFFE.DAT", OK_Geo.CartellaOK_Geo & "\BackDocfa\" & a & "\TARIFFE.DAT", True)
        My.Computer.FileSystem.CopyFile(CartellaDocfa & "\SEZIONI.DAT", OK_Geo.CartellaOK_Geo & "\BackDocfa\" & a & "\SEZIONI.DAT", True)
        My.Computer.FileSystem.CopyFile(CartellaDocfa & "\SEZIONI.IDX", OK_Geo.CartellaOK_Geo & "\BackDocfa\" & a & "\SEZIONI.IDX", True)
    End Sub


    ''' <summary>
    ''' Each subfolder of TempDocfa is treated as one extracted province and is shown in uppercase.
    ''' </summary>
    Sub CaricaProvinceEsistenti()
        ListBox1.Items.Clear()
        Dim percorso As String = OK_Geo.CartellaOK_Geo & "\TempDocfa"
        Dim directories As String() = Directory.GetDirectories(percorso)

        For Each cartella As String In directories

            ListBox1.Items.Add(UCase(Path.GetFileName(cartella)))
        Next

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ScaricaProvince()

    End Sub


    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        ' Refilling the list after a download clears the selection.
        If ListBox1.SelectedIndex < 0 Then Exit Sub
        Button2.Text = "Copiare indirizzo " & ListBox1.Items(ListBox1.SelectedIndex)
        ' Stores the chosen index in the shared IndiceProvincia.
        IndiceProvincia = ListBox1.SelectedIndex


    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim Percorso As String
        Dim Q As String
        If ListBox1.SelectedIndex < 0 Then Exit Sub
        Q = UCase(ListBox1.Items(ListBox1.SelectedIndex))
        Clipboard.Clear()
        ' The path follows the layout an extracted province leaves,
        ' TempDocfa\<code>\<code>-TAR.DAT, and is placed on the clipboard for pasting.
        Percorso = CartellaOK_Geo & "\TempDocfa\" & Q & "\" & Q & "-TAR.DAT"
        Clipboard.SetText(Percorso)


        MsgBox("copiato " & Percorso)
        If CheckBox1.Checked Then
            Q = CartellaDocfa & "\PGM\docfa40.exe"
            ' The working directory is switched to PGM before Shell, so the program starts with
            ' its own folder as the current directory.
            ChDir(CartellaDocfa & "\PGM")
            Shell(Q)
        End If
    End Sub

    Private Sub ListBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox2.SelectedIndexChanged

        Button1.Text = "Scarica : " & ListBox2.Items(ListBox2.SelectedIndex)


    End Sub


    ''' <summary>
    ''' The flow is: download the archive for the selected code, run it and wait for it, refresh the
    ''' extracted list, put the tariff path on the clipboard, and then optionally hand off to a
    ''' helper or the program.
    ''' </summary>
    Public Sub ScaricaProvince()
        If Dir(CartellaOK_Geo & "\TempDocfa", vbDirectory) = "" Then MkDir(CartellaOK_Geo & "\TempDocfa")
        VerificaConnessione()
        Dim Percorso, FileLocale, SiglaProvincia As String
        If ListBox2.SelectedIndex < 0 Then
            MsgBox("Selezionare una Provincia!")
            Exit Sub
        End If
        ' Items are "code,name", so the first two characters are the province code; for "AA,ALFA"
        ' the local file is TempDocfa\ark_aa.exe.
        SiglaProvincia = Mid(ListBox2.Items(ListBox2.SelectedIndex), 1, 2)
        Percorso = "https://wwwt.agenziaentrate.gov.it/servizi/ArchiviSW/ricerca.php?sw=docfa4004&prov=ark_" & LCase(SiglaProvincia) & ".exe"
        ChDir(CartellaOK_Geo & "\TempDocfa")
        FileLocale = CartellaOK_Geo & "\TempDocfa\ark_" & LCase(SiglaProvincia) & ".exe"
        OK_Geo.FileRemoto = Percorso
        OK_Geo.FileLocale = FileLocale
        OK_Geo.DownLoadDiretto()
        ' The download is attempted at most seven times in total, stopping as soon as the local
        ' file exists.
        If Dir(FileLocale) = "" Then OK_Geo.DownLoadDiretto()
        If Dir(FileLocale) = "" Then OK_Geo.DownLoadDiretto()
        If Dir(FileLocale) = "" Then OK_Geo.DownLoadDiretto()
        If Dir(FileLocale) = "" Then OK_Geo.DownLoadDiretto()
        If Dir(FileLocale) = "" Then OK_Geo.DownLoadDiretto()
        If Dir(FileLocale) = "" Then OK_Geo.DownLoadDiretto()
        If Dir(FileLocale) <> "" Then
            Percorso = OK_Geo.CartellaOK_Geo & "\TempDocfa\ark_" & LCase(SiglaProvincia) & ".exe"
            Dim myProcess As Process = Process.Start(Percorso)
            ' The code waits for the archive to finish before CaricaProvinceEsistenti runs, so the
            ' refreshed list includes the newly extracted folder.
            myProcess.WaitForExit()
        Else
            MsgBox("Download non riuscito!")
            Exit Sub
        End If
        CaricaProvinceEsistenti()
        Clipboard.Clear()
        Percorso = OK_Geo.CartellaOK_Geo & "\TempDocfa\" & UCase(SiglaProvincia) & "\" & UCase(SiglaProvincia) & "-TAR.DAT"
        Clipboard.SetText(Percorso)
        If CheckBox1.Checked Then
            If Dir(Application.StartupPath & "\aggiornadocfa.exe") <> "" Then
                ' The single argument packs three values separated by "|": the uppercase code, the
                ' PGM folder and the TempDocfa folder.
                Process.Start(Application.StartupPath & "\aggiornadocfa.exe", UCase(SiglaProvincia) & "|" & CartellaDocfa & "\PGM" & "|" & OK_Geo.CartellaOK_Geo & "\TempDocfa")
            Else
                MsgBox("copiato " & Percorso)

                FileLocale = CartellaDocfa & "\PGM\docfa40.exe"
                ChDir(CartellaDocfa & "\PGM")
                Shell(FileLocale)
            End If


        End If


    End Sub


    Private Sub ListBox2_DoubleClick(sender As Object, e As EventArgs) Handles ListBox2.DoubleClick
        ScaricaProvince()

    End Sub


    ''' <summary>
    ''' Folder names come from BackuppaProvinciaInDocfa, for example "AA-ALFA", and are shown
    ''' without changing case.
    ''' </summary>
    Sub CaricaProvinceRecenti()
        ListBox3.Items.Clear()
        Dim percorso As String = OK_Geo.CartellaOK_Geo & "\BackDocfa"
        Dim directories As String() = Directory.GetDirectories(percorso)

        For Each cartella As String In directories

            ListBox3.Items.Add(Path.GetFileName(cartella))
        Next


    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ImpostaProvincia()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        VerificaAggiornamenti()

    End Sub

    Private Sub ListBox3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox3.SelectedIndexChanged

    End Sub
    ''' <summary>
    ''' This reverses BackuppaProvinciaInDocfa by copying the selected backup's files back over the
    ''' program's folder, overwriting what is there. Errors are ignored from this point on, so a
    ''' missing file is simply not restored.
    ''' </summary>
    Sub ImpostaProvincia()
        If ListBox3.SelectedIndex < 0 Then Exit Sub
        Dim a As String
        a = ListBox3.Items(ListBox3.SelectedIndex)
        On Error Resume Next
        My.Computer.FileSystem.CopyDirectory(OK_Geo.CartellaOK_Geo & "\BackDocfa\" & a & "\CLASSA", CartellaDocfa & "\CLASSA", True)
        My.Computer.FileSystem.CopyFile(OK_Geo.CartellaOK_Geo & "\BackDocfa\" & a & "\ZONACENS.DAT", CartellaDocfa & "\ZONACENS.DAT", True)
        My.Computer.FileSystem.CopyFile(OK_Geo.CartellaOK_Geo & "\BackDocfa\" & a & "\ZONACENS.IDX", CartellaDocfa & "\ZONACENS.IDX", True)

        My.Computer.FileSystem.CopyFile(OK_Geo.CartellaOK_Geo & "\BackDocfa\" & a & "\STRADARI.DAT", CartellaDocfa & "\STRADARI.DAT", True)
        My.Computer.FileSystem.CopyFile(OK_Geo.CartellaOK_Geo & "\BackDocfa\" & a & "\STRADARI.IDX", CartellaDocfa & "\STRADARI.IDX", True)

        My.Computer.FileSystem.CopyFile(OK_Geo.CartellaOK_Geo & "\BackDocfa\" & a & "\TARIFFE.DAT", CartellaDocfa & "\TARIFFE.DAT", True)
        My.Computer.FileSystem.CopyFile(OK_Geo.CartellaOK_Geo & "\BackDocfa\" & a & "\SEZIONI.DAT", CartellaDocfa & "\SEZIONI.DAT", True)
        My.Computer.FileSystem.CopyFile(OK_Geo.CartellaOK_Geo & "\BackDocfa\" & a & "\SEZIONI.IDX", CartellaDocfa & "\SEZIONI.IDX", True)


        Dim Percorso As String
        Percorso = CartellaDocfa & "\PGM\docfa40.exe"
        ChDir(CartellaDocfa & "\PGM")
        Shell(Percorso)
        ' The form is disposed after the program has been launched, so nothing on it is used
        ' afterwards.
        Me.Dispose()

    End Sub

    Private Sub ListBox3_DoubleClick(sender As Object, e As EventArgs) Handles ListBox3.DoubleClick
        ImpostaProvincia()
    End Sub

    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click

        ' The path is wrapped in quotes so a folder with spaces is passed as one argument.
        Process.Start("xdg-open", """" & OK_Geo.CartellaOK_Geo & "\TempDocfa""")

    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        ScattaUnaFoto()
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click

        Dim Percorso As String
        Percorso = CartellaDocfa & "\PGM\docfa40.exe"
        ChDir(CartellaDocfa & "\PGM")
        Shell(Percorso)
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        ' ModuloDaAttivare is assigned before AttivaModulo is called, and the form is disposed
        ' only after that call.
        ModuloDaAttivare = "OK_GeoPlanimetrie"
        AttivaModulo()
        Me.Dispose()

    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        TornaAGeomappa()
        Me.Dispose()


    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Form1_HelpButtonClicked(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked

    End Sub

    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripButton6_Click_1(sender As Object, e As EventArgs)

    End Sub
End Class
