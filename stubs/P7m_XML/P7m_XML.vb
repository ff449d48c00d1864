''' <summary>
''' Stand-in for P7m_XML.exe, the helper that OK_GeoArchivio copies into its P7M folder and starts
''' there with no arguments: every signed file *.p7m of the folder where it lies gets its content
''' (the visura XML) written beside it, "x.xml.p7m" or "x.p7m" giving "x.xml". It hands the work on
''' to Debian's openssl (cms -verify -noverify, DER).
''' </summary>
Module P7m_XML
    Function Main() As Integer
        ' Its own folder, also when it was started by a path written with "\".
        Dim Cartella As String = IO.Path.GetDirectoryName(Reflection.Assembly.GetEntryAssembly().Location.Replace("\", "/"))
        For Each Firmato As String In IO.Directory.GetFiles(Cartella)
            If Not Firmato.ToUpper().EndsWith(".P7M") Then Continue For
            Dim Contenuto As String = Firmato.Substring(0, Firmato.Length - 4)
            If Not Contenuto.ToUpper().EndsWith(".XML") Then Contenuto &= ".xml"
            Dim Avvio As New ProcessStartInfo("openssl", "cms -verify -noverify -inform DER -in """ & Firmato & """ -out """ & Contenuto & """") With {.UseShellExecute = False}
            Using Openssl As Process = Process.Start(Avvio)
                Openssl.WaitForExit()
            End Using
        Next
        Return 0
    End Function
End Module
