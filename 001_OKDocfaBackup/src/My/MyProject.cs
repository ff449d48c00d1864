using System;
using System.Windows.Forms;

namespace OK_DocfaBackup
{
    internal static class Programma
    {
        [STAThread]
        static void Main()
        {
            Application.EnableVisualStyles();
            Application.Run(new Form2());
        }
    }
}

namespace OK_DocfaBackup.My
{
    /// <summary>What Visual Basic's My gave the code before it was C#: My.Computer and the
    /// default instance of each form (My.Forms.Form1).</summary>
    internal static class MyProject
    {
        internal static readonly Microsoft.VisualBasic.Devices.Computer Computer = new Microsoft.VisualBasic.Devices.Computer();

        internal static class Forms
        {
            private static OK_DocfaBackup.Form1 _Form1;

            internal static OK_DocfaBackup.Form1 Form1
            {
                get
                {
                    if (_Form1 == null || _Form1.IsDisposed)
                        _Form1 = new OK_DocfaBackup.Form1();
                    return _Form1;
                }
            }
        }
    }
}
