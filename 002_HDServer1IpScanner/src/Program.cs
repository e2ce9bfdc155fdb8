/*
 * Runs Variabili.CaricaImpostazioni, enables visual styles, then runs frmMain on an STA thread
 * until it closes.
 */
using System;
using System.Windows.Forms;

namespace HDServer1.IpScanner
{
    static class Program
    {
        [STAThread]
        static void Main()
        {
            Variabili.CaricaImpostazioni();
            Application.EnableVisualStyles();
            // This must be called before any window is created, or it throws
            // InvalidOperationException.
            Application.SetCompatibleTextRenderingDefault(false);
            Application.Run(new frmMain());
        }
    }
}
