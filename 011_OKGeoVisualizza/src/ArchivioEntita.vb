' Holds the drawing's shared state: arrays of points, lines, circles, arcs and texts, each filled
' from index 0 up to its own *Tot counter, plus integer command codes and the undo list that the
' other modules read and write. New entities are appended through AggiungiPunto and AggiungiLinea,
' which grow their array before it fills. IncrementaNuovoNome then picks the next free point name,
' so a routine adding a point calls it after AggiungiPunto.
Option Explicit On
Module ArchivioEntita


    Public SelezionaPixelSiNo As Integer = 0, SorryIndice As Integer, SorryCount As Integer
    Public SelezionaPixelX1 As Double, SelezionaPixelY1 As Double, SelezionaPixelX2 As Double, SelezionaPixelY2 As Double
    ''' <summary>
    ''' Each array is declared with upper bound 10000 or 1000, so 10001 or 1001 slots. Only slots
    ''' below the matching *Tot count hold entities.
    ''' </summary>
    Public Punto(10000) As A_Punto, Linea(10000) As A_Linea, Cerchio(1000) As A_Cerchio, Arco(1000) As A_Arco, Testo(1000) As A_Testo
    Public SoloVisual As Integer = 5000
    Public Comando_Disegno As Integer = 0
    ''' <summary>
    ''' Comando_Disegno holds one of these codes. 0 means no command, which the Calcolo routines
    ''' restore when the name dialog is cancelled.
    ''' </summary>
    Public Disegna_Punto_Estratto As Integer = 1, Disegna_Particella As Integer = 2, Disegna_Fabbricato As Integer = 3, Inquadra_Immagine As Integer = 4, Info_Distanza2P As Integer = 5, Scala_Grafica As Integer = 6, Info_MisurateDa1PF As Integer = 7, Info_Punto As Integer = 8, Cornice As Integer = 9
    Public Info_Punto1 As Integer = 10, Cornice2 As Integer = 11, Scala_Grafica2 As Integer = 12, Disegno_Punto_SU_Contorno As Integer = 14, SpostaPuntoEstratto As Integer = 15, Elimina_Punto_Estratto As Integer = 16, Info_Area As Integer = 18
    Public EliminaPixel As Integer = 19, ColoraPixel As Integer = 20, TestoPixel As Integer = 21, SelezionaPixel As Integer = 22
    Public CancellaSelezionePixel As Integer = 23, MostraColorePixel As Integer = 24
    ''' <summary>
    ''' Undo snapshots of LibrettoSplit.Estratto. SorryIndice is the current position and SorryCount
    ''' the list length, both kept by Salvaundo.
    ''' </summary>
    Public Sorry As New List(Of String)

    Public PuntoTot As Long
    Public LineaTot As Long
    Public CerchioTot As Long
    Public ArcoTot As Long
    Public TestoTot As Long
    Public RasterTot As Integer
    Public ColoreDefault As Color
    Public PuntiViciniSINO As Integer
    Public PFSINO As Integer
    Public PrimoPunto As Integer
    Public PuntoIndice As Integer
    Public PuntoIndice1 As Integer
    Public Disegno_Punto_Top As Integer = 100, Punto_Medio As Integer = 101
    Public Punto_Allineato As Integer = 102, Punto_Squadro As Integer = 103, Sposta_Raster2p As Integer = 104, Punto_Distanza As Integer = 105
    Public Punto_Elimina As Integer = 106, Punto_Rinomina As Integer = 107, Punto_Sposta As Integer = 108, Punto_Piede As Integer = 109
    Public ColoreForm1 As Color = Color.White
    Public Structure A_Punto
        Dim Nome As String
        Dim X1 As Double
        Dim Y1 As Double
        Dim Z1 As Double
        Dim Descrizione As String
        ''' <summary>
        ''' A point whose Codice is "KILL" is ignored when IncrementaNuovoNome checks for name
        ''' clashes.
        ''' </summary>
        Dim Codice As String
        Dim Layer As String
        Dim Congela As Integer
    End Structure
    Public Structure A_Linea
        Dim X1 As Double
        Dim Y1 As Double
        Dim Z1 As Double
        Dim X2 As Double
        Dim Y2 As Double
        Dim Z2 As Double
        Dim Codice As String
        Dim Layer As String
        Dim Congela As Integer
    End Structure
    Public Structure A_Cerchio
        Dim X1 As Double
        Dim Y1 As Double
        Dim Z1 As Double
        Dim Raggio As Double
        Dim Codice As String
        Dim Congela As Integer
    End Structure
    Public Structure A_Arco
        Dim X1 As Double
        Dim Y1 As Double
        Dim Z1 As Double
        Dim Raggio As Double
        Dim Inizio As Single
        Dim Sviluppo As Single
        Dim Codice As String
        Dim Congela As Integer
    End Structure
    Public Structure A_Testo
        Dim X1 As Double
        Dim Y1 As Double
        Dim Z1 As Double
        Dim Azimut As Single
        Dim Testo As String
        Dim Font As String
        Dim Codice As String
        Dim Congela As Integer
    End Structure
    ''' <summary>
    ''' Adds Configura.Incrementa to the numeric value of NuovoNomePunto and repeats while a live
    ''' point already has that name, trying at most PuntoTot times. Example: the name is "12", the
    ''' step is 1 and "13" is taken, so "13" clashes and "14" is kept. With PuntoTot = 0 the loop
    ''' never runs and the name stays unchanged. Val turns a non-numeric name into 0.
    ''' </summary>
    Public Sub IncrementaNuovoNome()
        Dim uu As Long
        Dim h As Integer
        For h = 0 To PuntoTot - 1
            ' ContinuaSiNo is reused here as a flag: 1 means the candidate name is free, -1 means
            ' it clashes.
            ContinuaSiNo = 1
            ' Str puts a leading space before positive numbers, and Trim removes it so names
            ' compare equal to stored ones.
            Configura.NuovoNomePunto = Trim(Str(Val(Configura.NuovoNomePunto) + Configura.Incrementa))
            For uu = 0 To PuntoTot - 1
                If Configura.NuovoNomePunto = Punto(uu).Nome And Not Punto(uu).Codice = "KILL" Then
                    ContinuaSiNo = -1
                    Exit For
                End If
            Next
            If ContinuaSiNo = 1 Then
                Exit For
            End If
        Next
        Form1.Label1.Text = "Disegna Punto" + vbCrLf + "Indica il Punto " + Str(Configura.NuovoNomePunto) + vbCrLf + Configura.NuovaDescrizione
    End Sub

    ''' <summary>
    ''' Writes the new point at slot PuntoTot, then advances the count. Congela keeps its default of
    ''' 0.
    ''' </summary>
    Public Sub AggiungiPunto(N As String, X1 As Double, Y1 As Double, z1 As Double, D As String, Codice As String, Layer As String)
        ' Grows the array by 10 once fewer than 10 spare slots remain. Example: with upper bound
        ' 10000, PuntoTot 9991 triggers a ReDim to 10010 before the write.
        If PuntoTot > UBound(Punto) - 10 Then
            ReDim Preserve Punto(UBound(Punto) + 10)
        End If
        Punto(PuntoTot).Nome = N
        Punto(PuntoTot).X1 = X1
        Punto(PuntoTot).Y1 = Y1
        Punto(PuntoTot).Z1 = z1
        Punto(PuntoTot).Descrizione = D
        Punto(PuntoTot).Codice = Codice
        Punto(PuntoTot).Layer = Layer
        PuntoTot = PuntoTot + 1
    End Sub

    Public Sub AggiungiLinea(X1 As Double, Y1 As Double, Z1 As Double, X2 As Double, Y2 As Double, Z2 As Double, D As String)
        ' Same 10-slot headroom rule as for points.
        If LineaTot > UBound(Linea) - 10 Then
            ReDim Preserve Linea(UBound(Linea) + 10)
        End If
        Linea(LineaTot).X1 = X1
        Linea(LineaTot).Y1 = Y1
        Linea(LineaTot).Z1 = Z1
        Linea(LineaTot).X2 = X2
        Linea(LineaTot).Y2 = Y2
        Linea(LineaTot).Z2 = Z2
        Linea(LineaTot).Codice = D
        LineaTot = LineaTot + 1
    End Sub
    ''' <summary>
    ''' Appends a raster entry at PNG(RasterTot) and advances the count.
    ''' </summary>
    Public Sub AggiungiRaster(PNGNome As String, XPNG As Double, YPNG As Double, SCalaPNG As Double, EMP As String)
        PNG(RasterTot).PNGNome = PNGNome
        PNG(RasterTot).YPNG = YPNG
        PNG(RasterTot).XPNG = XPNG
        PNG(RasterTot).ScalaPNG = SCalaPNG
        PNG(RasterTot).EMP = EMP
        RasterTot = RasterTot + 1
    End Sub


End Module
