/*
 * Starts the program on a single-threaded apartment thread and runs frmMain as the main window
 * until it closes.
 */
using System;
using System.Windows.Forms;

namespace SPVM
{
    static class Program
    {
        [STAThread]
        static void Main()
        {
            Application.Run(new frmMain());
        }
    }
}
