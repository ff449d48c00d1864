/*
 * Drives Form2 the way a user would, with PerformClick on buttons and Clic on labels, in a home
 * folder that Prepara resets. Each test then checks the files on disk, ListBox1, the texts
 * collected in Messaggi and the log of started programs. Paths are built with forward slashes
 * except where the form's own backslash paths are compared.
 */
using System.IO;
using System.Linq;
using System.Windows.Forms;
using Xunit;
using static Banco;

public class Parte001
{
    /// <summary>
    /// Read on each access, so it follows OK_Geo.CartellaOK_Geo as the form sets it.
    /// </summary>
    static string Backup => OK_Geo.CartellaOK_Geo + "/risorse/DocfaBackup";

    static OK_DocfaBackup.Form2 Avvia(params string[] Backups)
    {
        string Casa = Prepara();
        // Each name becomes a backup holding only a copy of Docfa4/doc. These are made before
        // Form2 opens, so its list starts with them.
        foreach (string Nome in Backups)
            new Microsoft.VisualBasic.Devices.Computer().FileSystem.CopyDirectory(Path.Combine(Casa, "Docfa4", "doc"), Path.Combine(Casa, "OK_GEO", "risorse", "DocfaBackup", Nome, "doc"));
        var F = new OK_DocfaBackup.Form2();
        Mostra(F);
        return F;
    }

    [Fact]
    public void AvvioTrovaDocfaColDialogoEUltimoNomeRicordato()
    {
        // With no OK_GeoPlan.TXT, the form must ask for the Docfa folder, and the queued path
        // answers that dialog.
        string Casa = Prepara(false);
        FileScelti.Enqueue(Path.Combine(Casa, "Docfa4"));
        var F = new OK_DocfaBackup.Form2();
        Mostra(F);
        Assert.Equal(Path.Combine(Casa, "Docfa4"), File.ReadAllText(OK_Geo.CartellaOK_Geo + "/OK_GeoPlan.TXT"));
        Assert.Equal("Cartella Docfa : " + Path.Combine(Casa, "Docfa4"), F.Label5.Text);
        // The name typed before closing shows up in the next Form2, so it is saved on closing and
        // read back on loading.
        F.TextBox1.Text = "Prima";
        F.Close();
        F = new OK_DocfaBackup.Form2();
        Mostra(F);
        Assert.Equal("Prima", F.TextBox1.Text);
        F.Dispose();
    }

    [Fact]
    public void EseguiBackupColNomeDatoDaFaccioIo()
    {
        var F = Avvia();
        F.Button1.PerformClick();
        // An empty name gives only the warning and creates no folder.
        Assert.Equal(new[] { "Indicare il Nome da dare al Backup!!!" }, Messaggi);
        Assert.Empty(Directory.GetDirectories(Backup));
        F.ToolStripButton15.PerformClick();
        // ToolStripButton15 fills in a generated name made of a four-digit group, four two-digit
        // groups and a five-digit group, joined by underscores.
        Assert.Matches(@"^\d{4}_\d\d_\d\d_\d\d_\d\d_\d{5}", F.TextBox1.Text);
        F.Button1.PerformClick();
        Assert.Equal(File.ReadAllText(Module1.CartellaDocfa + "/NCUSTO.DAT"), File.ReadAllText(Backup + "/" + F.TextBox1.Text + "/NCUSTO.DAT"));
        Assert.True(File.Exists(Backup + "/" + F.TextBox1.Text + "/doc/PR0002.DAT"));
        Assert.Equal(new[] { F.TextBox1.Text }, F.ListBox1.Items.Cast<string>());
        Assert.Equal("Fatto!", Messaggi.Last());
        F.Dispose();
    }

    [Fact]
    public void SceltaNellaListaEApriCartella()
    {
        var F = Avvia("B1");
        // Selecting a row copies its name into TextBox1 and enables restore (Button2) and export
        // (Button5).
        F.ListBox1.SelectedIndex = 0;
        Assert.Equal("B1", F.TextBox1.Text);
        Assert.True(F.Button2.Enabled && F.Button5.Enabled);
        Clic(F.Label2);
        // The backslash path is checked as the form builds it.
        Assert.Contains("xdg-open " + OK_Geo.CartellaOK_Geo + @"\risorse\DocfaBackup\B1", ProgrammiAvviati());
        F.Dispose();
    }

    [Fact]
    public void RipristinaBackupInDocfa()
    {
        var F = Avvia("B1");
        File.Delete(Module1.CartellaDocfa + "/doc/PR0001.DAT");
        F.TextBox1.Text = "B1";
        // Answering Yes to the confirmation lets the restore go ahead; afterwards Docfa is started
        // with its PGM folder in the logged line.
        RispostaMessaggio = DialogResult.Yes;
        F.Button2.PerformClick();
        Assert.True(File.Exists(Module1.CartellaDocfa + "/doc/PR0001.DAT"));
        Assert.Contains("docfa40.exe  (" + Module1.CartellaDocfa + "/PGM)", ProgrammiAvviati());
        F.Dispose();
    }

