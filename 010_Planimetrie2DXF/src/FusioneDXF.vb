' Merges a set of georeferenced PNG sheets, and the outlines read from a matching EMP text file
' for each, into one DXF file named after NomeFilePNG. A template file is cut into seven sections
' held in TextBox1 to TextBox7. For each line of Module1.MappeTXT, the load handler appends an
' IMAGE entity, an IMAGEDEF object and a dictionary entry built from fixed templates, and
' ElaboraEMP appends LWPOLYLINE entities. IncrementaCodice5 issues every new hexadecimal handle
' from one counter. EseguiComando then concatenates the seven sections in order and writes the
' file.
Imports System.IO
Imports System.Text

Public Class FusioneDXF
    ''' <summary>
    ''' Handle counter shared by every generated object; IncrementaCodice5 raises it before each
    ''' use, so the first handle issued is 370 (hex 172).
    ''' </summary>
    Public Codice5 As Long = 369
    ''' <summary>
    ''' Hexadecimal text of Codice5 as written into the DXF handle fields.
    ''' </summary>
    Public EsaCodice5 As String
    ''' <summary>
    ''' Layer given to the polylines of the sheet being processed; set before each ElaboraEMP call.
    ''' </summary>
    Public NomeDElLayer As String
    Private Sub Form5_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' If the name is Nothing or empty, the comparison below matches it as "", and End stops
        ' the whole application.
        NomeDelFileFusione = System.IO.Path.ChangeExtension(NomeFilePNG, "DXF")
        If NomeDelFileFusione = "" Then
            MsgBox("Manca il nome del file DXF di fusione")
            End
        End If
        Dim indice As Long
        Dim Linea As String
        Dim Parti
        Dim layer As String
        Dim IMAGEDEF, IMAGEDEFEL As String
        Dim el, VoceDizionario
        Dim elempolylayer As String
        Dim ellayer, linea8 As Object
        Dim x1, x2, y1, y2 As Double
        ' Path parts of the output file; the last part is swapped for each PNG name so image paths
        ' point beside the DXF.
        Dim PezziMappa As Object = Split(Replace(NomeDelFileFusione, "/", "\"), "\")

        If VisualizzaContorno = 1 Then
            Linea = My.Computer.FileSystem.ReadAllText(Application.StartupPath & "\mosaicatura2.DXF")
        Else
            Linea = My.Computer.FileSystem.ReadAllText(Application.StartupPath & "\mosaicatura3.DXF")
        End If
        ' The template needs at least seven sections divided by "------" lines; sections 2, 4 and
        ' 6 are cleared below and refilled per sheet.
        Parti = Split(Linea, "------" & vbCrLf)

        TextBox1.Text = Parti(0)
        TextBox2.Text = Parti(1)
        TextBox3.Text = Parti(2)
        TextBox4.Text = Parti(3)
        TextBox5.Text = Parti(4)
        TextBox6.Text = Parti(5)
        TextBox7.Text = Parti(6)
        ' The templates are split on "|" so fixed indexes reach their values: each value sits at
        ' an odd index right after its group code, e.g. ellayer(17) follows code 10 and el(19)
        ' follows code 1.
        layer = "  0|IMAGE|  5|24E|330|1F|100|AcDbEntity|  8|0| 92|      140|100|AcDbRasterImage| 90|        0| 10|112.284447973185| 20|-153.6300348454596| 30|0.0| 11|0.0846668360003387| 21|0.0| 31|0.0| 12|0.0| 22|0.0846668360003387| 32|0.0| 13|4950.0| 23|3510.0|340|24C| 70|    11|280|     0|281|    50|282|    50|283|     0|360|24D| 71|     1| 91|        2| 14|-0.5| 24|-0.5| 14|4949.5| 24|3509.5|"
        ellayer = Split(layer, "|")
        IMAGEDEF = "  0|IMAGEDEF|  5|24C|102|{ACAD_REACTORS|330|7F|330|24D|102|}|330|7F|100|AcDbRasterImageDef| 90|        0|  1|C:\PREGEO\ESTRATTI\PC_A2230_00030_20160126_0009414.PNG| 280|     1|281|     2|"
        el = Split(IMAGEDEF, "|")
        IMAGEDEFEL = "  3|BL_A9820_00210_20190704_0034393|350|249|"
        VoceDizionario = Split(IMAGEDEFEL, "|")
        elempolylayer = "  0|LWPOLYLINE|  5|249|330|1F|100|AcDbEntity|  8|0|100|AcDbPolyline| 90|        6| 70|     0| 43|0.0|"
        linea8 = Split(elempolylayer, "|")
        Linea = Replace(layer, "|", vbCrLf)
        TextBox2.Text = ""

        TextBox4.Text = ""
        IMAGEDEF = Replace(IMAGEDEF, "|", vbCrLf)
        TextBox6.Text = ""

        Dim MappeTXT As Object = Split(Module1.MappeTXT, vbCrLf)
        Dim altezzaImg, LarghezzaImg, PosX, PosY, YSuperiore, DimensionePixel As Double
        Dim percorsoNomeImage As String
        Dim MM As Bitmap
        Dim Pezzo
        Dim Nomefile

        ' The last split element is not processed, so every map line must end with a line break.
        For indice = 0 To UBound(MappeTXT) - 1
            Linea = MappeTXT(indice)
            Pezzo = Split(Linea, "|")

            ' Fields used: 2 is the top Y, 3 the left X, 4 the pixel size and 5 the image path;
            ' the bitmap is opened only for its pixel size.
            YSuperiore = Val(Pezzo(2))
            percorsoNomeImage = Pezzo(5)
            ' The previous sheet's image is released before the next is opened; the last one below.
            If MM IsNot Nothing Then MM.Dispose()
            MM = New Bitmap(percorsoNomeImage)
            altezzaImg = MM.Height
            LarghezzaImg = MM.Width
            ' The first sheet seeds both corners of the bounding box with its lower-left point;
            ' later checks only widen it.
            If indice = 0 Then
                DimensionePixel = Val(Pezzo(4))
                x1 = Val(Pezzo(3))
                y1 = Val(Pezzo(2)) - altezzaImg * DimensionePixel
                x2 = x1
                y2 = y1
            End If

            DimensionePixel = Val(Pezzo(4))
            PosX = Val(Pezzo(3))
            ' Bottom edge is top minus height times pixel size: top 5000, 2000 px at 0.5 gives
            ' 4000; the right edge below is X plus width times pixel size.
            PosY = Val(Pezzo(2)) - altezzaImg * DimensionePixel
            If PosX < x1 Then
                x1 = PosX
            End If
            If PosY < y1 Then
                y1 = PosY
            End If
            PosX = Val(Pezzo(3)) + LarghezzaImg * DimensionePixel
            PosY = Val(Pezzo(2))
            If PosX > x2 Then
                x2 = PosX
            End If
            If PosY > y2 Then
                y2 = PosY
            End If

            IncrementaCodice5()
            ellayer(3) = EsaCodice5
            ellayer(17) = Pezzo(3)
            ' The fixed format with commas turned into dots keeps a period decimal separator on
            ' comma locales: 4000 becomes "4000.000000".
            ellayer(19) = Trim(Replace(Format((YSuperiore - altezzaImg * DimensionePixel), "#######0.000000"), ",", "."))
            ' Group codes 11 and 22 receive the pixel size, so one pixel maps to one pixel-size
            ' step on each axis.
            ellayer(23) = Pezzo(4)
            ellayer(31) = Pezzo(4)
            ' The image size in pixels (13/23) and its clip corners (14/24) are the PNG's own.
            ellayer(35) = Trim(Str(LarghezzaImg)) : ellayer(37) = Trim(Str(altezzaImg))
            ellayer(61) = Trim(Str(LarghezzaImg - 0.5)) : ellayer(63) = Trim(Str(altezzaImg - 0.5))
            ' This second handle is shared by the IMAGEDEF, its dictionary entry and the IMAGE's
            ' 340 reference, tying the three together.
            IncrementaCodice5()
            el(3) = EsaCodice5
            VoceDizionario(3) = EsaCodice5
            el(9) = EsaCodice5
            ellayer(39) = EsaCodice5

            Nomefile = Split(Replace(Pezzo(5), "/", "\"), "\")
            PezziMappa(UBound(PezziMappa)) = Nomefile(UBound(Nomefile))
            Pezzo(5) = Join(PezziMappa, System.IO.Path.DirectorySeparatorChar)
            ' The image layer is the upper-cased file name minus ".PNG", while the polyline layer
            ' keeps the original case.
            ellayer(9) = Replace(UCase(Nomefile(UBound(Nomefile))), ".PNG", "")
            VoceDizionario(1) = Nomefile(UBound(Nomefile))
            el(19) = Pezzo(5)
            IMAGEDEF = Join(el, vbCrLf)
            layer = Join(ellayer, vbCrLf)

            ' Each block's trailing empty element leaves a closing line break, so blocks
            ' concatenate line by line.
            TextBox6.Text = TextBox6.Text & IMAGEDEF
            TextBox4.Text = TextBox4.Text & Join(VoceDizionario, vbCrLf)
            TextBox2.Text = TextBox2.Text & layer

            NomeDElLayer = System.IO.Path.GetFileNameWithoutExtension(percorsoNomeImage)

            ' The EMP file shares the PNG's path and base name.
            ElaboraEMP(My.Computer.FileSystem.ReadAllText(System.IO.Path.ChangeExtension(percorsoNomeImage, "EMP")))
            Me.Refresh()
        Next
        MM.Dispose()
        Parti = Split(TextBox1.Text, vbCrLf)
        ' Header lines are addressed by position, so these indexes depend on the template layout;
        ' they receive the bounding box corners.
        Parti(43) = Trim(Replace(Format(x1, "#######0.000000"), ",", "."))
        Parti(45) = Trim(Replace(Format(y1, "#######0.000000"), ",", "."))
        Parti(49) = Trim(Replace(Format(x2, "#######0.000000"), ",", "."))
        Parti(51) = Trim(Replace(Format(y2, "#######0.000000"), ",", "."))

        ' Midpoint of the box: x1 100 and x2 300 give "200.000000".
        Parti(1231) = Trim(Replace(Format(((x1 + x2) / 2), "#######0.000000"), ",", "."))
        Parti(1233) = Trim(Replace(Format(((y1 + y2) / 2), "#######0.000000"), ",", "."))
        TextBox1.Text = Join(Parti, vbCrLf)

        ' Writes the file and disposes the form while it is still loading.
        EseguiComando()

    End Sub

    ''' <summary>
    ''' Builds one LWPOLYLINE per outline from an EMP text: records starting with 7 list point ids,
    ''' records starting with 8 give coordinates. With fewer than four lines, one point is expanded
    ''' into two equal points and a record joining them, giving a zero-length outline.
    ''' </summary>
    Sub ElaboraEMP(TestoEMP As String)
        Dim Parti, Sottoparti, el8
        Dim s1, Linea, ELEMENTO8 As String
        Dim indice, numero, indice2 As Long
        Dim VecchioElemento As String = ""

        ELEMENTO8 = "  0|LWPOLYLINE|  5|249|330|1F|100|AcDbEntity|  8|0|100|AcDbPolyline| 90|        6| 70|     0| 43|0.0|62|3|"
        Parti = Split(TestoEMP, vbCrLf)
        If UBound(Parti) < 3 Then
            Sottoparti = Split(Parti(1), "|")
            TestoEMP = Parti(0) & vbCrLf & "8|1%|" & Sottoparti(2) & "|" & Sottoparti(3) & "|" & vbCrLf & "8|2%|" & Sottoparti(2) & "|" & Sottoparti(3) & "|" & vbCrLf & "7|2|1%|2%|1%|NC|1|1|1|" & vbCrLf & Parti(1) & vbCrLf
            Parti = Split(TestoEMP, vbCrLf)
        End If
        SETTE.Items.Clear()
        SETTEU.Items.Clear()
        OTTO.Items.Clear()

        For indice = 0 To UBound(Parti) - 1

            ' Val reads the leading record number; 8 records starting "8|PF" are ignored.
            If Val(Parti(indice)) = 8 Or Val(Parti(indice)) = 7 Then
                If Mid(Parti(indice), 1, 4) <> "8|PF" Then
                    If Val(Parti(indice)) = 7 Then
                        SETTE.Items.Add(Parti(indice))
                    End If

                    If Val(Parti(indice)) = 8 Then
                        OTTO.Items.Add(Parti(indice))
                    End If
                End If
            End If

        Next

        s1 = ""
        For indice = 0 To SETTE.Items.Count - 1

            Parti = Split(SETTE.Items(indice), "|")

            ' A 7 record whose second field is 0 continues the current outline; any other value
            ' closes the previous one and starts a new one.
            If Parti(1) = 0 Then

                Parti(0) = ""
                Parti(1) = ""

                Parti(UBound(Parti) - 1) = ""

                ' Blanked fields leave runs of pipes; each Replace pass halves them, so three
                ' passes in all reduce the text to "|id|id|...|".
                s1 = s1 & Replace(Join(Parti, "|"), "||", "|")
                s1 = Replace(s1, "||", "|")

            Else

                If indice > 0 Then
                    SETTEU.Items.Add(Replace(s1, "||", "|") & VecchioElemento)
                End If

                Parti(0) = ""
                Parti(1) = ""

                If InStr(SETTE.Items(indice), "L") > 0 Then
                    VecchioElemento = "TRATTEGGI"
                    Parti(UBound(Parti) - 1) = ""
                Else
                    ' The record from the short-file case, "7|2|1%|2%|1%|NC|1|1|1|", keeps "1" as
                    ' its tag and ends as "|1%|2%|1%|1" once the tag is appended.
                    VecchioElemento = Parti(UBound(Parti) - 3)
                    Parti(UBound(Parti) - 1) = ""
                    Parti(UBound(Parti) - 2) = ""
                    Parti(UBound(Parti) - 3) = ""
                    Parti(UBound(Parti) - 4) = ""
                End If

                s1 = Replace(Join(Parti, "|"), "||", "|")
                s1 = Replace(s1, "||", "|")

            End If

        Next

        ' With no 7 records there is no outline, and no entry is added.
        If SETTE.Items.Count > 0 Then SETTEU.Items.Add(Replace(s1, "||", "|") & VecchioElemento)

        For indice = 0 To SETTEU.Items.Count - 1

            Linea = ELEMENTO8
            IncrementaCodice5()

            el8 = Split(Linea, "|")
            el8(3) = EsaCodice5

            Parti = Split(SETTEU.Items(indice), "|")


            ' After the split, element 0 is empty, the last element is the tag and the ones
            ' between are point ids: for "|1%|2%|1%|1" the count is 3.
            VecchioElemento = Parti(UBound(Parti))
            el8(13) = Trim(Str(UBound(Parti) - 1))
            el8(9) = NomeDElLayer


            ' Group code 62 colour: 6 for a "+" tag, 4 for hatch outlines, 3 otherwise.
            If InStr(VecchioElemento, "+") > 0 Then
                el8(19) = "6"

            ElseIf InStr(VecchioElemento, "TRATT") > 0 Then
                el8(19) = "4"

            Else
                el8(19) = "3"

            End If

            Linea = Join(el8, "|")
            For indice2 = 1 To UBound(Parti) - 1

                For numero = 0 To OTTO.Items.Count - 1
                    ' Every 8 record holding the id as a whole field adds a vertex, with X from
                    ' field 3 and Y from field 2.
                    If InStr(OTTO.Items(numero), "|" & Parti(indice2) & "|") > 0 Then
                        Sottoparti = Split(OTTO.Items(numero), "|")
                        Linea = Linea & "10|" & Sottoparti(3) & "|" & "20" & "|" & Sottoparti(2) & "|"
                    End If

                Next
            Next

            TextBox2.Text = TextBox2.Text & Replace(Linea, "|", vbCrLf)


        Next

    End Sub

    Sub EseguiComando()
        ' Sections are written in template order with the generated blocks between them; ASCII
        ' encoding turns non-ASCII characters into "?", and any existing file is overwritten.
        My.Computer.FileSystem.WriteAllText(NomeDelFileFusione, TextBox1.Text & TextBox2.Text & TextBox3.Text & TextBox4.Text & TextBox5.Text & TextBox6.Text & TextBox7.Text, False, System.Text.Encoding.ASCII)

        Me.Dispose()
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        EseguiComando()

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim Parti
        IncrementaCodice5()
        Parti = Split(TextBox2.Text, vbCrLf)
        Parti(3) = EsaCodice5
        TextBox2.Text = Join(Parti, vbCrLf)
    End Sub
    ''' <summary>
    ''' Each call uses up one handle number, so handles within a run stay distinct.
    ''' </summary>
    Sub IncrementaCodice5()
        Codice5 = Codice5 + 1
        TextBox8.Text = Trim(Str(Codice5))
        EsaCodice5 = Hex(Codice5)
    End Sub
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Aggiungi2()
    End Sub

    ''' <summary>
    ''' Puts back a single IMAGEDEF and IMAGE template into sections 6 and 2, replacing what was
    ''' there.
    ''' </summary>
    Sub Aggiungi2()
        Dim IMAGEDEF As String
        IMAGEDEF = "  0|IMAGEDEF|  5|24C|102|{ACAD_REACTORS|330|7F|330|24D|102|}|330|7F|100|AcDbRasterImageDef| 90|        0|  1|C:\PREGEO\ESTRATTI\PC_A2230_00030_20160126_0009414.PNG| 280|     1|281|     2|"
        IMAGEDEF = Replace(IMAGEDEF, "|", vbCrLf)
        TextBox6.Text = IMAGEDEF
        Dim layer As String

        layer = "  0|IMAGE|  5|24E|330|1F|100|AcDbEntity|  8|0| 92|      140|100|AcDbRasterImage| 90|        0| 10|112.284447973185| 20|-153.6300348454596| 30|0.0| 11|0.0846668360003387| 21|0.0| 31|0.0| 12|0.0| 22|0.0846668360003387| 32|0.0| 13|4950.0| 23|3510.0|340|24C| 70|    15|280|     0|281|    50|282|    50|283|     0|360|24D| 71|     1| 91|        2| 14|-0.5| 24|-0.5| 14|4949.5| 24|3509.5|"
        layer = Replace(layer, "|", vbCrLf)
        TextBox2.Text = layer

    End Sub

End Class
