/*
 * Prepares each test run. Prepara deletes OK_GEO, Docfa4 and Desktop from the home folder, then
 * copies stubs/docfa/Docfa4 back into it. It writes that path into OK_GeoPlan.TXT unless told not
 * to, puts stubs/bin first on PATH and points OK_GEO_LOG at programmi.log. A timer, started once
 * per thread, checks the open forms every 100 ms. Message boxes have their text recorded and are
 * closed with RispostaMessaggio. File and folder dialogs take the next path from FileScelti, and
 * any other modal form is noted by title and cancelled. The state is static, so tests must run one
 * at a time.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

/// <summary>The test bench of 001 (as tests/OK_Geo.Tests/Banco.vb): a fresh OK_GEO in HOME with
/// the Docfa stand-in copied to HOME/Docfa4 and named in OK_GeoPlan.TXT, the stand-ins of
/// stubs/bin on PATH, and a timer that notes and closes each MsgBox and answers the folder and
/// file dialogs from FileScelti (an empty queue cancels them).</summary>
static class Banco
{
    /// <summary>
    /// Shared with the tests through using static; Prepara clears all three, so each test starts
    /// with no messages, no queued paths and OK as the answer.
    /// </summary>
    public static List<string> Messaggi = new List<string>();
    public static Queue<string> FileScelti = new Queue<string>();
    public static DialogResult RispostaMessaggio = DialogResult.OK;
    /// <summary>
    /// One reference per thread, because a Windows Forms timer ticks only through the message loop
    /// of the thread that created it.
    /// </summary>
    [ThreadStatic] static Timer Chiudi;
    const BindingFlags Privato = BindingFlags.NonPublic | BindingFlags.Instance;

    public static string Radice()
    {
        string Cartella = AppDomain.CurrentDomain.BaseDirectory;
        // Walks up one parent at a time until OK_Geo.sln appears. TrimEnd drops a trailing slash,
        // so ".../bin/Debug/" goes to ".../bin" and not to ".../bin/Debug".
        while (!File.Exists(Path.Combine(Cartella, "OK_Geo.sln")))
            Cartella = Path.GetDirectoryName(Cartella.TrimEnd('/'));
        return Cartella;
    }

    public static string Prepara(bool ConOK_GeoPlan = true)
    {
        string Casa = Environment.GetFolderPath(Environment.SpecialFolder.Personal);
        // Refuses to go on unless home is under the temp folder, because the next lines delete
        // folders inside it.
        Assert.StartsWith(Path.GetTempPath().TrimEnd('/'), Casa);
        Directory.SetCurrentDirectory(Casa); // a job's ChDir may have left it in a Docfa4 deleted below
        foreach (string Cartella in new[] { "OK_GEO", "Docfa4", "Desktop" })
            if (Directory.Exists(Path.Combine(Casa, Cartella))) Directory.Delete(Path.Combine(Casa, Cartella), true);
        Environment.SetEnvironmentVariable("OK_GEO_LOG", Path.Combine(Casa, "programmi.log"));
        File.Delete(Path.Combine(Casa, "programmi.log"));
        string Bin = Path.Combine(Radice(), "stubs", "bin");
        // The check keeps PATH from growing on every Prepara call; the colon is the Unix
        // separator.
        if (!Environment.GetEnvironmentVariable("PATH").Contains(Bin))
            Environment.SetEnvironmentVariable("PATH", Bin + ":" + Environment.GetEnvironmentVariable("PATH"));
        Messaggi.Clear();
        FileScelti.Clear();
        RispostaMessaggio = DialogResult.OK;
        Directory.CreateDirectory(Path.Combine(Casa, "OK_GEO"));
        new Microsoft.VisualBasic.Devices.Computer().FileSystem.CopyDirectory(Path.Combine(Radice(), "stubs", "docfa", "Docfa4"), Path.Combine(Casa, "Docfa4"));
        if (ConOK_GeoPlan) File.WriteAllText(Path.Combine(Casa, "OK_GEO", "OK_GeoPlan.TXT"), Path.Combine(Casa, "Docfa4"));
        // Later calls on the same thread reuse the running timer.
        if (Chiudi == null)
        {
            Chiudi = new Timer { Interval = 100 };
            Chiudi.Tick += ChiudiFinestre;
            Chiudi.Start();
        }
        return Casa;
    }

    public static void Mostra(Form Finestra)
    {
        Finestra.Show();
        Attendi(200);
    }

    public static void Attendi(int Millisecondi)
    {
        DateTime Fine = DateTime.Now.AddMilliseconds(Millisecondi);
        // Sleeps in 10 ms steps and pumps messages in between, so Load handlers, timer ticks and
        // modal dialogs keep running while the test waits.
        while (DateTime.Now < Fine)
        {
            Application.DoEvents();
            System.Threading.Thread.Sleep(10);
        }
    }

    /// <summary>Clicks a Label (or any control), as the user does.</summary>
    public static void Clic(Control Controllo) => Controllo.GetType().GetMethod("OnClick", Privato).Invoke(Controllo, new object[] { EventArgs.Empty });

    /// <summary>What the stand-in programs were started with, a line each.</summary>
    public static string ProgrammiAvviati()
    {
        string Registro = Environment.GetEnvironmentVariable("OK_GEO_LOG");
        // Waits up to 20 × 100 ms = 2 s for the log to appear and returns an empty string if it
        // still does not exist.
        for (int Attesa = 0; Attesa < 20 && !File.Exists(Registro); Attesa++) System.Threading.Thread.Sleep(100);
        return File.Exists(Registro) ? File.ReadAllText(Registro) : "";
    }

    static void ChiudiFinestre(object sender, EventArgs e)
    {
        // Works on a copy, because closing a form changes Application.OpenForms while the loop is
        // running.
        foreach (Form Finestra in Application.OpenForms.Cast<Form>().ToList())
        {
            // For forms without the private owner field, the result is null, so the file and
            // folder branches below are skipped for them.
            object Dialogo = Finestra.GetType().GetField("owner", Privato)?.GetValue(Finestra);
            if (Finestra.GetType().FullName.Contains("MessageBox"))
            {
                Messaggi.Add((string)Finestra.GetType().GetField("msgbox_text", Privato).GetValue(Finestra));
                Finestra.DialogResult = RispostaMessaggio;
                Finestra.Close();
            }
            else if (Finestra.Modal && Dialogo is FileDialog && FileScelti.Count > 0)
            {
                ((ComboBox)typeof(FileDialog).GetField("fileNameComboBox", Privato).GetValue(Dialogo)).Text = FileScelti.Dequeue();
                // Runs the handler of the Open/Save button, so the dialog accepts the name just
                // typed and closes as if the user had clicked it.
                typeof(FileDialog).GetMethod("OnClickOpenSaveButton", Privato).Invoke(Dialogo, new object[] { null, EventArgs.Empty });
            }
            else if (Finestra.Modal && Dialogo is FolderBrowserDialog && FileScelti.Count > 0)
            {
                typeof(FolderBrowserDialog).GetField("selectedPath", Privato).SetValue(Dialogo, FileScelti.Dequeue());
                Finestra.DialogResult = DialogResult.OK;
                Finestra.Close();
            }
            else if (Finestra.Modal)
            {
                // This also catches a file or folder dialog when FileScelti is empty, so an empty
                // queue cancels it and records its title.
                Messaggi.Add(Finestra.Text);
                Finestra.DialogResult = DialogResult.Cancel;
                Finestra.Close();
            }
        }
    }
}
