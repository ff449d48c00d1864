' Browses folders and files under the FUSIONI archive inside CartellaOK_Geo. Loading lists the
' subfolders, picking a folder lists its files, and picking a file previews it according to its
' extension. Later handlers rebuild the full path from the current ListBox1 and ListBox2
' selections. TextBox1 keeps the path of the last text file shown and sets the area the picture
' and line previews are placed over. Toolbar buttons take a snapshot, close the form, open the
' selected folder, or copy a MAPPE.TXT file into risorse and start the viewer.
Imports System.IO

Public Class FusioneEStratti
    Private Sub FusioneEStratti_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = CartellaOK_Geo & "\ARCHIVI\FUSIONI\"
        ListBox1.Items.Clear()
        For Each FileF As String In My.Computer.FileSystem.GetDirectories(CartellaOK_Geo & "\ARCHIVI\FUSIONI\")
            Dim vettore As Object
            vettore = Split(FileF, IO.Path.DirectorySeparatorChar)
            ' The last path segment is the folder name, shown as it is spelt.
            ListBox1.Items.Add(vettore(UBound(vettore)))
        Next
    End Sub


    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        Dim vettore As Object
        ListBox2.Items.Clear()
        ' Lists only the files directly in the chosen folder, each shown by its last path segment.
        For Each FileF As String In My.Computer.FileSystem.GetFiles(CartellaOK_Geo & "\ARCHIVI\FUSIONI\" & ListBox1.Items(ListBox1.SelectedIndex) & "\")
            vettore = Split(FileF, IO.Path.DirectorySeparatorChar)
            ListBox2.Items.Add(vettore(UBound(vettore)))
        Next
        ' Hides every preview, so nothing from a file in the previous folder stays on screen.
        TextBox1.Visible = False
        PictureBox1.Visible = False
        ListBox3.Visible = False
    End Sub

    Private Sub ListBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox2.SelectedIndexChanged
        Dim vettore As Object
        Dim stringa As String
        Dim cnt As Long
        ' Clearing ListBox2 raises this event with index -1, so the handler returns before any
        ' path is built.
        If ListBox2.SelectedIndex < 0 Then Exit Sub
        stringa = UCase(ListBox2.Items(ListBox2.SelectedIndex))
        ' Splitting "MAP.V1.PNG" gives MAP, V1 and PNG, and only the last piece is used. A name
        ' with no dot becomes a single piece, matches no case, and shows nothing.
        vettore = Split(stringa, ".")
        stringa = CartellaOK_Geo & "\ARCHIVI\FUSIONI\" & ListBox1.Items(ListBox1.SelectedIndex) & "\" & ListBox2.Items(ListBox2.SelectedIndex)
        TextBox1.Visible = False
        PictureBox1.Visible = False
        ListBox3.Visible = False
        ' The extension (after the last dot) of the upper-cased name picks the preview, so PNG
        ' shows an image, EMP, TXT and DAT show lines, and DXF opens externally.
        Select Case vettore(UBound(vettore))
            Case "PNG"
                PictureBox1.Image = Image.FromFile(Replace(stringa, "\", "/"))
                PictureBox1.Visible = True
                ' The picture takes TextBox1's bounds, so it fills the same area.
                PictureBox1.Top = TextBox1.Top
                PictureBox1.Left = TextBox1.Left
                PictureBox1.Height = TextBox1.Height
                PictureBox1.Width = TextBox1.Width
            Case "EMP", "TXT", "DAT"
                ' Saves the full path for ListBox3_Click, which opens this same file.
                TextBox1.Text = stringa
                ListBox3.Visible = True
                ListBox3.Top = TextBox1.Top
                ListBox3.Left = TextBox1.Left
                ListBox3.Height = TextBox1.Height
                ListBox3.Width = TextBox1.Width
                ' Only CRLF breaks lines here. A file with LF-only endings becomes a single item.
                vettore = Split(My.Computer.FileSystem.ReadAllText(stringa), vbCrLf)
                ListBox3.Items.Clear()
                ' The last piece is added only when not empty, so text ending in CRLF adds no
                ' blank line: "A" CRLF "B" CRLF gives A, B, and so does "A" CRLF "B".
                For cnt = 0 To UBound(vettore) - 1
                    ListBox3.Items.Add(vettore(cnt))
                Next cnt
                If vettore(UBound(vettore)) <> "" Then ListBox3.Items.Add(vettore(UBound(vettore)))
            Case "DXF"
                ' Quoting keeps a path with spaces as one argument to xdg-open.
                Process.Start("xdg-open", """" & stringa & """")
        End Select
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        ScattaUnaFoto()
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        Me.Dispose()
    End Sub

    Private Sub ListBox3_Click(sender As Object, e As EventArgs) Handles ListBox3.Click
        Dim apri As Process
        ' Opens the path that the last text preview saved in TextBox1.
        apri = Process.Start("NOTEPAD.EXE", """" & TextBox1.Text & """")
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        Dim stringa As String
        Dim vettore As Object
        stringa = CartellaOK_Geo & "\ARCHIVI\FUSIONI\" & ListBox1.Items(ListBox1.SelectedIndex) & "\" & ListBox2.Items(ListBox2.SelectedIndex)
        vettore = Split(stringa, ".")
        ' Only the piece after the last dot is replaced, so "...\Rilievo.PNG" becomes
        ' "...\Rilievo.EMP", and dots earlier in the path are left as they are.
        vettore(UBound(vettore)) = "EMP"
        stringa = Join(vettore, ".")
        Process.Start(Path.Combine(Application.StartupPath, "OK_GeoVisualizza.exe"), """" & stringa & """")
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        If ListBox1.SelectedIndex < 0 Then
            MsgBox("Seleziona una cartella!")
            Exit Sub
        End If
        ' Opens the selected folder itself, quoted so spaces survive.
        Process.Start("xdg-open", """" & CartellaOK_Geo & "\ARCHIVI\FUSIONI\" & ListBox1.Items(ListBox1.SelectedIndex) & """")
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        If ListBox2.SelectedIndex < 0 Then
            MsgBox("Seleziona un file!")
            Exit Sub
        End If
        Dim nomeF As String = UCase(ListBox2.Items(ListBox2.SelectedIndex))
        ' The name was upper-cased, so mappe.txt in any letter case matches. Any other file makes
        ' the button do nothing.
        If nomeF = "MAPPE.TXT" Then
            FileCopy(CartellaOK_Geo & "\ARCHIVI\FUSIONI\" & ListBox1.Items(ListBox1.SelectedIndex) & "\" & nomeF, CartellaOK_Geo & "\risorse\MAPPE.TXT")
            Process.Start(Path.Combine(Application.StartupPath, "OK_GeoVisualizza.exe"))
        End If
    End Sub

End Class
