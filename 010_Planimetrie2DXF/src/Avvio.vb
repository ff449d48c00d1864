''' <summary>
''' The start of Planimetrie2DXF (the FusioneDXF.exe that OK_GeoVisualizza's "Esporta DXF" runs):
''' the DXF to write comes from the command line, the list of sheets (Module1.MappeTXT) from the
''' clipboard, where OK_GeoVisualizza puts it (or, when the clipboard cannot give it, as under
''' Mono while the caller waits, from risorse\MAPPE.TXT), and the map outline setting (VisualizzaContorno)
''' from OK_GeoVisualizza's _CONTORNOMAPPASINO in risorse\GeoVisualizza1.TXT (1 when it is not
''' there, as OK_GeoVisualizza starts). FusioneDXF then writes the DXF while it loads.
''' </summary>
Public Module Avvio
    Public NomeFilePNG As String
    Public NomeDelFileFusione As String
    Public VisualizzaContorno As Integer = 1

    <STAThread>
    Public Sub Main()
        NomeFilePNG = Replace(Command(), """", "")
        If Clipboard.ContainsText() Then Module1.MappeTXT = Clipboard.GetText()
        CreaCartellaOK_Geo()
        If InStr(Module1.MappeTXT, "|INQUADRAMENTO|") = 0 And Dir(CartellaOK_Geo & "\risorse\MAPPE.TXT") <> "" Then
            Module1.MappeTXT = My.Computer.FileSystem.ReadAllText(CartellaOK_Geo & "\risorse\MAPPE.TXT")
        End If
        If Dir(CartellaOK_Geo & "\risorse\GeoVisualizza1.TXT") <> "" Then
            For Each Riga As String In Split(My.Computer.FileSystem.ReadAllText(CartellaOK_Geo & "\risorse\GeoVisualizza1.TXT"), vbCrLf)
                If Riga.EndsWith("_CONTORNOMAPPASINO") Then VisualizzaContorno = Val(Riga)
            Next
        End If
        Application.Run(New FusioneDXF)
    End Sub
End Module
