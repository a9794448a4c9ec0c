using System;
using System.Windows.Forms;

namespace AlroVik
{
    static class Program
    {
        /// <summary>
        /// The main entry point for the application.
        /// </summary>
        [STAThread]
        static void Main()
        {
            Application.EnableVisualStyles();
            Application.SetCompatibleTextRenderingDefault(false);
            // Run returns, ending the application, when frmMain closes.
            Application.Run(new frmMain());
        }
    }
}
