Public Class Parte005
    ' VAX.PDF: an extract with 2 x 2 grid marks 10 cm apart and the cartouche "COMUNE DI ROMA
    ' FOGLIO 12A / DATA 05/03/1998 SCALA 1:2000"; MOSAICO.PDF: the same, twice (two pages).
    ' H501_001200.CXF: parcels 125, 126 and 127 (with an island), a fiducial point between them, a
    ' text and a line.
    Private ReadOnly Dati As String = Path.Combine(Radice(), "tests", "OK_Geo.Tests", "dati", "005")

    ''' <summary>The data folders, the Pregeo resources and PDFtoIMG beside the program (the test
    ''' host), as the start of Estratti2DXF sets them; the PDFs copied into ASEDM\PDF.</summary>
    Private Function Avvia(ParamArray Pdf() As String) As Estratti2DXF.Scansioni
        Prepara()
        Estratti2DXF.OK_Geo.CreaCartellaOK_Geo()
        Estratti2DXF.Pregeo.CaricaRisorsePregeo()
        File.Copy(Path.Combine(Radice(), "bin", "PDFtoIMG.exe"), Path.Combine(Application.StartupPath, "PDFtoIMG.exe"), True)
        For Each Nome In Pdf
            File.Copy(Path.Combine(Dati, If(File.Exists(Path.Combine(Dati, UCase(Nome))), UCase(Nome), "VAX.PDF")), Path.Combine(Estratti2DXF.OK_Geo.CartellaOK_Geo, "ASEDM", "PDF", Nome))
        Next
        Estratti2DXF.DecoMappa.VerificaCarattere = 0
        Dim F As New Estratti2DXF.Scansioni
        Mostra(F)
        Return F
    End Function

    Private Function Asedm(ParamArray Parti() As String) As String
        Return Path.Combine({Estratti2DXF.OK_Geo.CartellaOK_Geo, "ASEDM"}.Concat(Parti).ToArray())
    End Function

    <Fact>
    Public Sub AvvioLeggeIlPrimoPDF()
        Dim F = Avvia("VAX.PDF")
        Assert.Equal(1, F.ListBox1.Items.Count)
        Assert.Equal(4, F.ListBox3.Items.Count)
        ' Grid marks, scale and corner; the cartouche read by OCR, with the attachment letter.
        Assert.Equal("2", F.Label10.Text)
        Assert.Equal("2", F.Label11.Text)
        Assert.Equal("VAX 2", F.Label9.Text)
        Assert.Equal({"ROMA", "12", "A", "05", "03", "1998", "VAX"}, {F.TextBox2.Text, F.TextBox3.Text, F.TextBox8.Text, F.TextBox4.Text, F.TextBox5.Text, F.TextBox6.Text, F.TextBox7.Text})
        Assert.Equal("RM_H5010_0012A_19980305_VAX.PDF", F.TextBox1.Text)
        Assert.NotNull(F.PictureBox3.Image)
        Assert.NotNull(F.PictureBox4.Image)
        Assert.True(File.Exists(Asedm("PDF", "VAX.PNG")))
        Dim Righe = Split(F.Label12.Text, vbCrLf)
        Assert.Equal("0|AUTOALLESTITO|0|0|0|0|0|0|0|0|", Righe(0))
        Dim Campi = Split(Righe(1), "|")
        Assert.Equal("INQUADRAMENTO", Campi(1))
        ' 10 cm of paper at 200 dpi (787 px) are 200 m at 1:2000.
        Assert.InRange(Val(Campi(4)), 0.25, 0.26)
        Assert.InRange(Val(Campi(2)), 380, 410)
        Assert.InRange(Val(Campi(3)), -90, -70)
        F.Close()
    End Sub

    <Fact>
    Public Sub ArchiviaEstrattoNellaCartellaDellaProvincia()
        Dim F = Avvia("VAX.PDF", "vax2.pdf")
        Dim Emp = F.Label12.Text
        F.Button1.PerformClick()
        Assert.Equal(1, F.ListBox1.Items.Count)
        Assert.Empty(Messaggi)
        ' The second is the same extract (its PDF named in lower case): the user is told, and it
        ' takes its place.
        F.Button1.PerformClick()
        Assert.Equal({"Esistente!"}, Messaggi)
        Assert.Equal(0, F.ListBox1.Items.Count)
        ' None is left: another click only asks for one.
        F.Button1.PerformClick()
        Assert.Equal({"Esistente!", "Seleziona un Estratto VAX!"}, Messaggi)
        For Each Estensione In {".PNG", ".PDF"}
            Assert.True(File.Exists(Asedm("RM", "RM_H5010_0012A_19980305_VAX" & Estensione)), Estensione)
        Next
        Assert.Equal(Emp, File.ReadAllText(Asedm("RM", "RM_H5010_0012A_19980305_VAX.EMP")))
        Assert.Empty(Directory.GetFiles(Asedm("PDF")))
        F.Close()
    End Sub

    <Fact>
    Public Sub ArchiviaMosaicatoEToglieIlPDFDallElenco()
        ' Two pages: the PDF (named in lower case) and two pictures.
        Dim F = Avvia("mosaico.pdf")
        Assert.Equal("VAX 3", F.Label9.Text)
        Assert.Equal("MOSAICATO", F.TextBox7.Text)
        Dim Emp = F.Label12.Text
        F.Button1.PerformClick()
        ' The last one: no new scan replaces the pictures it showed, and they are drawn again.
        For Each Riquadro In {F.PictureBox1, F.PictureBox2, F.PictureBox3, F.PictureBox4}
            Riquadro.DrawToBitmap(New Drawing.Bitmap(10, 10), New Drawing.Rectangle(0, 0, 10, 10))
        Next
        For Each Nome In {"1.PNG", "2.PNG", ".PDF"}
            Assert.True(File.Exists(Asedm("0 Solo Mosaicati", "RM_H5010_0012A_19980305_MOSAICATO" & Nome)), Nome)
        Next
        Assert.Equal(Emp, File.ReadAllText(Asedm("0 Solo Mosaicati", "RM_H5010_0012A_19980305_MOSAICATO1.EMP")))
        Assert.Empty(Directory.GetFiles(Asedm("PDF")))
        Assert.Equal(0, F.ListBox1.Items.Count)
        F.Close()
    End Sub

    <Fact>
    Public Sub ComuneTrovatoONonTrovatoENomeComposto()
        Dim F = Avvia()
        F.TextBox3.Text = "7" : F.TextBox4.Text = "5" : F.TextBox5.Text = "MARZO" : F.TextBox6.Text = "98" : F.TextBox7.Text = "VAX"
        F.TextBox2.Text = "MILANO"
        Assert.Equal(1, Estratti2DXF.Module3.ContinuaSiNo)
        Assert.Equal("MI_F2050_00070_19980305_VAX.PDF", F.TextBox1.Text)
        F.TextBox2.Text = "FIUMI"
        Assert.StartsWith("RM_M297", F.TextBox1.Text)
        ' Typed with its space, as far as the user has got.
        F.TextBox2.Text = "VIBO V"
        Assert.StartsWith("VV_F537", F.TextBox1.Text)
        ' A click on a comune of the list (padded, as built from Pregeo's Comunt.DAT) chooses it.
        F.ListBox3.SelectedIndex = 3
        F.GetType().GetMethod("ListBox3_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(F, {F.ListBox3, EventArgs.Empty})
        Assert.StartsWith("VV_F537", F.TextBox1.Text)
        Assert.Empty(Messaggi)
        F.TextBox2.Text = "NESSUNO"
        Assert.Equal(-1, Estratti2DXF.Module3.ContinuaSiNo)
        Assert.Contains("Comune non trovato!", Messaggi)
        Assert.Equal(Drawing.Color.Yellow, F.TextBox2.BackColor)
        F.Close()
    End Sub

    <Fact>
    Public Sub SegniDellaGrigliaDiUnFoglioIntero()
        ' 12 x 2 crosses 240 px apart (10 cm of paper), beside a long line and a corner that are not marks.
        Using Foto As New Drawing.Bitmap(3000, 600), G = Drawing.Graphics.FromImage(Foto)
            G.Clear(Drawing.Color.White)
            For x = 100 To 100 + 11 * 240 Step 240
                For Each y In {150, 390}
                    G.FillRectangle(Drawing.Brushes.Black, x - 15, y - 1, 31, 3)
                    G.FillRectangle(Drawing.Brushes.Black, x - 1, y - 15, 3, 31)
                Next
            Next
            G.FillRectangle(Drawing.Brushes.Black, 50, 500, 2800, 3)
            G.FillRectangle(Drawing.Brushes.Black, 50, 500, 3, 80)
            Estratti2DXF.DecoMappa.ScalaAutomatica(Foto)
        End Using
        Assert.Equal({12, 2}, {Estratti2DXF.DecoMappa.NuparX, Estratti2DXF.DecoMappa.NuparY})
        Assert.Equal(200 / 240, Estratti2DXF.DecoMappa.ScalaMappa, 6)
        ' The lowest left mark (found within a pixel of its centre) is north 0, east 0.
        Assert.InRange(Estratti2DXF.DecoMappa.INORD, 389 * 200 / 240, 391 * 200 / 240)
        Assert.InRange(Estratti2DXF.DecoMappa.IEST, -101 * 200 / 240, -99 * 200 / 240)
    End Sub

    <Fact>
    Public Sub ModificaElencoComuniLiConservaTutti()
        Dim F = Avvia()
        F.ToolStripLabel1.PerformClick()
        Assert.Contains("notepad.exe", ProgrammiAvviati())
        Dim Elenco = File.ReadAllLines(Path.Combine(Estratti2DXF.OK_Geo.CartellaOK_Geo, "risorse", "cfg", "Comuni.TXT"))
        Assert.Equal(5, Elenco.Length)
        Assert.Equal(4, F.ListBox3.Items.Count)
        F.Close()
        ' Started again, the list comes from the file with its first comune, and with one the user
        ' added as the last line, with no line end.
        File.AppendAllText(Path.Combine(Estratti2DXF.OK_Geo.CartellaOK_Geo, "risorse", "cfg", "Comuni.TXT"), "VV_D122_CRISTINA_VV")
        Dim G As New Estratti2DXF.Scansioni
        Mostra(G)
        Assert.Equal(5, G.ListBox3.Items.Count)
        Assert.Equal(Elenco(1), G.ListBox3.Items(0))
        G.Close()
    End Sub

    <Fact>
    Public Sub VerificaCarattereChiedeConfermaDelleParole()
        Dim F = Avvia("VAX.PDF")
        F.ToolStripButton11.PerformClick()
        Assert.Equal(1, Estratti2DXF.DecoMappa.VerificaCarattere)
        For Each Risposta In {"MILANO", "7", "01/02/1990"}
            Risposte.Enqueue(Risposta)
        Next
        F.ListBox1.SelectedIndex = 0
        F.GetType().GetMethod("ListBox1_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(F, {F.ListBox1, EventArgs.Empty})
        Assert.Equal("MI_F2050_00070_19900201_VAX.PDF", F.TextBox1.Text)
        F.ToolStripButton12.PerformClick()
        Assert.Equal(0, Estratti2DXF.DecoMappa.VerificaCarattere)
        F.Close()
    End Sub

    ' An extract whose cartouche has no DATA, its file dated 5 March 1998: that date goes in front
    ' of its name and, day first, into the archive name.
    <Fact>
    Public Sub PreponiDataAiPDF()
        Dim F = Avvia()
        File.WriteAllText(Asedm("PDF", "VAX.PDF"), File.ReadAllText(Path.Combine(Dati, "VAX.PDF")).Replace("DATA 05/03/1998    SCALA 1:2000", "SCALA 1:2000".PadRight(31)))
        File.SetLastWriteTime(Asedm("PDF", "VAX.PDF"), New Date(1998, 3, 5))
        F.ElencoPDF()
        F.ToolStripButton1.PerformClick()
        Assert.Equal({"19980305_VAX.PDF", "19980305_VAX.PNG"}, Directory.GetFiles(Asedm("PDF")).Select(Function(N) Path.GetFileName(N)).OrderBy(Function(N) N).ToArray())
        Assert.EndsWith("19980305_VAX.PDF", CStr(F.ListBox1.Items(0)))
        Assert.Equal("RM_H5010_0012A_19980305_VAX.PDF", F.TextBox1.Text)
        F.Close()
    End Sub

    <Fact>
    Public Sub ApreIlPNGInOKGeoVisualizzaScattaUnaFotoEChiude()
        Dim F = Avvia("VAX.PDF")
        Dim Finto = Path.Combine(Application.StartupPath, "OK_GeoVisualizza.exe")
        If File.Exists(Finto) Then File.Move(Finto, Finto & ".via")
        File.WriteAllText(Finto, "#!/bin/sh" & vbLf & "echo OK_GeoVisualizza ""$*"" >> ""$OK_GEO_LOG""" & vbLf)
        Process.Start("chmod", "+x """ & Finto & """").WaitForExit()
        Try
            F.GetType().GetMethod("PictureBox1_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(F, {F.PictureBox1, EventArgs.Empty})
        Finally
            File.Delete(Finto)
            If File.Exists(Finto & ".via") Then File.Move(Finto & ".via", Finto)
        End Try
        Assert.Contains("OK_GeoVisualizza " & Path.ChangeExtension(Estratti2DXF.DecoMappa.NomeFilePNG, "PNG"), ProgrammiAvviati())
        F.ToolStripButton8.PerformClick()
        Assert.Single(Directory.GetFiles(Path.Combine(Estratti2DXF.OK_Geo.CartellaOK_Geo, "temp"), "Foto_*.PNG"))
        F.ToolStripButton3.PerformClick()
        Assert.True(F.IsDisposed)
    End Sub

    <Fact>
    Public Sub DaCXFaEstrattoWegisEDXF()
        Dim Casa = Prepara()
        Estratti2DXF.OK_Geo.CreaCartellaOK_Geo()
        Dim Cxf = Path.Combine(Casa, "OK_GEO", "H501_001200.CXF")
        File.Copy(Path.Combine(Dati, "H501_001200.CXF"), Cxf)
        File.WriteAllText(Path.Combine(Estratti2DXF.OK_Geo.CartellaOK_Geo, "risorse", "cfg", "LinkCXF.TXT"), Cxf, Text.Encoding.UTF8)
        Assert.Equal(0, EseguiProgramma("Estratti2DXF.exe", "CXF2WEGIS"))
        Dim Emp = File.ReadAllLines(Path.ChangeExtension(Cxf, "EMP"))
        Assert.Equal("0|AUTOALLESTITO|0|0|0|0|0|0|0|0|", Emp(0))
        Assert.Contains("8|1|5000.000|1000.000|", Emp)
        Assert.Contains("8|PF1|5070.00|1100.00|", Emp)
        ' Shared vertices are one point; rings are closed; the island is a ring of its own.
        Assert.Equal(14, Emp.Where(Function(R) R.StartsWith("8|") And Not R.StartsWith("8|PF")).Count())
        Assert.Equal({"7|5|1|2|3|4|1|NC|125|125|2000|", "7|5|2|5|6|3|2|NC|126|126|1600|", "7|5|7|8|9|10|7|NC|127|127|4800|", "7|5|11|12|13|14|11|NC|127|127|400|"}, Emp.Where(Function(R) R.StartsWith("7|")).ToArray())
        Assert.Equal("6|INQUADRAMENTO|5080.000|990.000|0.254|0|0|0|", Emp.Last())
        Using Foto As New Drawing.Bitmap(Path.ChangeExtension(Cxf, "PNG"))
            Assert.Equal(Math.Round(210 / 0.254), Foto.Width, 0)
            ' The west side of parcel 125 (east 1000) at north 5020.
            Assert.Equal(Drawing.Color.Black.ToArgb(), Foto.GetPixel(CInt(10 / 0.254), CInt(60 / 0.254)).ToArgb())
        End Using
        Dim Dxf = File.ReadAllText(Path.ChangeExtension(Cxf, "DXF"))
        Assert.Equal(5, Dxf.Split({"LWPOLYLINE"}, StringSplitOptions.None).Length)
        Assert.Contains("H501_001200.PNG", Dxf)
    End Sub

    <Fact>
    Public Sub DaEstrattoEMPaDXF()
        Dim Casa = Prepara()
        Dim Cartella = Path.Combine(Casa, "OK_GEO", "estratti")
        Directory.CreateDirectory(Cartella)
        Using Foto As New Drawing.Bitmap(100, 80)
            Foto.Save(Path.Combine(Cartella, "E1.PNG"), Drawing.Imaging.ImageFormat.Png)
        End Using
        File.WriteAllText(Path.Combine(Cartella, "E1.EMP"), "0|AUTOALLESTITO|0|0|0|0|0|0|0|0|" & vbCrLf & "8|1|4960|1010|" & vbCrLf & "8|2|4960|1050|" & vbCrLf & "8|3|4990|1050|" & vbCrLf &
            "7|4|1|2|3|1|NC|12|12|600|" & vbCrLf & "6|INQUADRAMENTO|5000|1000|0.5|0|0|0|" & vbCrLf)
        ' As OK_ESTRATTI passes it: the folder and "\" the name.
        Assert.Equal(0, EseguiProgramma("Estratti2DXF.exe", """" & Cartella & "\E1.EMP"""))
        Dim Dxf = File.ReadAllText(Path.Combine(Cartella, "E1.DXF"))
        Assert.Contains("LWPOLYLINE", Dxf)
        Assert.Contains(" 10" & vbCrLf & "1000" & vbCrLf & " 20" & vbCrLf & "4960.000000" & vbCrLf, Dxf)
        Assert.Contains(" 13" & vbCrLf & "100" & vbCrLf & " 23" & vbCrLf & "80" & vbCrLf, Dxf)
    End Sub
End Class
