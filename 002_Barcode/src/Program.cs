/*
 * Starts the Windows Forms application with visual styles on, then runs frmMain as the main form
 * until it closes.
 */
using System;

namespace Barcode
{
    internal static class Program
    {
        /// <summary>
        ///   Il punto di ingresso principale dell'applicazione.
        /// </summary>
        [STAThread]
        private static void Main()
        {
            System.Windows.Forms.Application.EnableVisualStyles();
            // This must be called before any window is created, so it comes ahead of constructing
            // frmMain.
            System.Windows.Forms.Application.SetCompatibleTextRenderingDefault(false);

            frmMain frm = new frmMain();
            System.Windows.Forms.Application.Run(frm);
        }
    }

}
