using System;
using System.Windows.Forms;
using OK_GeoMappa2026.My;

namespace OK_GeoMappa2026
{
    static class Program
    {
        /// <summary>
        /// Starts the main window, the default instance that My.MyProject.Forms gives (as a
        /// Visual Basic program's My.Application does).
        /// </summary>
        [STAThread]
        static void Main()
        {
            Application.EnableVisualStyles();
            Application.SetCompatibleTextRenderingDefault(false);
            Application.Run(MyProject.Forms.Form1);
        }
    }
}