    [Fact]
    public void EsportaEImportaCartella()
    {
        var F = Avvia("B1");
        // Fuori lies beside Docfa4 in home, and Prepara does not delete it, so the test removes it
        // at the end.
        string Fuori = Path.Combine(Path.GetDirectoryName(Module1.CartellaDocfa), "Fuori");
        F.TextBox1.Text = "B1";
        FileScelti.Enqueue(Fuori);
        F.Button5.PerformClick();
        Assert.True(File.Exists(Fuori + "/B1/doc/PR0001.DAT"));
        // The rename shows that the import takes the backup's name from the chosen folder, not
        // from TextBox1.
        Directory.Move(Fuori + "/B1", Fuori + "/Portato");
        FileScelti.Enqueue(Fuori + "/Portato");
        F.Button6.PerformClick();
        Assert.True(File.Exists(Backup + "/Portato/doc/PR0001.DAT"));
        Assert.Contains("Portato", F.ListBox1.Items.Cast<string>());
        Directory.Delete(Fuori, true);
        F.Dispose();
    }

    [Fact]
    public void EsportaEImportaZIP()
    {
        var F = Avvia("B1");
        string Fuori = Path.GetDirectoryName(Module1.CartellaDocfa);
        F.TextBox1.Text = "B1";
        FileScelti.Enqueue(Fuori);
        F.Button10.PerformClick();
        Assert.True(File.Exists(Fuori + "/B1.ZIP"));
        // The backup is deleted before the import, so a B1 folder found afterwards must have come
        // from the ZIP.
        Directory.Delete(Backup + "/B1", true);
        FileScelti.Enqueue(Fuori + "/B1.ZIP");
        F.Button11.PerformClick();
        Assert.True(File.Exists(Backup + "/B1/doc/PR0001.DAT"));
        File.Delete(Fuori + "/B1.ZIP");
        F.Dispose();
    }

    [Fact]
    public void EliminaBackup()
    {
        var F = Avvia("B1", "B2");
        F.TextBox1.Text = "B1";
        F.Button9.PerformClick();
        Assert.False(Directory.Exists(Backup + "/B1"));
        Assert.Equal(new[] { "B2" }, F.ListBox1.Items.Cast<string>());
        F.Dispose();
    }

    [Fact]
    public void VuotaDocfaEAttivaDocfa()
    {
        var F = Avvia();
        F.Button7.PerformClick();
        // Vuota Docfa empties doc, removes NCUSTO.DAT and starts Docfa.
        Assert.Empty(Directory.GetFileSystemEntries(Module1.CartellaDocfa + "/doc"));
        Assert.False(File.Exists(Module1.CartellaDocfa + "/NCUSTO.DAT"));
        Assert.Contains("docfa40.exe", ProgrammiAvviati());
        // Deleting the log leaves only what ToolStripButton4 starts to be checked next.
        File.Delete(System.Environment.GetEnvironmentVariable("OK_GEO_LOG"));
        F.ToolStripButton4.PerformClick();
        Assert.Contains("docfa40.exe  (" + Module1.CartellaDocfa + "/PGM)", ProgrammiAvviati());
        F.Dispose();
    }

    [Fact]
    public void AltriModuliFotoDeskETornaAOK_GeoMappa()
    {
        var F = Avvia();
        F.ToolStripButton3.PerformClick();
        Assert.Equal(new[] { "Il modulo OK_GeoPlanimetrie.EXE non è installato!" }, Messaggi);
        F.ToolStripButton2.PerformClick();
        // The photo button leaves exactly one Foto_*.PNG in temp.
        Assert.Single(Directory.GetFiles(OK_Geo.CartellaOK_Geo + "/temp", "Foto_*.PNG"));
        F.ToolStripButton5.PerformClick();
        string Desk = System.Environment.GetFolderPath(System.Environment.SpecialFolder.DesktopDirectory);
        Assert.Contains("Exec=mono ", File.ReadAllText(Directory.GetFiles(Desk, "*.desktop").Single()));
        F.TextBox1.Text = "Ultimo";
        // ToolStripButton1 writes TextBox1 into Ultimo.TXT and disposes the form, so this test
        // does not call Dispose.
        F.ToolStripButton1.PerformClick();
        Assert.Equal("Ultimo", File.ReadAllText(Backup + "/Ultimo.TXT"));
        Assert.True(F.IsDisposed);
    }
}
