using System;
using System.Windows.Forms;

namespace RALSANOR
{
    static class Program
    {
        /// <summary>
        /// The main entry point for the application.
        /// </summary>
        [STAThread]
        static void Main()
        {
            
            // Visual styles and text rendering must be set before the first window is created, so
            // these calls come ahead of Application.Run.
            Application.EnableVisualStyles();
            Application.SetCompatibleTextRenderingDefault(false);
            Application.Run(new login());


        }
    }
}
