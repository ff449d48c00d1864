' Lists the extract files in the Pregeo "estratti" folder and filters them by the extension chosen
' with the radio buttons. On load, the command line decides which toolbar buttons are shown, the
' needed folders are created, the lists are filled, PNG files are counted per province folder, and
' the file named in EstrattoDefault.TXT is reselected. AggiornaListon reads the disk into ListBox3
' and then calls AggiornaLista, which copies the matching names into ListBox1 and restores the
' remembered selection from EstrattoSelezione. Label1.Text holds the folder path that every later
' step reads.
Imports System.ComponentModel
Imports System.IO
Partial Public Class Form9
    Inherits System.Windows.Forms.Form

    Private Sub Form9_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim I As Integer
        Dim TPath As String
        Dim Files() As String
        Dim NumeroFile As Long
        Dim NumeroFileTotale As Long

        ' The command line is upper-cased once here, so every test below ignores case; each test
        ' also trims it.
        Dim Command$ = UCase(Interaction.Command())
        CreaCartellaOK_Geo()

        TempoScaduto.TempoScadutoNew()

        Label4.Text = ""
        CaricaRisorsePregeo()
        Dim Prosigle8$() = Split(Prosigle, vbCrLf)
        Dim STRIC$ = Replace(LibrettoSplit.PregeoSiglaProvDiComp, vbCrLf, "")
        ' The loop stops one element before the last split line, so a final line is never
        ' examined. A line matches when its first two characters equal the province code with its
        ' line breaks removed.
        For I = 0 To UBound(Prosigle8) - 1
            If Mid$(Prosigle8(I), 1, 2) = STRIC$ Then
                Label11.Text = "Provincia Pregeo:" & Prosigle8(I)
                Exit For
            End If
        Next
        Label12.Text = "Versione Pregeo : " & VersionePregeo
        ' The exact keywords are tested first, so only other commands reach the suffix test. For
        ' example, "C:\X\A.EMP" upper-cased ends in "EMP" and turns on only the Associa button.
        If Trim(Command) = "GEOMAPPA" Then 'se con GEOMAPPA abilito solo ASSOCIA
            ToolStripButton6.Visible = False : ToolStripButton33.Visible = False : ToolStripButton7.Visible = True
        ElseIf Trim(Command) = "ASSOCIA" Then 'se con ASSOCIA abilito solo ASSOCIA
            ToolStripButton7.Visible = True : ToolStripButton7.Text = "Associa"
            ToolStripButton6.Visible = False : ToolStripButton33.Visible = False
        ElseIf Trim(Command) = "ESPORTADXF" Then
            ToolStripButton7.Visible = True : ToolStripButton7.Text = "Esporta DXF"
            ToolStripButton33.Visible = False : ToolStripButton6.Visible = False
        ElseIf Trim(Command) = "CHIUDI" Then 'se con OK_Geo Principale
            ToolStripButton7.Visible = False : ToolStripButton6.Visible = False : ToolStripButton33.Visible = True    ' il bottone direttamente Apri con Ok_Geo
        ElseIf Microsoft.VisualBasic.Right(UCase(Command), 3) = "EMP" Then
            'se con File di estratto Livello EMP
            ToolStripButton6.Visible = False : ToolStripButton7.Text = "Associa" : ToolStripButton7.Visible = True : ToolStripButton33.Visible = False
        Else
            ' Any other command, including an empty one, shows only the button that sends to
            ' OK_Geo.
            ToolStripButton7.Visible = False : ToolStripButton33.Visible = False : ToolStripButton6.Visible = True 'permette di spedire a OK_Geo
        End If

        ' Label1.Text must be set before AggiornaListon runs, because that method and
        ' PictureBox1_Click read the folder from this label.
        Label1.Text = DrivePregeoProg & "\pregeo\estratti"
        If Not System.IO.Directory.Exists(Label1.Text) Then System.IO.Directory.CreateDirectory(Label1.Text)
        Directory.CreateDirectory(CartellaOK_Geo & "\ASEDM\TEMP")

        AggiornaListon()

        ' Any MAPPE.TXT left in the resources folder is deleted on every load.
        If Not Dir(CartellaOK_Geo & "\risorse\MAPPE.TXT") = "" Then Kill(CartellaOK_Geo & "\risorse\MAPPE.TXT")

        ListBox6.Items.Add("Provincia") : ListBox6.Items.Add("Comune") : ListBox6.Items.Add("Foglio") : ListBox6.Items.Add("Qualità") : ListBox6.Items.Add("SN") : ListBox6.Items.Add("SR") : ListBox6.Items.Add("+")
        ListBox6.Items.Add("-") : ListBox6.Items.Add("Particella") : ListBox6.Items.Add("ANNO+") : ListBox6.Items.Add("-ANNO") : ListBox6.Items.Add("Tecnico")

        Dim PROSTOT$()
        PROSTOT = Split(Prosigle, vbCrLf)
        ListBox7.Items.Clear()
        ' For each province line, the PNG files in ASEDM\<first two characters> are counted. A
        ' missing folder is created and counts as zero.
        For I = 0 To UBound(PROSTOT) - 1
            TPath = CartellaOK_Geo & "\ASEDM\" & Mid$(PROSTOT(I), 1, 2)
            If Not Dir(TPath, vbDirectory) = "" Then
                Files = Directory.GetFiles(TPath, "*.PNG")
                NumeroFile = Files.Count
            Else
                My.Computer.FileSystem.CreateDirectory(TPath)
            End If
            ' The name is padded with 14 spaces and cut to 18 characters, so a 5-character line
            ' gets 13 spaces before the count. Longer lines are truncated.
            ListBox7.Items.Add(Mid$(PROSTOT(I) & "              ", 1, 18) & " " & NumeroFile.ToString)
            NumeroFileTotale = NumeroFileTotale + NumeroFile
            ' The count is reset here so a folder that was just created does not repeat the
            ' previous province's count.
            NumeroFile = 0
        Next
        Label10.Text = NumeroFileTotale.ToString

        'SELEZIONA DEFAULT
        Dim LeggiFileDEFAULT$
        ' The saved path is reduced to the file name after the last backslash, up to its first
        ' dot. For example, "C:\A\F123.EMP" gives "F123". That name is compared, ignoring case,
        ' with each listed name up to its first dot. There is no Exit For, so the last match stays
        ' selected.
        If Not Dir(CartellaOK_Geo & "\temp\EstrattoDefault.TXT") = "" Then
            LeggiFileDEFAULT = My.Computer.FileSystem.ReadAllText(CartellaOK_Geo & "\temp\EstrattoDefault.TXT")
            If Trim(LeggiFileDEFAULT) <> "" Then
                Dim PathV$() = Split(LeggiFileDEFAULT, "\")
                Dim PathF$ = PathV(UBound(PathV))
                Dim PathS$()
                PathS = Split(PathF, ".")
                PathF = PathS(0)
                Dim COM
                For I = 0 To ListBox1.Items.Count - 1
                    TPath = UCase(ListBox1.Items(I))
                    COM = Split(TPath, ".")
                    If UCase(COM(0)) = UCase(PathF) Then
                        ListBox1.SelectedIndex = I
                        If COM(1) = "W" Then
                        End If
                    End If
                Next

            End If
        End If
    End Sub

    ''' <summary>
    ''' s is empty, and InStr with an empty search string returns 1 for a non-empty name, so every
    ''' file in the folder is kept. Only the part after the last separator is stored.
    ''' </summary>
    Sub AggiornaListon()

        Dim path As String
        Dim V() As String
        Dim s As String = ""
        ListBox3.Items.Clear()
        ListBox2.Items.Clear()
        ListBox1.Items.Clear()
        ListBox5.Items.Clear()

        For Each foundFile As String In My.Computer.FileSystem.GetFiles(Label1.Text)
            If InStr(UCase(foundFile), s) > 0 Then
                path = foundFile
                V = Split(path, IO.Path.DirectorySeparatorChar)
                path = V(UBound(V))
                ListBox3.Items.Add(path)
            End If
        Next
        AggiornaLista()
    End Sub

    ''' <summary>
    ''' The last checked radio button sets the extension filter. If none is checked, s stays empty
    ''' and every name passes.
    ''' </summary>
    Sub AggiornaLista()
        Dim s As String = ""
        Dim V() As String
        Selezione = -1
        ListBox1.Items.Clear()
        If RadioButton1.Checked Then s = ".EMP"
        If RadioButton2.Checked Then s = ".PNG"
        If RadioButton3.Checked Then s = ".SMP"
        If RadioButton4.Checked Then s = ".XMP"
        If RadioButton5.Checked Then s = ".PDF"
        If RadioButton6.Checked Then s = ".DAT"

        ' The last dotted part of the remembered name is replaced with s, which already starts
        ' with a dot, so the ".." this creates is collapsed. For example, "F123.EMP" with PNG
        ' becomes "F123..PNG" and then "F123.PNG".
        V = Split(EstrattoSelezione, ".")
        V(UBound(V)) = s
        EstrattoSelezione = Join(V, ".")
        EstrattoSelezione = Replace(EstrattoSelezione, "..", ".")

        For i = 0 To ListBox3.Items.Count - 1
            ' This is a substring test, not a suffix test, so ".PNG" anywhere in a name matches.
            If InStr(UCase(ListBox3.Items(i)), s) > 0 Then
                Me.ListBox1.Items.Add(Me.ListBox3.Items(i))
            End If
        Next
        For i = 0 To ListBox1.Items.Count - 1
            ' Each item is upper-cased before the comparison, while EstrattoSelezione is compared
            ' exactly as it stands.
            If UCase(ListBox1.Items(i)) = EstrattoSelezione Then
                ListBox1.SelectedIndex = i
                Exit For
            End If
        Next
    End Sub


    ''' <summary>
    ''' CheckedChanged fires both for the button being cleared and for the one being set, so each
    ''' switch rebuilds the list twice.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton2.CheckedChanged
        AggiornaLista()
    End Sub

    Private Sub RadioButton1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton1.CheckedChanged
        AggiornaLista()
    End Sub

    Private Sub RadioButton3_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton3.CheckedChanged
        AggiornaLista()
    End Sub

    Private Sub RadioButton4_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton4.CheckedChanged
        AggiornaLista()
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As System.EventArgs) Handles PictureBox1.Click
        If ListBox1.SelectedIndex < 0 Then Exit Sub
        Dim MapL As String = Label1.Text & "\" & ListBox1.Items(ListBox1.SelectedIndex)
        ' The path is quoted so it reaches the viewer as one argument even with spaces.
        ' WaitForExit blocks the form until the viewer closes, and the lists are then rebuilt from
        ' disk.
        Dim Voutput As Process = Process.Start(Path.Combine(System.Windows.Forms.Application.StartupPath, "OK_GeoVisualizza.exe"), """" & MapL & """")
        Voutput.WaitForExit()
        AggiornaListon()
        Exit Sub
    End Sub

    Private Sub Form9_HelpButtonClicked(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked

    End Sub

End Class
