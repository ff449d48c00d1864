''' <summary>
''' Drives OK_ArchiviDocfa's main form through its Docfa archive tasks. Each test calls Avvia, which
''' prepares a home with a fresh Docfa4 tree, writes that tree's path into OK_GeoPlan.TXT and starts
''' the web service before the form exists, so the form's startup reads them all. Tests then click
''' buttons, or call protected handlers by reflection. They check the files written under the OK_GEO
''' and Docfa folders, the clipboard, and the messages and program starts that the bench helpers
''' record.
''' </summary>
Public Class Parte002
    ''' <summary>A fresh OK_GEO with the Docfa stand-in copied to HOME/Docfa4 and named in
    ''' OK_GeoPlan.TXT, the web stand-in, and OK_ArchiviDocfa's form shown.</summary>
    Private Function Avvia(Optional PrimaDiAprire As Action(Of String) = Nothing) As OK_ArchiviDocfa.Form1
        Dim Casa As String = Prepara(False)
        AvviaServizioWeb()
        ' The old tree is removed first so the copy holds only the shipped files and is not merged
        ' with what an earlier test left behind.
        If Directory.Exists(Path.Combine(Casa, "Docfa4")) Then Directory.Delete(Path.Combine(Casa, "Docfa4"), True)
        My.Computer.FileSystem.CopyDirectory(Path.Combine(Radice(), "stubs", "docfa", "Docfa4"), Path.Combine(Casa, "Docfa4"))
        File.WriteAllText(Path.Combine(Casa, "OK_GEO", "OK_GeoPlan.TXT"), Path.Combine(Casa, "Docfa4"))
        ' The hook runs before the form is created, so anything it puts in the OK_GEO folder is
        ' already there when the form loads.
        If PrimaDiAprire IsNot Nothing Then PrimaDiAprire(Path.Combine(Casa, "OK_GEO"))
        Dim F As New OK_ArchiviDocfa.Form1
        Mostra(F)
        Return F
    End Function

    <Fact>
    Public Sub AvvioProvinceEIstantaneaDellaProvinciaInstallata()
        ' An AG folder in TempDocfa is what the form lists in ListBox1 as an already downloaded
        ' province.
        Dim F = Avvia(Sub(OKGeo) Directory.CreateDirectory(Path.Combine(OKGeo, "TempDocfa", "AG")))
        Assert.Equal({"AG,AGRIGENTO", "MI,MILANO", "PV,PAVIA", "RM,ROMA"}, F.ListBox2.Items.Cast(Of String).ToArray())
        Assert.Equal("RM,ROMA", F.ListBox2.SelectedItem)
        Assert.Equal("Scarica : RM,ROMA", F.Button1.Text)
        Assert.Equal({"AG"}, F.ListBox1.Items.Cast(Of String).ToArray())
        ' The selected "RM,ROMA" is stored as the snapshot folder RM-ROMA, with the comma turned
        ' into a dash, which is also the entry ListBox3 shows.
        Dim Istantanea As String = OK_ArchiviDocfa.OK_Geo.CartellaOK_Geo & "/BackDocfa/RM-ROMA"
        ' The snapshot made at startup holds the installed tariffs byte for byte, along with the
        ' CLASSA and index files.
        Assert.Equal(File.ReadAllText(OK_ArchiviDocfa.CartellaDocfa & "/TARIFFE.DAT"), File.ReadAllText(Istantanea & "/TARIFFE.DAT"))
        Assert.True(File.Exists(Istantanea & "/CLASSA/A02.DAT") And File.Exists(Istantanea & "/SEZIONI.IDX"))
        Assert.Equal({"RM-ROMA"}, F.ListBox3.Items.Cast(Of String).ToArray())
        F.Dispose()
    End Sub

    <Fact>
    Public Sub ScaricaProvinciaEAvviaDocfa()
        Dim F = Avvia()
        ' Button1 downloads the selected province, RM, into TempDocfa/RM and puts the archive path
        ' on the clipboard. Because CheckBox1 is left on, it also starts Docfa.
        F.Button1.PerformClick()
        Dim Archivio As String = OK_ArchiviDocfa.OK_Geo.CartellaOK_Geo & "/TempDocfa/RM/RM-TAR.DAT"
        Assert.StartsWith("RM-TAR", File.ReadAllText(Archivio))
        Assert.Equal({"RM"}, F.ListBox1.Items.Cast(Of String).ToArray())
        ' The clipboard path uses backslashes after the OK_GEO folder, unlike the slash path used
        ' above to read the file.
        Assert.Equal(OK_ArchiviDocfa.OK_Geo.CartellaOK_Geo & "\TempDocfa\RM\RM-TAR.DAT", Clipboard.GetText())
        Assert.Contains("copiato " & OK_ArchiviDocfa.OK_Geo.CartellaOK_Geo & "\TempDocfa\RM\RM-TAR.DAT", Messaggi)
        Assert.Contains("docfa40.exe", ProgrammiAvviati())
        F.Dispose()
    End Sub

    <Fact>
    Public Sub DoppioClicScaricaSenzaDocfaEProvinciaMancante()
        Dim F = Avvia()
        ' With CheckBox1 off, no download may start docfa40.exe, as the last check of this test
        ' confirms.
        F.CheckBox1.Checked = False
        F.ListBox2.SelectedItem = "AG,AGRIGENTO"
        ' OnDoubleClick is protected, so reflection calls it. The double-click downloads the
        ' selected AG without any message.
        F.ListBox2.GetType().GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(F.ListBox2, {EventArgs.Empty})
        Assert.True(File.Exists(OK_ArchiviDocfa.OK_Geo.CartellaOK_Geo & "/TempDocfa/AG/AG-TAR.DAT"))
        Assert.Empty(Messaggi)
        F.ListBox2.SelectedItem = "MI,MILANO"
        ' MI is the missing province of the test's name: its download reports failure and starts
        ' nothing.
        F.Button1.PerformClick()
        Assert.Equal({"Download non riuscito!"}, Messaggi)
        Assert.Equal("", ProgrammiAvviati())
        F.Dispose()
    End Sub

    <Fact>
    Public Sub CopiaIndirizzoArchivioScaricato()
        ' The folder is created in lower case, yet the button caption and the clipboard path show
        ' AG, so the name is upper-cased on the way.
        Dim F = Avvia(Sub(OKGeo) Directory.CreateDirectory(Path.Combine(OKGeo, "TempDocfa", "ag")))
        F.CheckBox1.Checked = False
        ' Selecting the entry in ListBox1 writes that province into Button2's caption.
        F.ListBox1.SelectedIndex = 0
        Assert.Equal("Copiare indirizzo AG", F.Button2.Text)
        F.Button2.PerformClick()
        Assert.Equal(OK_ArchiviDocfa.OK_Geo.CartellaOK_Geo & "\TempDocfa\AG\AG-TAR.DAT", Clipboard.GetText())
        Assert.Equal({"copiato " & Clipboard.GetText()}, Messaggi)
        F.Dispose()
    End Sub

    <Fact>
    Public Sub ReimpostaProvinciaRecente()
        Dim F = Avvia(Sub(OKGeo)
                          Directory.CreateDirectory(Path.Combine(OKGeo, "BackDocfa", "AG-AGRIGENTO", "CLASSA"))
                          File.WriteAllText(Path.Combine(OKGeo, "BackDocfa", "AG-AGRIGENTO", "TARIFFE.DAT"), "A089 TARIFFE AG")
                          File.WriteAllText(Path.Combine(OKGeo, "BackDocfa", "AG-AGRIGENTO", "CLASSA", "A03.DAT"), "CLASSAMENTO AG")
                      End Sub)
        ' Button3 copies the chosen BackDocfa snapshot over the Docfa folder, subfolders such as
        ' CLASSA included. It then starts Docfa and closes the form.
        F.ListBox3.SelectedItem = "AG-AGRIGENTO"
        F.Button3.PerformClick()
        Assert.Equal("A089 TARIFFE AG", File.ReadAllText(OK_ArchiviDocfa.CartellaDocfa & "/TARIFFE.DAT"))
        Assert.True(File.Exists(OK_ArchiviDocfa.CartellaDocfa & "/CLASSA/A03.DAT"))
        Assert.Contains("docfa40.exe", ProgrammiAvviati())
        Assert.True(F.IsDisposed)
    End Sub

    <Fact>
    Public Sub VerificaAggiornamentiApreLaPaginaDegliArchivi()
        Dim F = Avvia()
        ' Button4 opens the archives search page for docfa4004 with xdg-open, under the address
        ' held in OK_GEO_WEB.
        F.Button4.PerformClick()
        Assert.Contains("xdg-open " & Environment.GetEnvironmentVariable("OK_GEO_WEB") & "/servizi/ArchiviSW/ricerca.php?sw=docfa4004", ProgrammiAvviati())
        F.Dispose()
    End Sub

    <Fact>
    Public Sub CartellaDownloadAvviaDocfaOmniaDocfaEFoto()
        Dim F = Avvia()
        ' Label2 has no PerformClick, so its protected OnClick is invoked. It opens TempDocfa, and
        ' the recorded entry ends right after the folder name.
        F.Label2.GetType().GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(F.Label2, {EventArgs.Empty})
        F.ToolStripButton3.PerformClick()
        Assert.Contains("xdg-open " & OK_ArchiviDocfa.OK_Geo.CartellaOK_Geo & "\TempDocfa" & vbLf, ProgrammiAvviati())
        ' ToolStripButton3 starts docfa40.exe, and the Docfa PGM folder is recorded in brackets
        ' beside it.
        Assert.Contains("docfa40.exe  (" & OK_ArchiviDocfa.CartellaDocfa & "/PGM)", ProgrammiAvviati())
        F.ToolStripButton2.PerformClick()
        ' ToolStripButton2 saves exactly one Foto_*.PNG in OK_GEO/temp. ToolStripButton4 then
        ' reports the missing module and closes the form.
        Assert.Single(Directory.GetFiles(OK_ArchiviDocfa.OK_Geo.CartellaOK_Geo & "/temp", "Foto_*.PNG"))
        F.ToolStripButton4.PerformClick()
        Assert.Equal({"Il modulo OK_GeoPlanimetrie non è installato!"}, Messaggi)
        Assert.True(F.IsDisposed)
    End Sub
End Class
