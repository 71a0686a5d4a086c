// Stand-in for the host programs LanvaNia starts from its Tools menu and its result list (the
// postprocessor, the bathymetry viewer and the scheduler), and for the text editor GarveTro starts
// as notepad.exe, which are not part of this repository. It shows that it was started and with
// which argument, and adds that line to started.log beside itself.
using System;
using System.IO;
using System.Windows.Forms;

class HostProgram
{
    [STAThread]
    static void Main(string[] args)
    {
        string line = "started with: " + string.Join(" ", args);
        File.AppendAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "started.log"), line + Environment.NewLine);
        var form = new Form { Text = "Host program stand-in", Width = 500, Height = 120 };
        form.Controls.Add(new Label { Text = line, Dock = DockStyle.Fill });
        Application.Run(form);
    }
}
