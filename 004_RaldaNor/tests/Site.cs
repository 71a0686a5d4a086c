using System;
using System.Collections;
using System.Configuration;
using System.Data;
using System.Diagnostics;
using System.IO;
using System.Net.Sockets;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using Npgsql;
using Xunit;

/// <summary>
/// The stand-in data site (stubs/DataSite/site.py) on the proxy port of the .config, a clean
/// database, and RaldaNor's window driven through its menu handlers.
/// </summary>
public class Site : IDisposable
{
    Process site;

    public Site()
    {
        try { new TcpClient("127.0.0.1", 18080).Close(); }
        catch (SocketException)
        {
            string script = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "..", "stubs", "DataSite", "site.py"));
            site = Process.Start(new ProcessStartInfo("python3", "\"" + script + "\" 18080") { UseShellExecute = false });
            for (int i = 0; i < 50; i++)
            {
                try { new TcpClient("127.0.0.1", 18080).Close(); break; }
                catch (SocketException) { Thread.Sleep(100); }
            }
        }
    }

    public void Dispose()
    {
        if (site != null) site.Kill();
    }

    public static void Execute(string sql)
    {
        using (var cn = new NpgsqlConnection(ConfigurationManager.AppSettings["RemoteDatabase"]))
        {
            cn.Open();
            new NpgsqlCommand(sql, cn).ExecuteNonQuery();
        }
    }

    public static DataTable Query(string sql)
    {
        var table = new DataTable();
        using (var cn = new NpgsqlConnection(ConfigurationManager.AppSettings["RemoteDatabase"]))
            new NpgsqlDataAdapter(sql, cn).Fill(table);
        return table;
    }

    public static void EmptyDatabase()
    {
        Execute("TRUNCATE bacias, tipoestacao, estacao, parametro, values RESTART IDENTITY");
    }

    /// <summary>Runs a menu handler of the window, then (unless told not to) waits for the operation it started.</summary>
    public static void Menu(RaldaNor.Main window, string handler, bool wait = true)
    {
        typeof(RaldaNor.Main).GetMethod(handler, BindingFlags.NonPublic | BindingFlags.Instance).Invoke(window, new object[] { null, EventArgs.Empty });
        if (!wait) return;
        var thread = (Thread)typeof(RaldaNor.Main).GetField("firstThread", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(window);
        if (thread != null) Assert.True(thread.Join(120000));
    }

    public static T Field<T>(object owner, string name)
    {
        return (T)owner.GetType().GetField(name, BindingFlags.NonPublic | BindingFlags.Instance).GetValue(owner);
    }

    /// <summary>Runs Step on the first open form of type T once it is open (on a timer tick of the modal loop).</summary>
    public static void OnDialog<T>(Action<T> step) where T : Form
    {
        var timer = new System.Windows.Forms.Timer { Interval = 150 };
        timer.Tick += (s, e) =>
        {
            foreach (Form form in Application.OpenForms)
                if (form is T && form.Visible)
                {
                    timer.Stop();
                    step((T)form);
                    return;
                }
        };
        timer.Start();
    }

    /// <summary>Clicks the button with this text in the next message box.</summary>
    public static void AnswerMessageBox(string button)
    {
        var timer = new System.Windows.Forms.Timer { Interval = 150 };
        timer.Tick += (s, e) =>
        {
            foreach (Form form in Application.OpenForms)
                if (form.GetType().Name == "MessageBoxForm")
                    foreach (Control c in form.Controls)
                        if (c is Button && c.Text == button)
                        {
                            timer.Stop();
                            ((Button)c).PerformClick();
                            return;
                        }
        };
        timer.Start();
    }
}
