/*
 * Runs the window's message loop on an STA thread, which Windows Forms needs.
 */
using System;
using System.Windows.Forms;

namespace RaldaNor
{
    /// <summary>Starts the main window.</summary>
    static class Program
    {
        [STAThread]
        static void Main()
        {
            Application.Run(new Main());
        }
    }
}
