''' <summary>
''' The analysis of a scanned map extract (005 Estratti2DXF, 011 OK_GeoVisualizza): the picture,
''' its grid marks, scale and top-left corner (INORD north, IEST east, ScalaMappa metres per
''' pixel), and the words of its cartouche. NomeFilePNG is the file the programs work on (005: the
''' PDF of the extract; 010: the path whose DXF is written).
''' </summary>
Public Module DecoMappa
    Public NomeFilePNG As String
    Public Immagine As System.Drawing.Bitmap
    Public ImmagineTot As System.Drawing.Bitmap
    Public ImmagineComune As System.Drawing.Bitmap
    Public ImmagineFOGLIO As System.Drawing.Bitmap
    Public ParolaData As String
    Public ParolaComune As String
    Public ParolaFoglio As String
    Public EMP As String
    Public MosaicatoSiNo As Integer
    Public NuparX As Integer
    Public NuparY As Integer
    Public INORD As Double
    Public IEST As Double
    Public ScalaMappa As Double
    ' 1 = every word read from the cartouche is shown to the user to confirm or correct.
    Public VerificaCarattere As Integer
End Module
