Imports System.IO

Partial Public Class Form9
    Inherits System.Windows.Forms.Form

    Public Sub VisualizzaEstrattoSelezionato()
        Dim Linee As String
        Dim Elenco As Object
        Dim i As Long
        Dim Riga As String
        Dim UltimaRiga As String
        Dim Campo As Object
        Dim Foglio As String
        Dim Anno As String
        Dim FileLocale As String
        Dim elencoestratti As Object

        ListBox5.Items.Clear()

        If ListBox1.Items.Count < 1 Or ListBox1.SelectedIndex < 0 Then
            Exit Sub
        End If

        Label4.Text = ""
        Label4.ForeColor = Color.Black

        Linee = My.Computer.FileSystem.ReadAllText(Label1.Text & "\" & ListBox1.Items(ListBox1.SelectedIndex))
        ' InStr is 1-based, so this matches "PDF" starting within the first 19 characters; such
        ' content is shown as text, unless the file is itself a PDF (it starts with "%PDF").
        If InStr(Linee, "PDF") > 0 And InStr(Linee, "PDF") < 20 And Mid(Linee, 1, 4) <> "%PDF" Then
            MsgBox(Linee)
            'Estratto Immagine
        ElseIf RadioButton2.Checked Then
            If ListBox1.SelectedIndex < 0 Then
                Exit Sub
            End If

            PictureBox1.Visible = True
            ListBox2.Visible = True

            FileLocale = Label1.Text & "\" & ListBox1.Items(ListBox1.SelectedIndex)

            Dim img As Bitmap = New Bitmap(Replace(FileLocale, "\", "/"))

            Label14.Text = img.PixelFormat.ToString

            Label5.Text = "Dim.PNG " & img.Width & "x" & img.Height
            Label5.Visible = True

            ' The picture box gets a clone so img can be disposed here, releasing the file opened
            ' by the Bitmap constructor; the image it showed before is disposed once replaced.
            Dim Precedente As Image = PictureBox1.Image
            PictureBox1.Image = img.Clone
            img.Dispose()
            If Precedente IsNot Nothing Then Precedente.Dispose()


            ' The EMP is expected next to the PNG under the same base name.
            FileLocale = System.IO.Path.ChangeExtension(FileLocale, "EMP")
            'cerca l'EMP e lo importa
            If Dir(FileLocale, vbNormal) = "" Then
                Label4.Text = "File EMP NON trovato!"
                Label4.ForeColor = Color.Red
                Label5.Text = ""
                Exit Sub
            End If

            Linee = My.Computer.FileSystem.ReadAllText(FileLocale)

            If Trim(Linee) = "" Then
                Exit Sub
            End If

            ' The full EMP text is handed over before the AUTOALLESTITO check, so it is set for
            ' those extracts too.
            Pregeo.LibrettoSplit.Estratto = Linee
            ' A text whose last line has no line break gets one, so every line below is read.
            If Microsoft.VisualBasic.Right(Linee, 2) <> vbCrLf Then Linee = Linee & vbCrLf

            Elenco = Split(Linee, vbCrLf)

            elencoestratti = Split(Linee, vbCrLf)

            ' For AUTOALLESTITO extracts the image stays shown but no parcels are listed.
            If InStr(Linee, "0|AUTOALLESTITO|") > 0 Then
                Label4.Text = "Estratto AUTOALLESTITO!"
                Label4.ForeColor = Color.Red
                Exit Sub
            End If

            Linee = ""

            'recupera info comune
            Riga = Elenco(0)

            Campo = Split(Riga, "|")


            Anno = Mid(Campo(1), 5)


            ' The last element after Split is whatever follows the final CrLf, so the last record
            ' is taken at UBound - 1 and its fifth field is shown as the scale.
            UltimaRiga = Elenco(UBound(Elenco) - 1)

            Campo = Split(UltimaRiga, "|")

            Label5.Text = Label5.Text & "  Scale " & Campo(4)

            'SERVE a saltare medie, pesi ,maggiorazioni
            UltimaRiga = Elenco(UBound(Elenco) - 2)

            If InStr(UltimaRiga, "SCALAORIGINARIA") > 0 Then
                ' The extra "|||" makes sure Campo(2) exists even when the line has fewer fields.
                Campo = Split(UltimaRiga & "|||", "|")
                Label5.Text = Label5.Text & "-" & Campo(2)
            End If

            ' From here Elenco holds the fields of the first record, not the lines: field 3 is the
            ' comune code (its first four characters the municipality key), field 4 the foglio.
            Elenco = Split(Riga, "|")

            Dim Comune As String
            Comune = Elenco(3)
            Foglio = Elenco(4)

            'recupera info comune
            Riga = Elenco(3)

            Riga = Mid(Riga, 1, 4)


            Elenco = Split(Comuni, "@")


            For i = 0 To UBound(Elenco) - 1

                ' InStr matches the key anywhere in the record, and the first match wins.
                If InStr(Elenco(i), Riga) > 0 Then

                    'PRENDE IL CODICE COMUNE DAL CODICE ISTAT
                    Label2.Text = Mid(Elenco(i), 26, 2)


                    Label4.Text = Mid(Elenco(i), 30, 34)

                    Exit For

                End If

            Next i


            Elenco = Split(Prosigle, vbCrLf)

            For i = 0 To UBound(Elenco) - 1

                ' There is no Exit For, so the last Prosigle line containing the code followed by
                ' a comma wins.
                If InStr(Elenco(i), Label2.Text & ",") = 0 Then
                    Continue For

                End If

                Label4.Text = Elenco(i) & "   " & Trim(Label4.Text) & "   " & Comune & "   " & Foglio

                ' Assigning by index replaces items, so ListBox6 must already hold at least four
                ' items.
                ListBox6.Items(0) = Mid(Label4.Text, 1, 2)
                ListBox6.Items(1) = Comune
                ListBox6.Items(2) = Foglio
                ListBox6.Items(3) = "Qualità"

            Next i


            ' Parcels are the lines containing "|PARTICELLA|"; the trailing element after the last
            ' CrLf is skipped.
            For i = 0 To UBound(elencoestratti) - 1 'elementi totali - 1

                If InStr(elencoestratti(i), "|PARTICELLA|") <= 0 Then
                    Continue For
                End If
                ListBox5.Items.Add(elencoestratti(i))
            Next
            Label5.Text = Label5.Text & " ANNO " & Anno

        ElseIf RadioButton5.Checked Then

            If ListBox1.Items.Count < 1 Then
                Exit Sub
            End If
            'Estratto PDF
            Process.Start("xdg-open", """" & Label1.Text & "\" & ListBox1.Items(ListBox1.SelectedIndex) & """")

        Else

            'Estratto EMP

            Linee = My.Computer.FileSystem.ReadAllText(Label1.Text & "\" & ListBox1.Items(ListBox1.SelectedIndex))

            ListBox2.Items.Clear()

            'cerca partoicella ed Aggiunge le info PREGEO

            If Trim(Linee) = "" Then
                Exit Sub
            End If
            ' A text whose last line has no line break gets one, so every line below is read.
            If Microsoft.VisualBasic.Right(Linee, 2) <> vbCrLf Then Linee = Linee & vbCrLf

            elencoestratti = Split(Linee, vbCrLf)

            ' Files with fewer than three split elements show nothing.
            If UBound(elencoestratti) < 2 Then
                Exit Sub
            End If

            ListBox5.Items.Clear()

            If Linee = "" Then Exit Sub
            Elenco = Split(Linee, vbCrLf)


            Riga = Elenco(0)

            For i = 0 To UBound(Elenco) - 1
                ListBox2.Items.Add(Elenco(i))
            Next i

            ListBox2.Visible = True
            PictureBox1.Visible = False
            Label5.Visible = False

            Elenco = Split(Riga, "|")

            Dim Comune As String

            Comune = Elenco(3)
            Foglio = Elenco(4)

            'recupera info comune
            Riga = Elenco(3)

            Riga = Mid(Riga, 1, 4)

            Elenco = Split(Comuni, "@")

            For i = 0 To UBound(Elenco) - 1

                If InStr(Elenco(i), Riga) > 0 Then

                    'PRENDE IL CODICE COMUNE DAL CODICE ISTAT
                    Label2.Text = Mid(Elenco(i), 26, 2)


                    Label4.Text = Mid(Elenco(i), 30, 34)

                    Exit For

                End If

            Next i


            Elenco = Split(Prosigle, vbCrLf)

            For i = 0 To UBound(Elenco) - 1

                If InStr(Elenco(i), Label2.Text & ",") <> 0 Then

                    'PRENDE PROSIGLA DAL CODICE COMUNE
                    Label4.Text = Elenco(i) & "    " & Trim(Label4.Text) & "   " & Comune & "   " & Foglio

                End If

            Next i

            For i = 0 To UBound(elencoestratti) - 1 'elementi totali - 1

                If InStr(elencoestratti(i), "|PARTICELLA|") <= 0 Then Continue For
                ListBox5.Items.Add(elencoestratti(i))
            Next

        End If
    End Sub

    Private Sub RadioButton5_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton5.CheckedChanged
        AggiornaLista()
    End Sub

    Private Sub RadioButton6_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton6.CheckedChanged
        AggiornaLista()
    End Sub

    Private Sub ToolStripButton15_Click(sender As Object, e As EventArgs) Handles ToolStripButton15.Click

        Dim TESTO As String

        Dim Parti As Object

        Dim p As New Process()

        If ListBox1.SelectedIndex < 0 Then
            Exit Sub
        End If

        TESTO = Label1.Text & "\" & ListBox1.Items(ListBox1.SelectedIndex)

        Parti = Split(TESTO, ".")

        ' The extension is compared upper-cased; PNG files go to xdg-open (the shell's Print verb),
        ' everything else opens in Notepad.
        Select Case UCase(Parti(UBound(Parti)))
            Case "PNG"

                p.StartInfo.Verb = "Print"
                p.StartInfo.FileName = "xdg-open" : p.StartInfo.Arguments = """" & TESTO & """"
                p.Start()

            Case Else


                Process.Start("notepad.exe", """" & TESTO & """")
        End Select


    End Sub

    Private Sub ToolStripButton2_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton2.Click

        ' When Logato is 10, conversion is refused with the demo message.
        If Logato = 10 Then
            MsgBox("Versione Demo!" & vbCrLf & Versione, MsgBoxStyle.OkOnly)
            Exit Sub

        End If

        If ListBox1.SelectedIndex < 0 Then
            Exit Sub
        End If

        FileLocale = ListBox1.Items(ListBox1.SelectedIndex)

        ' The converter always gets the EMP path, even when the PNG is selected.
        FileLocale = Label1.Text & "\" & System.IO.Path.ChangeExtension(FileLocale, "EMP")

        Dim NomeAppLanciata As Process = Process.Start(Application.StartupPath & "\Estratti2DXF.exe", """" & FileLocale & """")
        ' The form waits for the converter to exit, blocking the UI meanwhile.
        NomeAppLanciata.WaitForExit()

    End Sub

    Private Sub ToolStripButton9_Click(sender As Object, e As EventArgs) Handles ToolStripButton9.Click

        If ListBox1.SelectedIndex < 0 Then
            MsgBox("Seleziona un Estratto!")
            Exit Sub
        End If

        Dim Vecchionome As String = ListBox1.Items(ListBox1.SelectedIndex)
        Dim Msg As String = "Nuovo Nome Estratto"
        Dim Titolo As String = "Rinomina EStratto"
        Dim newName As String

        ' The base name is everything before the last dot.
        Dim Campi = {IO.Path.GetFileNameWithoutExtension(Vecchionome)}

        newName = InputBox(Msg, Titolo, Campi(0), -1, -1)

        If newName = "" Then Exit Sub


        ' Renaming is refused if either target exists, so the EMP and PNG pair stays matched.
        If Dir(Label1.Text & "\" & newName & ".EMP", vbNormal) <> "" Or Dir(Label1.Text & "\" & newName & ".PNG", vbNormal) <> "" Then
            MsgBox("Estratto Esistente!  " & newName)
            Exit Sub
        End If

        If Dir(Label1.Text & "\" & Campi(0) & ".EMP", vbNormal) <> "" Then
            Rename(Label1.Text & "\" & Campi(0) & ".EMP", Label1.Text & "\" & newName & ".EMP")
        End If

        If Dir(Label1.Text & "\" & Campi(0) & ".PNG", vbNormal) <> "" Then
            Rename(Label1.Text & "\" & Campi(0) & ".PNG", Label1.Text & "\" & newName & ".PNG")
        End If

        AggiornaListon()

    End Sub

    Private Sub ToolStripButton11_Click(sender As Object, e As EventArgs) Handles ToolStripButton11.Click

        Dim Riga As String
        Dim ListaEstratti As Object
        Dim i As Integer
        Dim Elenco As String
        Dim Campi

        Dim Foglio As String = ""
        Dim Anno As String = ""
        Dim Provincia As String = ""
        Dim Scala As String = ""

        ' Archiving from inside the archive tree is refused, which keeps it from copying into
        ' itself.
        If InStr(UCase(Label1.Text), "\OK_GEO\ASEDM\") > 0 Then
            MsgBox("Archiviazione Impossibile!" & vbCrLf & vbCrLf & " Sei già nella cartella Archivio!!!")
            Exit Sub
        End If

        ListBox1.SelectedIndex = -1

        If ListBox1.SelectedIndex > -1 Then
            MsgBox("Operazione permessa solo se nessun Estratto è selezionato!")
            Exit Sub
        End If

        RadioButton1.Select()

        'Archivia tutti gli Estratti della cartella corrente nella Struttura Archivio

        Dim Codice3 As String

        For i = 0 To ListBox1.Items.Count - 1

            Riga = ListBox1.Items(i)

            ListaEstratti = Split(Riga, ".")

            '' qui esistono gli estratti ma sene scende  a quelli CONTROLLATI
            Me.Text = Riga

            Riga = ListaEstratti(0)

            ' Only extracts with both an EMP and a PNG under the same base name are archived.
            If Dir(Label1.Text & "\" & Riga & ".EMP", vbNormal) = "" Or Dir(Label1.Text & "\" & Riga & ".PNG", vbNormal) = "" Then Continue For
            '' qui esistono sia EMP  c he PNG
            'leggi testo file EMP 
            Elenco = My.Computer.FileSystem.ReadAllText(Label1.Text & "\" & Riga & ".emp")


            Campi = Split(Elenco, vbCrLf)

            ' Only records with a header that is not AUTOALLESTITO, contains "|PUB|", and has more
            ' than six lines are archived.
            If InStr(Campi(0), "0|AUTOALLESTITO|") < 1 And InStr(Campi(0), "|") > 0 And InStr(Campi(0), "|PUB|") > 0 And UBound(Campi) > 5 Then

            Else

                Continue For
            End If

            Campi = Split(Campi(0), "|")

            ' Headers with fewer than ten fields are skipped, because fields up to 6 are read
            ' below.
            If UBound(Campi) < 9 Then Continue For '' errore file malformato

            If Campi(0) = "0" Then
                ' Ho un File Da Archiviare
                Provincia = Campi(6)
                Foglio = Campi(4)   'FOGLIO ARCHIVIAZIONE

                ListaEstratti = Split(Campi(2), "/")

                ' Reorders an eight-character field from positions 1-2, 3-4, 5-8 to 5-8, 3-4, 1-2,
                ' so "12345678" becomes "56783412".
                Anno = Mid(Campi(1), 5, 4) & Mid(Campi(1), 3, 2) & Mid(Campi(1), 1, 2) 'Anno

                ' Archive name is Provincia_first five chars of Campi(3) padded with
                ' "0"_Foglio_reordered date_Campi(2) before "/" minus its first two chars.
                ' Example: Provincia "QQ", Campi(3) "1234", Foglio "XY", Campi(1) "12345678", Campi(2)
                ' "ab567/9" give "QQ_12340_XY_56783412_567".
                Codice3 = Provincia & "_" & Mid(Campi(3) & "0", 1, 5) & "_" & Foglio & "_" & Anno & "_" & Mid(ListaEstratti(0), 3)

                'avanti controllo se anche PNG esiste( Ho l'estratto da Archiviare )
                If Dir(Label1.Text & "\" & Riga & ".PNG", vbNormal) <> "" Then
                    ' procedo alla archiviazione Struttura OK_EXTRATTI

                    Dim Cartella As String

                    ' The sub-folder is the first two characters of Codice3, which come from Provincia.
                    Cartella = Mid(Codice3, 1, 2)

                    'crea struttura Cartella partiere degli Archivatori
                    Directory.CreateDirectory(OK_Geo.CartellaOK_Geo & "\ASEDM\" & Cartella)

                    'copia nella cartella giusta gli estratti
                    FileCopy(Label1.Text & "\" & Riga & ".EMP", OK_Geo.CartellaOK_Geo & "\ASEDM\" & Cartella & "\" & Codice3 & ".EMP")
                    ' The files are copied, not moved, so the current folder keeps its originals.
                    FileCopy(Label1.Text & "\" & Riga & ".PNG", OK_Geo.CartellaOK_Geo & "\ASEDM\" & Cartella & "\" & Codice3 & ".PNG")

                End If

            End If

        Next

        MsgBox("Archiviazione terminata!")

    End Sub

    Private Sub ToolStripButton12_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripButton13_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripButton14_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripButton8_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ListBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox2.SelectedIndexChanged

    End Sub

End Class
