namespace OK_DocfaBackup
{
    /// <summary>"Archivio OUT" (Button3, hidden): the form it opens, with nothing on it.</summary>
    public class Form1 : System.Windows.Forms.Form
    {
        public Form1()
        {
            Text = "Archivio OUT";
        }
    }
}
