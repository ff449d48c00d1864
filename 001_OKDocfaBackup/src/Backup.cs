/*
 * Keeps Docfa backups as subfolders of risorse\DocfaBackup under OK_Geo.CartellaOK_Geo and shows
 * their names in ListBox1. Button1_Click checks the name in TextBox1 and asks before writing over
 * an existing backup. It then copies the doc folder and NCUSTO.DAT from Module1.CartellaDocfa and
 * calls AggiornaCartelle, so the new backup appears in the list.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;

namespace OK_DocfaBackup
{
    public partial class Form2
    {
        /// <summary>Lists the backups: the folders of CartellaOK_Geo\risorse\DocfaBackup.</summary>
        public void AggiornaCartelle()
        {
            // Clearing first makes each call rebuild the list from disk, so removed folders drop
            // out instead of piling up.
            ListBox1.Items.Clear();
            foreach (string Cartella in System.IO.Directory.GetDirectories(OK_Geo.CartellaOK_Geo + @"\risorse\DocfaBackup"))
                ListBox1.Items.Add(System.IO.Path.GetFileName(Cartella));
        }

        // Esegui Backup: copies what "Vuota Docfa" empties and "Ripristina" puts back (doc\ and
        // NCUSTO.DAT) into risorse\DocfaBackup\<name>.
        private void Button1_Click(object sender, EventArgs e)
        {
            // Only the exact empty string stops here; a name made of spaces goes on.
            if (Operators.CompareString(TextBox1.Text, "", false) == 0)
            {
                Interaction.MsgBox("Indicare il Nome da dare al Backup!!!", MsgBoxStyle.OkOnly);
                return;
            }

            string sDirectory = OK_Geo.CartellaOK_Geo + @"\risorse\DocfaBackup\" + TextBox1.Text;
            if (System.IO.Directory.Exists(sDirectory))
                if (Interaction.MsgBox("Backup esistente : " + TextBox1.Text + " Sovrascrivere???", MsgBoxStyle.YesNo) != MsgBoxResult.Yes)
                    return;
            Label3.Visible = true;
            // Repaints now so Label3 shows during the copy, which runs on the UI thread and blocks
            // painting until it ends.
            this.Refresh();
            // With overwrite on, an existing backup is merged into: files with the same name are
            // replaced, and files only in the target stay.
            OK_DocfaBackup.My.MyProject.Computer.FileSystem.CopyDirectory(Module1.CartellaDocfa + @"\doc", sDirectory + @"\doc", true);
            OK_DocfaBackup.My.MyProject.Computer.FileSystem.CopyFile(Module1.CartellaDocfa + @"\NCUSTO.DAT", sDirectory + @"\NCUSTO.DAT", true);
            Label3.Visible = false;
            this.Refresh();
            AggiornaCartelle();
            Interaction.MsgBox("Fatto!", MsgBoxStyle.OkOnly);
        }

        // The second "Vuota Docfa" (ToolStrip2) does what the first does.
        private void ToolStripButton11_Click(object sender, EventArgs e)
        {
            Button7_Click(sender, e);
        }
    }
}
