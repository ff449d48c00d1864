/*
 * Manages named Docfa backups, each a subfolder of OK_Geo.CartellaOK_Geo\risorse\DocfaBackup,
 * alongside the Docfa installation folder held in Module1.CartellaDocfa. Load resolves the Docfa
 * folder, calls AggiornaCartelle and restores the last backup name from Ultimo.TXT. TextBox1
 * carries the backup name that nearly every handler acts on; choosing an entry in ListBox1 fills
 * it. The buttons and the right-hand toolbar copy, zip, unzip or delete backups, or restore one
 * into the Docfa folder and then launch PGM\docfa40.exe. ToolStripButton1 and form closing write
 * TextBox1 back to Ultimo.TXT, so the next Load picks the name up again.
 */
using Microsoft.VisualBasic;
using static Microsoft.VisualBasic.Conversion;
using static Microsoft.VisualBasic.FileSystem;
using System.Runtime.CompilerServices;
using System;
using Microsoft.VisualBasic.CompilerServices;
using System.Data;
using System.Diagnostics;
using System.Windows.Forms;

namespace OK_DocfaBackup
{
    public partial class Form2 : System.Windows.Forms.Form
    {
        /// <summary>
        /// Form-level events are hooked here. Control events are hooked by the designer's property
        /// setters when InitializeComponent assigns each control.
        /// </summary>
        public Form2()
        {
            Load += Form2_Load;
            HelpButtonClicked += Form2_HelpButtonClicked;
            Closing += Form2_Closing;
            InitializeComponent();
        }

        /// <summary>
        /// Order matters here. The OK_Geo folder must exist before any path is built from it, and
        /// CaricaCartellaDefaultDocfa must set Module1.CartellaDocfa before Label5 and WebBrowser1
        /// read it.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.NoOptimization)]
        private void Form2_Load(object sender, EventArgs e)
        {
            OK_Geo.CreaCartellaOK_Geo();
            TEMPOSCADUTO.TempoScadutoNew();
            CaricaCartellaDefaultDocfa();
            AggiornaCartelle();
            // Label2.Text holds the backup root path. ListBox1_SelectedIndexChanged later reads it
            // back to build the folder path it shows.
            Label2.Text = OK_Geo.CartellaOK_Geo + @"\risorse\DocfaBackup";
            var ToolTip1 = new System.Windows.Forms.ToolTip();
            ToolTip1.AutoPopDelay = 5000;
            ToolTip1.InitialDelay = 1000;
            ToolTip1.ReshowDelay = 500;
            // Force the ToolTip text to be displayed whether or not the form is active.
            ToolTip1.ShowAlways = true;

            // Set up the ToolTip text for the Button.
            ToolTip1.SetToolTip(Button1, "Esegue il Backup nella cartella indicata");
            Label5.Text = "Cartella Docfa : " + Module1.CartellaDocfa;
            WebBrowser1.Navigate(Module1.CartellaDocfa);

            // Dir returns an empty string when no file matches. So the saved name is loaded only
            // if Ultimo.TXT exists, and its whole content becomes the current backup name.
            if (FileSystem.Dir(OK_Geo.CartellaOK_Geo + @"\risorse\DocfaBackup\Ultimo.TXT", FileAttribute.Normal) != "")
                TextBox1.Text = OK_DocfaBackup.My.MyProject.Computer.FileSystem.ReadAllText(OK_Geo.CartellaOK_Geo + @"\risorse\DocfaBackup\Ultimo.TXT");
        }

