''' <summary>
''' Stand-in for the Windows Script Host object "WScript.Shell" (COM), which Mono cannot create:
''' only what OK_ESTRATTI calls, CreateShortcut(path) with TargetPath and Save. Save writes the
''' shortcut as a freedesktop launcher (a .desktop file, beside the .lnk name it was given) that
''' starts TargetPath with mono.
''' </summary>
Public Class WScriptShell
    Public Function CreateShortcut(Percorso As String) As Collegamento
        Return New Collegamento With {.Percorso = Percorso}
    End Function

    Public Class Collegamento
        Public Percorso As String
        Public TargetPath As String

        Public Sub Save()
            Dim Nome As String = System.IO.Path.GetFileNameWithoutExtension(Percorso)
            System.IO.Directory.CreateDirectory(System.IO.Path.GetDirectoryName(Percorso)) ' a Windows desktop always exists
            System.IO.File.WriteAllText(System.IO.Path.ChangeExtension(Percorso, "desktop"),
                "[Desktop Entry]" & vbLf & "Type=Application" & vbLf & "Name=" & Nome & vbLf &
                "Exec=mono """ & TargetPath & """" & vbLf & "Path=" & System.IO.Path.GetDirectoryName(TargetPath) & vbLf)
        End Sub
    End Class
End Class
