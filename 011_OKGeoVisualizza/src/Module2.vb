' Converts the drawing's in-memory state to files on disk and back. EsplodiPDFPubblico writes the
' booklet text parsed from a public PDF to a .DAT file, finds the matching extract among Pregeo's
' .EMP files and loads its raster image. SalvaRaster and TuttoRasterDXF write each loaded raster,
' its .EMP sidecar and the MAPPE.TXT list; TuttoRasterDXF then runs Planimetrie2DXF on a chosen
' DXF. ApriLavoroVuoto names a new work folder, and SalvaGeo saves display settings. These
' routines share module-level variables such as NomeEstratto, PNG, RasterTot and CartellaOK_Geo
' and take no parameters.
Imports System.IO

Module Module2

    Public Sub EsplodiPDFPubblico()

        ' This runs first, and the steps below then read PDF_TempLibretto, PDF_Proposta and
        ' PDF_CodiceEstratto.
        EsplodiPDFPubblicoPregeo()

        Dim NomePDF As String
        Dim MyFile As StreamReader
        Dim MyFileName As String
        Dim xx As Long
        Dim NomeMappa As String

        Dim Nome As Object
        ' Only the text after the last dot is replaced, so "C:\w\f.pdf" becomes "C:\w\f.DAT". A
        ' name with no dot is replaced whole by "DAT".
        Nome = Split(NomeEstratto, ".")
        Nome(UBound(Nome)) = "DAT"
        NomePDF = Join(Nome, ".")
        Libretto = PDF_TempLibretto + PDF_Proposta

        ' Any existing file is overwritten, and ASCII encoding turns non-ASCII characters into
        ' "?".
        My.Computer.FileSystem.WriteAllText(NomePDF, Libretto, False, System.Text.Encoding.ASCII) 'Questo mi salva l'eventuale prop.tione Modificata.

        MsgBox("Creato Libretto " & vbCrLf & NomePDF, MsgBoxStyle.Exclamation)

        NomeDelFile = NomePDF

        Form1.Text = NomeDelFile

        Form1.ListBox2.Items.Clear()
        For Each foundFile As String In My.Computer.FileSystem.GetFiles(DrivePregeoProg + "\pregeo\estratti")
            ' This is a substring test on the upper-cased full path, so ".emp" anywhere in the
            ' path matches, not only as the extension.
            If InStr(UCase(foundFile), ".EMP") > 0 Then
                Form1.ListBox2.Items.Add(foundFile)
            End If
        Next
        ' NomeEstratto is cleared so it stays empty when no listed file's first line contains
        ' PDF_CodiceEstratto. The first match in listing order wins.
        NomeEstratto = ""
        For xx = 0 To Form1.ListBox2.Items.Count - 1
            MyFileName = Form1.ListBox2.Items.Item(xx)
            MyFile = New System.IO.StreamReader(MyFileName)
            Dim TotaleAutoAllestito As String = ""
            TotaleAutoAllestito = MyFile.ReadLine
            MyFile.Close()
            If InStr(TotaleAutoAllestito, PDF_CodiceEstratto) > 0 Then
                NomeEstratto = MyFileName
                Exit For
            End If
        Next

        Proposta = PDF_Proposta
        Module1.EMP = PDF_Proposta
        Dim Splitta As Object
        ' EMP keeps the text before the first marker. If the marker exists, PDF_Proposta keeps
        ' only the piece between the first and second marker, and SplitProposta holds its lines.
        ' Without a marker, PDF_Proposta is left unchanged.
        Splitta = Split(Module1.EMP, "6|ESTRATTO DI MAPPA AGGIORNATO|")
        Module1.EMP = Splitta(0)
        If UBound(Splitta) > 0 Then
            PDF_Proposta = Splitta(1)
            SplitProposta = Split(PDF_Proposta, vbCrLf)
        End If

        ' With no matching extract, the image currently in PictureBox5 is saved as Dioptra.PNG and
        ' used as the extract name.
        If NomeEstratto = "" Then
            NomeMappa = System.IO.Path.GetFullPath(CartellaOK_Geo + "\Dioptra.PNG")
            Form1.PictureBox5.Image.Save(NomeMappa)
            NomeEstratto = NomeMappa
        End If
        Dim Nome1 As Object
        Nome1 = Split(NomeEstratto, ".")
        Nome1(UBound(Nome1)) = "PNG"
        NomeMappa = System.IO.Path.GetFullPath(Join(Nome1, "."))
        ' MancaImmagine stays -1 only when the PNG did not exist and had to be written from
        ' PictureBox5. In the Dioptra fallback the file was just saved, so the value becomes 1.
        MancaImmagine = -1
        If My.Computer.FileSystem.FileExists(NomeMappa) Then
            MancaImmagine = 1
            BitMap = New Bitmap(NomeMappa)
        Else
            Form1.PictureBox5.Image.Save(NomeMappa)
            BitMap = New Bitmap(NomeMappa)
        End If

    End Sub

    Public Sub SalvaRaster()
        Dim TotaleMappe As String
        Dim IdRaster As Long
        TotaleMappe = ""
        For IdRaster = 0 To RasterTot - 1
            ' TIF rasters are re-saved as PNG, and the list entry is renamed, so the rest of the
            ' loop and MAPPE.TXT refer to the PNG.
            If UCase(System.IO.Path.GetExtension(PNG(IdRaster).PNGNome)) = ".TIF" Then
                PNG(IdRaster).PNGImmagine.Save(System.IO.Path.ChangeExtension(PNG(IdRaster).PNGNome, "PNG"))
                PNG(IdRaster).PNGNome = System.IO.Path.ChangeExtension(PNG(IdRaster).PNGNome, "PNG")
            End If
            ' Each line holds Y, X, scale and file name. Commas become dots, so a locale value
            ' like "1234,5" is written as "1234.5".
            TotaleMappe = TotaleMappe + "6|INQUADRAMENTO|" _
                + Replace(PNG(IdRaster).YPNG.ToString(), ",", ".") + "|" _
                + Replace(PNG(IdRaster).XPNG.ToString(), ",", ".") + "|" _
                + Replace(PNG(IdRaster).ScalaPNG.ToString(), ",", ".") + "|" _
                + PNG(IdRaster).PNGNome + "|" + vbCrLf
            Dim Empietto As String = PNG(IdRaster).EMP
            If Empietto = "" Then
                ' A raster without EMP text gets a stub header plus an INQUADRAMENTO line built
                ' from its own Y, X and scale.
                Empietto = "0|AUTOALLESTITO|0|0|0|0|0|0|0|0|" + vbCrLf _
                + "6|INQUADRAMENTO|" _
                + Replace(PNG(IdRaster).YPNG.ToString(), ",", ".") + "|" _
                + Replace(PNG(IdRaster).XPNG.ToString(), ",", ".") + "|" _
                + Replace(PNG(IdRaster).ScalaPNG.ToString(), ",", ".") + "|" _
                + "0|0|0|" + vbCrLf
            End If
            My.Computer.FileSystem.WriteAllText(System.IO.Path.ChangeExtension(PNG(IdRaster).PNGNome, "EMP"), Empietto, False, System.Text.Encoding.ASCII)
            ' An existing image file is deleted before being saved again from PNGImmagine at the
            ' same path.
            If Dir(PNG(IdRaster).PNGNome) <> "" Then
                Dim Nome As String
                Nome = PNG(IdRaster).PNGNome
                PNG(IdRaster).PNGNome = "PIPPO"
                Kill(Nome)
                PNG(IdRaster).PNGNome = Nome
            End If
            PNG(IdRaster).PNGImmagine.Save(PNG(IdRaster).PNGNome)
        Next
        ' MAPPE.TXT is rewritten with only the rasters currently loaded.
        My.Computer.FileSystem.WriteAllText(CartellaOK_Geo + "\risorse\MAPPE.TXT", TotaleMappe, False, System.Text.Encoding.ASCII)
    End Sub

    Public Sub TuttoRasterDXF()
        'Esportare in DXF le mappe Raster
        If RasterTot < 1 Then
            MsgBox("Non ci sono Mappe Raster nel disegno!")
            Exit Sub
        End If

        Dim fd_out As SaveFileDialog = New SaveFileDialog()
        Dim strFileDXF As String
        Dim ElencoMappe As String
        Dim IdRaster As Integer

        fd_out.Title = "Inserisci il Nome della Mappa DXF da creare"
        fd_out.Filter = "File DXF (*.DXF)|*.DXF"
        fd_out.FilterIndex = 1
        fd_out.RestoreDirectory = False

        If fd_out.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        strFileDXF = fd_out.FileName

        ' Both paths are made absolute and upper-cased, so the DXF cannot be written directly into
        ' the current work folder, whatever the casing or relative form.
        If UCase(System.IO.Path.GetFullPath(System.IO.Path.GetDirectoryName(strFileDXF))) = UCase(System.IO.Path.GetFullPath(CartellaLavoro)) Then
            MsgBox("Cartella Riservata!" & vbCrLf & vbCrLf & "Operazione non Autorizzata!")
            Exit Sub
        End If

        ElencoMappe = ""
        For IdRaster = 0 To RasterTot - 1
            ' The image and its .EMP are copied next to the DXF. The list line is built from
            ' RigaMappe as set by ComponiRigaMappeTXT, followed by the copied file's full path.
            FileRemoto = System.IO.Path.GetDirectoryName(PNG(IdRaster).PNGNome) + "\" + System.IO.Path.GetFileName(PNG(IdRaster).PNGNome)
            FileLocale = System.IO.Path.GetDirectoryName(strFileDXF) + "\" + System.IO.Path.GetFileName(PNG(IdRaster).PNGNome)
            FileCopy(FileRemoto, FileLocale)
            FileCopy(System.IO.Path.ChangeExtension(FileRemoto, "EMP"), System.IO.Path.ChangeExtension(FileLocale, "EMP"))
            ComponiRigaMappeTXT(PNG(IdRaster).EMP)
            ElencoMappe = ElencoMappe + RigaMappe + System.IO.Path.GetFullPath(FileLocale) + "|" + vbCrLf
            'TRATTO SAVE RASTER 28.11.23 Trasformazione Mappa Scala Padre originale
            'TRATTO SAVE RASTER XX.12.23 Trasformazione Mappa Fg
            FileRemoto = System.IO.Path.GetDirectoryName(PNG(IdRaster).PNGNome) + "\" + System.IO.Path.GetFileNameWithoutExtension(PNG(IdRaster).PNGNome) + "_SC.PNG"
            FileLocale = System.IO.Path.GetDirectoryName(strFileDXF) + "\" + System.IO.Path.GetFileNameWithoutExtension(PNG(IdRaster).PNGNome) + "_SC.PNG"
            ' An optional "_SC.PNG" companion is copied with its .EMP and listed the same way only
            ' if it exists.
            If Dir(FileRemoto) <> "" Then
                FileCopy(FileRemoto, FileLocale)
                FileCopy(System.IO.Path.ChangeExtension(FileRemoto, "EMP"), System.IO.Path.ChangeExtension(FileLocale, "EMP"))
                ComponiRigaMappeTXT(PNG(IdRaster).EMP)
                ElencoMappe = ElencoMappe + RigaMappe + System.IO.Path.GetFullPath(FileLocale) + "|" + vbCrLf
            End If
        Next IdRaster

        ' The same list goes to the clipboard and overwrites MAPPE.TXT before the converter runs.
        Clipboard.SetText(ElencoMappe) 'Copio nella Clipboard la Riga del Layer Locale
        My.Computer.FileSystem.WriteAllText(CartellaOK_Geo + "\risorse\MAPPE.TXT", ElencoMappe, False, System.Text.Encoding.ASCII)

        Dim MyInvokedProcess As Process
        ' ChangeExtension makes the argument end in ".DXF" even if the dialog returned another
        ' extension.
        MyInvokedProcess = Process.Start(Application.StartupPath + "\Planimetrie2DXF.exe", System.IO.Path.ChangeExtension(strFileDXF, "DXF"))
        ' The DXF is opened only after Planimetrie2DXF has finished. Waiting on the viewer blocks the
        ' form until it closes.
        MyInvokedProcess.WaitForExit()
        ' xdg-open hands the DXF to the desktop's default application.
        MyInvokedProcess = Process.Start("xdg-open", System.IO.Path.ChangeExtension(strFileDXF, "DXF"))
        MyInvokedProcess.WaitForExit()

    End Sub

    Public Sub ApriLavoroVuoto()
        Dim NomeCartella As String
        NumeroUnivoco()
        ' NumeroUnico is read after NumeroUnivoco runs. The folder path is only composed here, not
        ' created.
        NomeCartella = NumeroUnico
        CartellaLavoro = CartellaOK_Geo & "\LavoriAperti\" & NomeCartella
        NomeDelFile = "Nuovo"
    End Sub

    Public Sub SalvaGeo()

        Dim testo As String
        ' Each setting is written as its value followed by an underscore tag, one per line.
        ' Booleans appear as "True" or "False".
        testo = Configura.PuntiSiNo.ToString + "_PUNTISINO" + vbCrLf _
        + MappaSino.ToString + "_MAPPASINO" + vbCrLf _
        + EstrattoSiNo.ToString + "_ESTRATTOSINO" + vbCrLf _
        + MisurateSiNo.ToString + "_MISURATESINO" + vbCrLf _
        + PropostaSiNo.ToString + "_PROPOSTASINO" + vbCrLf _
        + AntiAliasing.ToString + "_ANTIALIASINGSINO" + vbCrLf _
        + FattoreDiZoom.ToString + "_FATTOREDIZOOM" + vbCrLf _
        + MostraNomeProposta.ToString + "_MOSTRAPROPOSTASINO" + vbCrLf _
        + ContornoMappa.ToString + "_CONTORNOMAPPASINO" + vbCrLf _
        + IngombroDisegno.ToString + "_INGOMBRODISEGNOSINO" + vbCrLf _
        + Configura.NuovoNomePunto + "_NOMENUOVOPUNTO" + vbCrLf _
        + Configura.Incrementa.ToString + "_INCREMENTO" + vbCrLf _
        + Configura.NuovaDescrizione + "_NUOVADESCRIZIONE" + vbCrLf _
        + Configura.GraffaSINO.ToString + "_GRAFFASINO" + vbCrLf _
        + Configura.ToponimiSINO.ToString + "_TOPONIMISINO" + vbCrLf _
        + Replace(Configura.HNomi.ToString(), ",", ".") + "_HNOMI" + vbCrLf _
        + Replace(ConfiguraGrafica.AltezzaFont.ToString, ",", ".") + "_HFONT" + vbCrLf _
        + Replace(Configura.HSimboli.ToString, ",", ".") + "_HSIMBOLI" + vbCrLf _
        + Configura.GrigliaSINO.ToString + "_GRIGLIASINO" + vbCrLf _
        + MappaSinoSC.ToString + "_MAPPASCSINO" + vbCrLf ' TRATTO SAVE RASTER XX.12.23 Trasformazione Mappa Fg

        ' This global replace also turns commas inside NuovoNomePunto and NuovaDescrizione into
        ' dots.
        testo = Replace(testo, ",", ".")
        My.Computer.FileSystem.WriteAllText(CartellaOK_Geo + "\risorse\GeoVisualizza1.TXT", testo, False, System.Text.Encoding.ASCII)
    End Sub


End Module