        /// <summary>
        /// Copies the chosen entry into TextBox1, enables restore (Button2) and folder export
        /// (Button5), and shows the backup folder in WebBrowser1. For example, entry "B1" navigates
        /// to the Label2 root plus "\B1".
        /// </summary>
        private void ListBox1_SelectedIndexChanged(object sender, EventArgs e)
        {
            TextBox1.Text = Conversions.ToString(ListBox1.Items[ListBox1.SelectedIndex]);
            Button2.Enabled = true;
            Button5.Enabled = true;
            WebBrowser1.Navigate(Label2.Text + @"\" + ListBox1.Items[ListBox1.SelectedIndex]);
        }

        /// <summary>
        /// Exports the current backup as a folder copy, creating sCartella\&lt;name&gt; so the
        /// backup keeps its own folder at the destination.
        /// </summary>
        private void Button5_Click(object sender, EventArgs e)
        {
            if (Operators.CompareString(TextBox1.Text, "", false) == 0)
            {
                Interaction.MsgBox("Selezionare un Backup!!!", MsgBoxStyle.OkOnly);
            }
            else
            {
                // The wait label is shown and Refresh forces a repaint at once. Without it, the
                // label would not appear while the copy blocks the UI thread.
                Label3.Visible = true;
                this.Refresh();
                FolderBrowserDialog1.Description = "Seleziona la cartella di Esportazione";
                FolderBrowserDialog1.ShowDialog();
                string sCartella = FolderBrowserDialog1.SelectedPath;
                // An empty SelectedPath skips the copy, but the wait label is still hidden below.
                if (Operators.CompareString(sCartella, "", false) != 0)
                {
                    // AllDialogs shows the shell progress and conflict dialogs. With DoNothing, a
                    // cancel in those dialogs returns without an exception, so "Fatto!" is still
                    // shown.
                    OK_DocfaBackup.My.MyProject.Computer.FileSystem.CopyDirectory(OK_Geo.CartellaOK_Geo + @"\risorse\DocfaBackup\" + TextBox1.Text, sCartella + @"\" + TextBox1.Text, Microsoft.VisualBasic.FileIO.UIOption.AllDialogs, Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing);
                    Interaction.MsgBox("Fatto!", MsgBoxStyle.OkOnly);
                }

                Label3.Visible = false;
                this.Refresh();
            }
        }

        /// <summary>
        /// Imports an external folder as a backup under its own last path segment. For example,
        /// D:\Export\B1 splits into {"D:","Export","B1"}; UBound is 2, so the copy goes to
        /// DocfaBackup\B1.
        /// </summary>
        private void Button6_Click(object sender, EventArgs e)
        {
            Label3.Visible = true;
            this.Refresh();
            FolderBrowserDialog1.Description = "Seleziona la cartella di Esportazione";
            FolderBrowserDialog1.ShowDialog();
            string sCartella = FolderBrowserDialog1.SelectedPath;
            if (Operators.CompareString(sCartella, "", false) != 0)
            {
                string[] TDirectory = Strings.Split(sCartella, System.IO.Path.DirectorySeparatorChar.ToString());
                OK_DocfaBackup.My.MyProject.Computer.FileSystem.CopyDirectory(sCartella, OK_Geo.CartellaOK_Geo + @"\risorse\DocfaBackup\" + TDirectory[Information.UBound(TDirectory)], Microsoft.VisualBasic.FileIO.UIOption.AllDialogs, Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing);
                AggiornaCartelle();
                Interaction.MsgBox("Fatto!", MsgBoxStyle.OkOnly);
            }

            Label3.Visible = false;
            this.Refresh();
        }

        private void Form2_HelpButtonClicked(object sender, System.ComponentModel.CancelEventArgs e)
        {
        }

        /// <summary>
        /// Sends the backup folder named in TextBox1 to the recycle bin. Confirmation comes from
        /// the shell dialogs, and a cancel there returns silently before the list is refreshed.
        /// </summary>
        private void Button9_Click(object sender, EventArgs e)
        {
            if (Operators.CompareString(TextBox1.Text, "", false) == 0)
            {
                Interaction.MsgBox("Selezionare un Backup!!!", MsgBoxStyle.OkOnly);
            }
            else
            {
                string sDirectory = TextBox1.Text;
                OK_DocfaBackup.My.MyProject.Computer.FileSystem.DeleteDirectory(OK_Geo.CartellaOK_Geo + @"\risorse\DocfaBackup\" + sDirectory, Microsoft.VisualBasic.FileIO.UIOption.AllDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin, Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing);
                AggiornaCartelle();
            }
        }

        /// <summary>
        /// Zips the current backup to sCartella\&lt;name&gt;.ZIP. If the file already exists, it is
        /// deleted after a Yes, because CreateFromDirectory throws when the destination file
        /// exists. A No returns before the wait label is shown.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.NoOptimization)]
        private void Button10_Click(object sender, EventArgs e)
        {
            if (Operators.CompareString(TextBox1.Text, "", false) == 0)
            {
                Interaction.MsgBox("Selezionare un Backup da esportare!!!", MsgBoxStyle.OkOnly);
            }
            else
            {
                string sDirectory = TextBox1.Text;
                FolderBrowserDialog1.Description = "Seleziona la cartella di Esportazione";
                FolderBrowserDialog1.ShowDialog();
                string sCartella = FolderBrowserDialog1.SelectedPath;
                if (Operators.CompareString(sCartella, "", false) != 0)
                {
                    if (Operators.CompareString(FileSystem.Dir(sCartella + @"\" + sDirectory + ".ZIP", FileAttribute.Normal), "", false) != 0)
                    {
                        if (Interaction.MsgBox("Il file " + sCartella + @"\" + sDirectory + ".ZIP è esistente. Sovrascrivere ???", MsgBoxStyle.YesNo) == MsgBoxResult.Yes)
                        {
                            FileSystem.Kill(sCartella + @"\" + sDirectory + ".ZIP");
                        }

                        else
                        {
                            return;
                        }
                    }

                    Label3.Visible = true;
                    this.Refresh();
                    // includeBaseDirectory is true, so every entry is stored under "<name>/".
                    // Extracting into DocfaBackup, as Button11_Click does, therefore recreates
                    // DocfaBackup\<name>.
                    System.IO.Compression.ZipFile.CreateFromDirectory(OK_Geo.CartellaOK_Geo + @"\risorse\DocfaBackup\" + sDirectory, sCartella + @"\" + sDirectory + ".ZIP", System.IO.Compression.CompressionLevel.Optimal, true);
                    Interaction.MsgBox("Fatto!", MsgBoxStyle.OkOnly);
                }

                Label3.Visible = false;
                this.Refresh();
            }
        }

        /// <summary>
        /// Imports a ZIP made by the export above. The backup name is the file name up to its first
        /// dot.
        /// </summary>
        private void Button11_Click(object sender, EventArgs e)
        {
            string sDirectory;
            var OpenFileDialog1 = new System.Windows.Forms.OpenFileDialog();
            OpenFileDialog1.Filter = "ZIP files (*.ZIP)|*.ZIP";
            OpenFileDialog1.RestoreDirectory = false;
            if (OpenFileDialog1.ShowDialog() == System.Windows.Forms.DialogResult.OK)
            {
                // For example, C:\x\B1.ZIP gives "B1.ZIP" as the last segment, and splitting that
                // on "." gives "B1". A file named B.1.ZIP would give "B".
                string[] TDirectory = Strings.Split(OpenFileDialog1.FileName, System.IO.Path.DirectorySeparatorChar.ToString());
                TDirectory = Strings.Split(TDirectory[Information.UBound(TDirectory)], ".");
                sDirectory = TDirectory[0];
                // This unbraced if governs the whole if/else below. An existing folder is deleted
                // recursively after a Yes, and a No leaves the method before anything is
                // extracted.
                if (System.IO.Directory.Exists(OK_Geo.CartellaOK_Geo + @"\risorse\DocfaBackup\" + sDirectory))

                    if (Interaction.MsgBox("Backup esistente : " + sDirectory + " Sovrascrivere???", MsgBoxStyle.YesNo) == MsgBoxResult.Yes)
                    {
                        System.IO.Directory.Delete(OK_Geo.CartellaOK_Geo + @"\risorse\DocfaBackup\" + sDirectory, true);
                    }
                    else
                    {
                        return;
                    }

                Label3.Visible = true;
                this.Refresh();
                // Extraction targets the DocfaBackup root, not the named folder. Files land
                // wherever the archive's own top-level folder puts them, so the existence check
                // above only matches when that folder equals the file name stem.
                System.IO.Compression.ZipFile.ExtractToDirectory(OpenFileDialog1.FileName, OK_Geo.CartellaOK_Geo + @"\risorse\DocfaBackup");
                Label3.Visible = false;
                this.Refresh();
                Interaction.MsgBox("Fatto!", MsgBoxStyle.OkOnly);
            }
        }

        /// <summary>
        /// Opens the selected backup folder with the external "xdg-open" command. The path is
        /// wrapped in quotes so that spaces stay inside one argument.
        /// </summary>
        private void Label2_Click(object sender, EventArgs e)
        {
            if (Operators.CompareString(TextBox1.Text, "", false) == 0)
            {
                Interaction.MsgBox("Selezionare un Backup!!!", MsgBoxStyle.OkOnly);
            }
            else
            {
                string sDirectory;
                sDirectory = OK_Geo.CartellaOK_Geo + @"\risorse\DocfaBackup\" + TextBox1.Text;
                Process.Start("xdg-open", "\"" + sDirectory + "\"");
                AggiornaCartelle();
            }
        }

        /// <summary>
        /// Resolves Module1.CartellaDocfa. The default is C:\Docfa4, overridden by the content of
        /// OK_GeoPlan.TXT if present. The folder counts as valid only if NCUSTO.DAT exists in it.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.NoOptimization)]
        public void CaricaCartellaDefaultDocfa()
        {
            // Stale plani.emp and plani.png in the OK_Geo folder are deleted on each load when
            // present.
            if (Operators.CompareString(FileSystem.Dir(OK_Geo.CartellaOK_Geo + @"\plani.emp", FileAttribute.Normal), "", false) != 0)
                FileSystem.Kill(OK_Geo.CartellaOK_Geo + @"\plani.emp");
            if (Operators.CompareString(FileSystem.Dir(OK_Geo.CartellaOK_Geo + @"\plani.png", FileAttribute.Normal), "", false) != 0)
                FileSystem.Kill(OK_Geo.CartellaOK_Geo + @"\plani.png");

            Module1.CartellaDocfa = "C:\\Docfa4";
            if (Operators.CompareString(FileSystem.Dir(OK_Geo.CartellaOK_Geo + @"\OK_GeoPlan.TXT", FileAttribute.Normal), "", false) != 0)
            {
                Module1.CartellaDocfa = OK_DocfaBackup.My.MyProject.Computer.FileSystem.ReadAllText(OK_Geo.CartellaOK_Geo + @"\OK_GeoPlan.TXT");
            }
            // CARTELLA DOCFA
            if (Operators.CompareString(FileSystem.Dir(Module1.CartellaDocfa + @"\NCUSTO.DAT", FileAttribute.Normal), "", false) == 0)
            {
                // The user is asked for the folder only when NCUSTO.DAT is missing. The folder
                // picked is saved without checking it for NCUSTO.DAT.
                FolderBrowserDialog1.Description = "Seleziona la cartella di Installazione di DOCFA";
                FolderBrowserDialog1.ShowDialog();
                Module1.CartellaDocfa = FolderBrowserDialog1.SelectedPath;
                if (Operators.CompareString(Module1.CartellaDocfa, "", false) != 0)
                {
                    // Saving the choice to OK_GeoPlan.TXT means later loads skip the prompt, as
                    // long as NCUSTO.DAT is then found there.
                    OK_DocfaBackup.My.MyProject.Computer.FileSystem.WriteAllText(OK_Geo.CartellaOK_Geo + @"\OK_GeoPlan.TXT", Module1.CartellaDocfa, false, System.Text.Encoding.UTF8);
                }
                else
                {
                    // An empty selection shows the message and ends the whole application through
                    // ProjectData.EndApp, not just this form.
                    Interaction.MsgBox("IL file NCUSTO.DAT NON è STATO TROVATO!" + "\r\n" + "Verificare installazione di Docfa!", MsgBoxStyle.OkOnly);
                    ProjectData.EndApp();
                }
            }
        }

        private void Button4_Click(object sender, EventArgs e)
        {
        }

        private void Label5_Click(object sender, EventArgs e)
        {
            // Returns the browser pane from a backup folder to the Docfa folder.
            WebBrowser1.Navigate(Module1.CartellaDocfa);
        }

        private void TextBox1_KeyDown(object sender, System.Windows.Forms.KeyEventArgs e)
        {
            // Enter only moves focus to the backup button. It does not click it.
            if (e.KeyCode == System.Windows.Forms.Keys.Return)
                Button1.Select();
        }

        private void TextBox1_TextChanged(object sender, EventArgs e)
        {
        }

        private void Button12_Click(object sender, EventArgs e)
        {
        }

        /// <summary>
        /// Restores the current backup into the Docfa folder and then starts Docfa.
        /// </summary>
        private void Button2_Click(object sender, EventArgs e)
        {
            if (Operators.CompareString(TextBox1.Text, "", false) == 0)
            {
                Interaction.MsgBox("Selezionare un Backup!!!", MsgBoxStyle.OkOnly);
            }
            else
            {
                Label3.Visible = true;
                this.Refresh();
                // The copy merges into Module1.CartellaDocfa. Files with the same relative path
                // are replaced, and files that exist only in the Docfa folder stay.
                if (Interaction.MsgBox("Il ripristino sovrascriverà tutti i file omologhi esistenti in " + Module1.CartellaDocfa + " !!!" + "\r\n" + "Continuare???", MsgBoxStyle.YesNo) == MsgBoxResult.Yes)
                {
                    OK_DocfaBackup.My.MyProject.Computer.FileSystem.CopyDirectory(OK_Geo.CartellaOK_Geo + @"\risorse\DocfaBackup\" + TextBox1.Text, Module1.CartellaDocfa, Microsoft.VisualBasic.FileIO.UIOption.AllDialogs, Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing);
                    Label3.Visible = false;
                    this.Refresh();
                    // Esegue il Programma di Docfa con la nuova cartella
                    string sPathName = Module1.CartellaDocfa + @"\PGM\docfa40.exe";
                    // The working directory is set to PGM before Shell, so docfa40.exe starts with
                    // PGM as its current folder.
                    FileSystem.ChDir(Module1.CartellaDocfa + @"\PGM");
                    Interaction.Shell(sPathName, AppWinStyle.MinimizedFocus);
                }
                else
                {
                    Label3.Visible = false;
                    this.Refresh();
                }
            }
        }

        /// <summary>
        /// Empties the Docfa archive. The doc folder and NCUSTO.DAT go to the recycle bin, then an
        /// empty doc folder is recreated and Docfa is started.
        /// </summary>
        private void Button7_Click(object sender, EventArgs e)
        {
            // Cancella Docfa
            try
            {
                // Each deletion has its own try/catch, so a missing doc folder or a failure does
                // not stop the remaining steps.
                OK_DocfaBackup.My.MyProject.Computer.FileSystem.DeleteDirectory(Module1.CartellaDocfa + @"\doc", Microsoft.VisualBasic.FileIO.UIOption.AllDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin, Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing);
            }
            catch (Exception ex)
            {
            }

            try
            {
                // ThrowException makes a cancel in the shell dialog raise an exception. The catch
                // swallows it, so execution continues to the recreate step.
                OK_DocfaBackup.My.MyProject.Computer.FileSystem.DeleteFile(Module1.CartellaDocfa + @"\NCUSTO.DAT", Microsoft.VisualBasic.FileIO.UIOption.AllDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin, Microsoft.VisualBasic.FileIO.UICancelOption.ThrowException);
            }
            catch (Exception ex2)
            {
            }

            // CreateDirectory also succeeds when doc still exists, for example after the deletion
            // was cancelled.
            System.IO.Directory.CreateDirectory(Module1.CartellaDocfa + @"\doc");
            // Esegue il Programma di Docfa con la nuova cartella
            string sPathName = Module1.CartellaDocfa + @"\PGM\docfa40.exe";
            FileSystem.ChDir(Module1.CartellaDocfa + @"\PGM");
            Interaction.Shell(sPathName, AppWinStyle.MinimizedFocus);
        }

        private void Button8_Click(object sender, EventArgs e)
        {
        }

        private void ToolStripButton2_Click(object sender, EventArgs e)
        {
            RoutineComuni.ScattaUnaFoto();
        }

        private void ToolStripButton1_Click(object sender, EventArgs e)
        {
            // The name is written in ASCII, so non-ASCII characters in TextBox1 are not kept as
            // typed. It is saved here explicitly before the form is disposed.
            OK_DocfaBackup.My.MyProject.Computer.FileSystem.WriteAllText(OK_Geo.CartellaOK_Geo + @"\risorse\DocfaBackup\Ultimo.TXT", TextBox1.Text, false, System.Text.Encoding.ASCII);
            RoutineComuni.TornaAGeomappa();
            base.Dispose();
        }

        private void ToolStripButton3_Click(object sender, EventArgs e)
        {
            // The target module is passed through the shared OK_Geo.ModuloDaAttivare field. It is
            // therefore set before AttivaModulo, which takes no arguments.
            OK_Geo.ModuloDaAttivare = "OK_GeoPlanimetrie.EXE";
            RoutineComuni.AttivaModulo();
        }

        /// <summary>
        /// Starts Docfa from PGM, the same way as after a restore, without copying anything.
        /// </summary>
        private void ToolStripButton4_Click(object sender, EventArgs e)
        {
            // Esegue il Programma di Docfa
            string sPathName = Module1.CartellaDocfa + @"\PGM\docfa40.exe";
            FileSystem.ChDir(Module1.CartellaDocfa + @"\PGM");
            Interaction.Shell(sPathName, AppWinStyle.MinimizedFocus);
        }

        private void ToolStripButton5_Click(object sender, EventArgs e)
        {
            Module1.Collegamentodesk();
        }

        /// <summary>
        /// Repeats Button10_Click step for step. A change to one of these ZIP exports should be
        /// made in the other as well.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.NoOptimization)]
        private void ToolStripButton6_Click(object sender, EventArgs e)
        {
            if (Operators.CompareString(TextBox1.Text, "", false) == 0)
            {
                Interaction.MsgBox("Selezionare un Backup da esportare!!!", MsgBoxStyle.OkOnly);
            }
            else
            {
                string sDirectory = TextBox1.Text;
                FolderBrowserDialog1.Description = "Seleziona la cartella di Esportazione";
                FolderBrowserDialog1.ShowDialog();
                string sCartella = FolderBrowserDialog1.SelectedPath;
                if (Operators.CompareString(sCartella, "", false) != 0)
                {
                    if (Operators.CompareString(FileSystem.Dir(sCartella + @"\" + sDirectory + ".ZIP", FileAttribute.Normal), "", false) != 0)
                    {
                        if (Interaction.MsgBox("Il file " + sCartella + @"\" + sDirectory + ".ZIP è esistente. Sovrascrivere ???", MsgBoxStyle.YesNo) == MsgBoxResult.Yes)
                        {
                            FileSystem.Kill(sCartella + @"\" + sDirectory + ".ZIP");
                        }

                        else
                        {
                            return;
                        }
                    }

                    Label3.Visible = true;
                    this.Refresh();
                    System.IO.Compression.ZipFile.CreateFromDirectory(OK_Geo.CartellaOK_Geo + @"\risorse\DocfaBackup\" + sDirectory, sCartella + @"\" + sDirectory + ".ZIP", System.IO.Compression.CompressionLevel.Optimal, true);
                    Interaction.MsgBox("Fatto!", MsgBoxStyle.OkOnly);
                }

                Label3.Visible = false;
                this.Refresh();
            }
        }

        /// <summary>
        /// Unlike Button5_Click, this copies the backup's contents straight into the chosen folder,
        /// with no subfolder named after the backup.
        /// </summary>
        private void ToolStripButton8_Click(object sender, EventArgs e)
        {
            if (Operators.CompareString(TextBox1.Text, "", false) == 0)
            {
                Interaction.MsgBox("Selezionare un Backup!!!", MsgBoxStyle.OkOnly);
            }
            else
            {
                Label3.Visible = true;
                this.Refresh();
                FolderBrowserDialog1.Description = "Seleziona la cartella di Esportazione";
                FolderBrowserDialog1.ShowDialog();
                string sCartella = FolderBrowserDialog1.SelectedPath;
                if (Operators.CompareString(sCartella, "", false) != 0)
                {
                    OK_DocfaBackup.My.MyProject.Computer.FileSystem.CopyDirectory(OK_Geo.CartellaOK_Geo + @"\risorse\DocfaBackup\" + TextBox1.Text, sCartella, Microsoft.VisualBasic.FileIO.UIOption.AllDialogs, Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing);
                    Interaction.MsgBox("Fatto!", MsgBoxStyle.OkOnly);
                }

                Label3.Visible = false;
                this.Refresh();
            }
        }

        /// <summary>
        /// Same flow as Button11_Click, except that the path is split on a literal backslash rather
        /// than DirectorySeparatorChar.
        /// </summary>
        private void ToolStripButton7_Click(object sender, EventArgs e)
        {
            string sDirectory;
            var OpenFileDialog1 = new System.Windows.Forms.OpenFileDialog();
            OpenFileDialog1.Filter = "ZIP files (*.ZIP)|*.ZIP";
            OpenFileDialog1.RestoreDirectory = false;
            if (OpenFileDialog1.ShowDialog() == System.Windows.Forms.DialogResult.OK)
            {
                string[] TDirectory = Strings.Split(OpenFileDialog1.FileName, @"\");
                TDirectory = Strings.Split(TDirectory[Information.UBound(TDirectory)], ".");
                sDirectory = TDirectory[0];
                if (System.IO.Directory.Exists(OK_Geo.CartellaOK_Geo + @"\risorse\DocfaBackup\" + sDirectory))

                    if (Interaction.MsgBox("Backup esistente : " + sDirectory + " Sovrascrivere???", MsgBoxStyle.YesNo) == MsgBoxResult.Yes)
                    {
                        System.IO.Directory.Delete(OK_Geo.CartellaOK_Geo + @"\risorse\DocfaBackup\" + sDirectory, true);
                    }
                    else
                    {
                        return;
                    }

                Label3.Visible = true;
                this.Refresh();
                System.IO.Compression.ZipFile.ExtractToDirectory(OpenFileDialog1.FileName, OK_Geo.CartellaOK_Geo + @"\risorse\DocfaBackup");
                Label3.Visible = false;
                this.Refresh();
                Interaction.MsgBox("Fatto!", MsgBoxStyle.OkOnly);
            }
        }

        /// <summary>
        /// Same flow as Button6_Click, with the path split on a literal backslash. The last segment
        /// again names the new backup folder.
        /// </summary>
        private void ToolStripButton9_Click(object sender, EventArgs e)
        {
            Label3.Visible = true;
            this.Refresh();
            FolderBrowserDialog1.Description = "Seleziona la cartella di Esportazione";
            FolderBrowserDialog1.ShowDialog();
            string sCartella = FolderBrowserDialog1.SelectedPath;
            if (Operators.CompareString(sCartella, "", false) != 0)
            {
                string[] TDirectory = Strings.Split(sCartella, @"\");
                OK_DocfaBackup.My.MyProject.Computer.FileSystem.CopyDirectory(sCartella, OK_Geo.CartellaOK_Geo + @"\risorse\DocfaBackup\" + TDirectory[Information.UBound(TDirectory)], Microsoft.VisualBasic.FileIO.UIOption.AllDialogs, Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing);
                AggiornaCartelle();
                Interaction.MsgBox("Fatto!", MsgBoxStyle.OkOnly);
            }

            Label3.Visible = false;
            this.Refresh();
        }

        /// <summary>
        /// Unlike Button9_Click, this asks its own Yes/No question and deletes recursively with
        /// Directory.Delete, which bypasses the recycle bin. The list is refreshed whether or not
        /// the user confirmed.
        /// </summary>
        private void ToolStripButton10_Click(object sender, EventArgs e)
        {
            if (Operators.CompareString(TextBox1.Text, "", false) == 0)
            {
                Interaction.MsgBox("Selezionare un Backup!!!", MsgBoxStyle.OkOnly);
            }
            else
            {
                string sDirectory = TextBox1.Text;
                if (Interaction.MsgBox("Eliminare definitivamente il Backup " + sDirectory + " ???", MsgBoxStyle.YesNo) == MsgBoxResult.Yes)
                    System.IO.Directory.Delete(OK_Geo.CartellaOK_Geo + @"\risorse\DocfaBackup\" + sDirectory, true);
                AggiornaCartelle();
            }
        }

        private void ToolStripButton12_Click(object sender, EventArgs e)
        {
            // Same shared-field hand-off as ToolStripButton3_Click, this time naming the archives
            // module.
            OK_Geo.ModuloDaAttivare = "OK_ArchiviDocfa.EXE";
            RoutineComuni.AttivaModulo();
        }

        private void Button3_Click(object sender, EventArgs e)
        {
            // Shows the default Form1 instance modally. Button3 starts hidden in the designer.
            OK_DocfaBackup.My.MyProject.Forms.Form1.ShowDialog();
        }

        private void ToolStripButton13_Click(object sender, EventArgs e)
        {
            // Unlike ToolStripButton1_Click, this path disposes the form without first writing
            // TextBox1 to Ultimo.TXT.
            RoutineComuni.TornaAGeomappa();
            base.Dispose();
        }

        private void logato_Click(object sender, EventArgs e)
        {
        }

        private void ToolStripButton14_Click(object sender, EventArgs e)
        {
        }

        /// <summary>
        /// Builds a backup name from the current time in the pattern yyyy_MM_dd_HH_mm_ssfff_tt.
        /// Separators become underscores and the dot before the milliseconds is removed.
        /// </summary>
        private void ToolStripButton15_Click(object sender, EventArgs e)
        {
            string xxx = DateTime.Now.ToString("yyyy/MM/dd HH:mm:ss.fff tt");
            // Trim runs before the replacements. If the culture's AM/PM designator is empty, the
            // trailing space is dropped instead of becoming a trailing underscore.
            xxx = Strings.Trim(xxx);
            xxx = Strings.Replace(xxx, "/", "_");
            xxx = Strings.Replace(xxx, ":", "_");
            xxx = Strings.Replace(xxx, " ", "_");
            xxx = Strings.Replace(xxx, ".", "");
            TextBox1.Text = xxx;
        }

        private void Form2_Closing(object sender, System.ComponentModel.CancelEventArgs e)
        {
            // Saves the current name so that Form2_Load puts it back into TextBox1 next time.
            OK_DocfaBackup.My.MyProject.Computer.FileSystem.WriteAllText(OK_Geo.CartellaOK_Geo + @"\risorse\DocfaBackup\Ultimo.TXT", TextBox1.Text, false, System.Text.Encoding.ASCII);
        }
    }
}
