Public Class Parte010
    ' Two sheets: F1 (200x100 px, 0.5 a pixel, an outline 1-2-3-4-1 and a building 2-3-4-2) and
    ' F2 (100x100 px, an EMP with no outline); each row of the list as OK_GeoVisualizza hands it.
    Private Function Fogli() As String
        Dim Cartella As String = Path.Combine(Prepara(False), "fogli")
        Directory.CreateDirectory(Cartella)
        For Each Foglio In {({"F1", 200, 100}), ({"F2", 100, 100})}
            Using Immagine As New Drawing.Bitmap(CInt(Foglio(1)), CInt(Foglio(2)))
                Immagine.Save(Path.Combine(Cartella, Foglio(0) & ".PNG"), Drawing.Imaging.ImageFormat.Png)
            End Using
        Next
        File.WriteAllText(Path.Combine(Cartella, "F1.EMP"), "0|AUTOALLESTITO|0|0|0|0|0|0|0|0|" & vbCrLf & "6|INQUADRAMENTO|5000|1000|0.5|0|0|0|" & vbCrLf &
            "8|1|4960|1010|" & vbCrLf & "8|2|4960|1050|" & vbCrLf & "8|3|4990|1050|" & vbCrLf & "8|4|4990|1010|" & vbCrLf &
            "7|5|1|2|3|4|1|0|123|0|3|" & vbCrLf & "7|4|2|3|4|2|0|124+|0|6|" & vbCrLf)
        File.WriteAllText(Path.Combine(Cartella, "F2.EMP"), "0|AUTOALLESTITO|0|0|0|0|0|0|0|0|" & vbCrLf & "6|INQUADRAMENTO|5000|1100|1|0|0|0|" & vbCrLf)
        Planimetrie2DXF.Module1.MappeTXT = "6|INQUADRAMENTO|5000|1000|0.5|" & Path.Combine(Cartella, "F1.PNG") & "|" & vbCrLf &
            "6|INQUADRAMENTO|5000|1100|1|" & Path.Combine(Cartella, "F2.PNG") & "|" & vbCrLf
        Planimetrie2DXF.Avvio.NomeFilePNG = Path.Combine(Cartella, "Fusione.DXF")
        ' The templates sit beside the program (here the test host), as the build puts them in bin/.
        For Each Modello In {"mosaicatura2.DXF", "mosaicatura3.DXF"}
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, Modello), Path.Combine(Application.StartupPath, Modello), True)
        Next
        Return Cartella
    End Function

    ' The DXF as group code / value pairs.
    Private Function Gruppi(NomeFile As String) As List(Of String())
        Dim Righe = File.ReadAllText(NomeFile).Split({vbCrLf}, StringSplitOptions.None)
        Dim Coppie As New List(Of String())
        For Indice As Integer = 0 To Righe.Length - 2 Step 2
            Coppie.Add({Righe(Indice).Trim(), Righe(Indice + 1)})
        Next
        Return Coppie
    End Function

    <Fact>
    Public Sub FogliEContorniInUnDXFConContorno()
        Dim Cartella = Fogli()
        ' A third sheet, F2's picture and place, whose EMP has points and no outline.
        File.Copy(Path.Combine(Cartella, "F2.PNG"), Path.Combine(Cartella, "F3.PNG"))
        File.WriteAllText(Path.Combine(Cartella, "F3.EMP"), "0|AUTOALLESTITO|0|0|0|0|0|0|0|0|" & vbCrLf & "8|1|4960|1110|" & vbCrLf & "8|2|4960|1150|" & vbCrLf & "6|INQUADRAMENTO|5000|1100|1|0|0|0|" & vbCrLf)
        Planimetrie2DXF.Module1.MappeTXT &= "6|INQUADRAMENTO|5000|1100|1|" & Path.Combine(Cartella, "F3.PNG") & "|" & vbCrLf
        Planimetrie2DXF.Avvio.VisualizzaContorno = 1
        Mostra(New Planimetrie2DXF.FusioneDXF)
        Dim DXF = Path.Combine(Cartella, "Fusione.DXF")
        Dim Testo = File.ReadAllText(DXF)
        ' Each image has its own size in pixels, its place (lower left) and its file beside the DXF.
        Assert.Contains("IMAGE" & vbCrLf & "  5" & vbCrLf & "172" & vbCrLf & "330" & vbCrLf & "1F" & vbCrLf & "100" & vbCrLf & "AcDbEntity" & vbCrLf & "  8" & vbCrLf & "F1" & vbCrLf, Testo)
        Assert.Contains(" 10" & vbCrLf & "1000" & vbCrLf & " 20" & vbCrLf & "4950.000000" & vbCrLf, Testo)
        Assert.Contains(" 13" & vbCrLf & "200" & vbCrLf & " 23" & vbCrLf & "100" & vbCrLf, Testo)
        Assert.Contains(" 13" & vbCrLf & "100" & vbCrLf & " 23" & vbCrLf & "100" & vbCrLf, Testo)
        Assert.Contains(" 14" & vbCrLf & "199.5" & vbCrLf & " 24" & vbCrLf & "99.5" & vbCrLf, Testo)
        Assert.Contains(Path.Combine(Cartella, "F2.PNG") & vbCrLf, Testo)
        ' The outline: as many vertices as it declares, on the sheet's layer; the building in 6.
        Dim Linee = Testo.Split({"LWPOLYLINE"}, StringSplitOptions.None)
        Assert.Equal(4, Linee.Length)
        Assert.Contains("F1" & vbCrLf & "100" & vbCrLf & "AcDbPolyline" & vbCrLf & " 90" & vbCrLf & "5" & vbCrLf, Linee(1))
        Assert.Equal(6, Linee(1).Split({vbCrLf & "10" & vbCrLf}, StringSplitOptions.None).Length)
        Assert.Contains("62" & vbCrLf & "6" & vbCrLf & "10" & vbCrLf & "1050" & vbCrLf & "20" & vbCrLf & "4960" & vbCrLf, Linee(2))
        ' Limits and the view centre; the frame of the images shown.
        Assert.Contains("$LIMMIN" & vbCrLf & " 10" & vbCrLf & "1000.000000" & vbCrLf & " 20" & vbCrLf & "4900.000000" & vbCrLf, Testo)
        Assert.Contains(" 12" & vbCrLf & "1100.000000" & vbCrLf & " 22" & vbCrLf & "4950.000000" & vbCrLf, Testo)
        Assert.Contains("AcDbRasterVariables" & vbCrLf & " 90" & vbCrLf & "        0" & vbCrLf & " 70" & vbCrLf & "     1" & vbCrLf, Testo)
        ' A DXF reader (Debian's python3-ezdxf) reads it and finds nothing to mend.
        Dim Lettore As New ProcessStartInfo("/usr/bin/python3", "-c ""import sys,ezdxf;from ezdxf import recover;d,a=recover.readfile(sys.argv[1]);print(len(a.errors),len(d.modelspace().query('IMAGE')),len(d.modelspace().query('LWPOLYLINE')))"" """ & DXF & """") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using Lettura As Process = Process.Start(Lettore)
            Assert.Equal("0 3 3", Lettura.StandardOutput.ReadToEnd().Trim())
        End Using
    End Sub

    ' The start: the output from the command line, the sheet list from risorse\MAPPE.TXT (the
    ' clipboard cannot give it while the caller waits), the outline hidden in OK_GeoVisualizza's
    ' settings: the second template, whose image frame is off.
    <Fact>
    Public Sub AvvioDallaRigaDiComandoSenzaContorno()
        Dim Cartella = Fogli()
        Directory.CreateDirectory(Path.Combine(Path.GetDirectoryName(Cartella), "OK_GEO", "risorse"))
        File.WriteAllText(Path.Combine(Path.GetDirectoryName(Cartella), "OK_GEO", "risorse", "MAPPE.TXT"), Planimetrie2DXF.Module1.MappeTXT)
        File.WriteAllText(Path.Combine(Path.GetDirectoryName(Cartella), "OK_GEO", "risorse", "GeoVisualizza1.TXT"), "1_PUNTISINO" & vbCrLf & "-1_CONTORNOMAPPASINO" & vbCrLf)
        Assert.Equal(0, EseguiProgramma("Planimetrie2DXF.exe", """" & Path.Combine(Cartella, "Uscita.DXF") & """"))
        Dim Testo = File.ReadAllText(Path.Combine(Cartella, "Uscita.DXF"))
        Assert.Contains("AcDbRasterVariables" & vbCrLf & " 90" & vbCrLf & "        0" & vbCrLf & " 70" & vbCrLf & "     0" & vbCrLf, Testo)
        Assert.Equal(3, Testo.Split({"LWPOLYLINE"}, StringSplitOptions.None).Length - 1)
    End Sub

    ' Started with no output name (as the launcher starts it): a message, then the program ends.
    <Fact>
    Public Sub SenzaNomeMessaggioEFine()
        Prepara(False)
        Dim Avvio As New ProcessStartInfo("mono", """" & Path.Combine(Radice(), "bin", "Planimetrie2DXF.exe") & """") With {.UseShellExecute = False}
        Using Programma As Process = Process.Start(Avvio)
            Dim Finestra As String = ""
            For Attesa As Integer = 1 To 100
                Dim Cerca As New ProcessStartInfo("xdotool", "search --name ^Planimetrie2DXF$") With {.UseShellExecute = False, .RedirectStandardOutput = True}
                Using Ricerca As Process = Process.Start(Cerca)
                    Finestra = Ricerca.StandardOutput.ReadToEnd().Trim()
                End Using
                If Finestra <> "" Then Exit For
                Attendi(200)
            Next
            Assert.NotEqual("", Finestra)
            Assert.False(Programma.HasExited)
            Attendi(500)
            Process.Start("xdotool", "key --window " & Finestra.Split()(0) & " Return").WaitForExit()
            Assert.True(AttendiFine(Programma, 20000))
            Assert.Equal(0, Programma.ExitCode)
        End Using
    End Sub
End Class
