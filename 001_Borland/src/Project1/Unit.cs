/*
 * Program entry point: the static constructor initializes the system and form units, then Project1
 * runs the message loop on the main form.
 */
using System;
using Borland.Vcl.Windows;
using WinForm;
using System.Windows.Forms;


namespace Project1
{
    public class Unit
    {
        static Unit()
        {
            System.Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(typeof(Borland.Delphi.System.Unit).TypeHandle);
            System.Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(typeof(WinForm.Unit).TypeHandle);
        }

        /// <summary>
        /// The Windows Forms UI thread needs a single-threaded apartment.
        /// </summary>
        [System.STAThread]
        public static void Project1()
        {
            Application.Run(new TWinForm());
        }
    }
}
