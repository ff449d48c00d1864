''' <summary>
''' The Docfa side of the suite (called Module1 by its callers), and MappeTXT: the list of
''' geo-referenced sheets that Planimetrie2DXF merges into one DXF, a CRLF-ended row each,
''' "6|INQUADRAMENTO|top Y|left X|pixel size|PNG path|" (as OK_GeoVisualizza hands it over).
''' </summary>
Public Module Module1
    Public MappeTXT As String
    ' The Docfa install folder (NCUSTO.DAT, doc\, PGM\docfa40.exe, the provincial tables), kept in
    ' CartellaOK_Geo\OK_GeoPlan.TXT.
    Public CartellaDocfa As String

    ''' <summary>"Aggiungimi al Desk": a link on the desktop (a freedesktop .desktop file named for
    ''' the program) that starts this program with mono.</summary>
    Public Sub Collegamentodesk()
        Dim Desk As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.DesktopDirectory)
        System.IO.Directory.CreateDirectory(Desk)
        System.IO.File.WriteAllText(System.IO.Path.Combine(Desk, System.Windows.Forms.Application.ProductName & ".desktop"), "[Desktop Entry]" & vbLf & "Type=Application" & vbLf & "Name=" & System.Windows.Forms.Application.ProductName & vbLf & "Exec=mono """ & System.Windows.Forms.Application.ExecutablePath & """" & vbLf)
    End Sub
End Module
