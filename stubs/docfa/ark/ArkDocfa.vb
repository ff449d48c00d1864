''' <summary>
''' Stand-in for ark_XX.exe, the Agenzia delle Entrate's self-extracting provincial Docfa archive.
''' The web stand-in (stubs/web/archivisw.py) serves this program with a ZIP appended to it (as
''' self-extracting archives are made); run, it extracts that ZIP (XX\XX-TAR.DAT, ...) into its
''' own folder, replacing what is there.
''' </summary>
Module ArkDocfa
    Sub Main()
        Dim Io As String = System.Reflection.Assembly.GetEntryAssembly().Location
        Using Archivio = System.IO.Compression.ZipFile.OpenRead(Io)
            For Each Voce In Archivio.Entries
                Dim Destinazione As String = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(Io), Voce.FullName)
                System.IO.Directory.CreateDirectory(System.IO.Path.GetDirectoryName(Destinazione))
                If Voce.Name <> "" Then Voce.ExtractToFile(Destinazione, True)
            Next
        End Using
    End Sub
End Module
