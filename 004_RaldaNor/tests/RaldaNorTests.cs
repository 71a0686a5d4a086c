/*
 * Each test makes a new main window, empties the tables and opens the remote database through its
 * menu handler. Site runs handlers by reflection and waits on the window's firstThread, so a build
 * or update has finished before the test queries PostgreSQL directly. Dialogs and message boxes
 * are answered by timers started before the menu call that shows them. The last two facts exercise
 * the spreadsheet writer and the HTML parser on data of their own.
 */
using System;
using System.Collections;
using System.Data;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Threading;
using System.Windows.Forms;
using System.Xml.Linq;
using RaldaNor;
using RaldaNor.UpdateDialogs;
using Xunit;

/// <summary>RaldaNor against the stand-in site and the PostgreSQL database of its .config.</summary>
public class RaldaNorTests : IClassFixture<Site>
{
    /// <summary>
    /// xUnit creates the class anew for every fact, so each test gets its own window while sharing
    /// one Site fixture.
    /// </summary>
    readonly Main window = new Main();

    public RaldaNorTests()
    {
        Site.EmptyDatabase();
        Site.Menu(window, "menuItem8_Click");
    }

    /// <summary>
    /// count(*) comes back from PostgreSQL as a bigint, so it is converted rather than unboxed as
    /// int.
    /// </summary>
    static int Count(string sql) { return Convert.ToInt32(Site.Query(sql).Rows[0][0]); }

    [Fact]
    public void OpenRemoteDatabaseEnablesBuildThenUpdate()
    {
        Assert.NotNull(window.db);
        Assert.True(Site.Field<MenuItem>(window, "menuItem1").Enabled);
        Assert.False(Site.Field<MenuItem>(window, "menuItem4").Enabled);
        // Update is off after the constructor's open on an empty database. It turns on when the
        // database is opened again after a build.
        Site.Menu(window, "menuItem3_Click_1");
        Site.Menu(window, "menuItem8_Click");
        Assert.True(Site.Field<MenuItem>(window, "menuItem4").Enabled);
    }

    [Fact]
    public void BasinsBuildStoresBasinsAndStationTypesOnly()
    {
        Site.Menu(window, "menuItem3_Click_1");
        Assert.Equal(new[] { "Tejo", "Douro" }, Site.Query("SELECT nomebacia FROM bacias ORDER BY baciaid").Rows.Cast<DataRow>().Select(r => (string)r[0]));
        Assert.Equal(2, Count("SELECT count(*) FROM tipoestacao"));
        Assert.Equal(0, Count("SELECT count(*) FROM estacao"));
    }

    [Fact]
    public void StationBuildStoresEveryStationWithItsPosition()
    {
        Site.Menu(window, "menuItem13_Click");
        Assert.Equal(5, Count("SELECT count(*) FROM estacao"));
        DataRow almourol = Site.Query("SELECT * FROM estacao WHERE htmlid = 101").Rows[0];
        Assert.Equal("19E/01", almourol["estaçãoid"]);
        Assert.Equal("Almourol", almourol["nome"]);
        // pontos is compared as exact text, including SRID -1 and the spaces inside the
        // parentheses.
        Assert.Equal("SRID=-1;POINT( 181550 276400 )", almourol["pontos"]);
        Assert.Contains("TMIN=01-01-1930", (string)almourol["url"]);
        Assert.Equal(0, Count("SELECT count(*) FROM parametro"));
    }

    [Fact]
    public void FullBuildStoresStationsAndParameters()
    {
        // Another build item chosen while the full build runs starts nothing and changes none of its options.
        Site.AnswerMessageBox("Yes");
        // The Yes answer is queued first because the handler shows a message box. wait: false
        // returns while the build's thread is still running.
        Site.Menu(window, "menuItem2_Click", wait: false);
        var build = Site.Field<Thread>(window, "firstThread");
        // Menu waits on firstThread here, which is still the full build, so the counts below are
        // read after the build ends.
        Site.Menu(window, "menuItem3_Click_1");
        Assert.Same(build, Site.Field<Thread>(window, "firstThread"));
        Assert.Equal(5, Count("SELECT count(*) FROM estacao"));
        Assert.Equal(8, Count("SELECT count(*) FROM parametro"));
        DataRow flow = Site.Query("SELECT p.* FROM parametro p JOIN estacao e ON p.estacao = e.myid WHERE e.htmlid = 101 AND p.tipoparametro = 'Q'").Rows[0];
        Assert.Equal("Caudal", flow["nomeparametro"]);
        Assert.Equal(new DateTime(2024, 1, 1), flow["datainicio"]);
        Assert.Equal(new DateTime(2024, 1, 10), flow["datafim"]);
        Assert.Equal(10, flow["nvalores"]);
        // The File menu, disabled during the build, comes back: the database is opened again, then Update.
        Assert.True(Site.Field<MainMenu>(window, "mainMenu1").MenuItems[0].Enabled);
        Site.Menu(window, "menuItem8_Click");
        Assert.True(Site.Field<MenuItem>(window, "menuItem4").Enabled);
    }

    [Fact]
    public void StationUpdateAddsNewStationsAndRereadsSelectedOnes()
    {
        Site.Menu(window, "menuItem13_Click");
        // Deleting station 102 leaves it as the only station of basin 1 not stored. The
        // new-stations update adds it back with its two parameters and brings the count back to
        // five.
        Site.Execute("DELETE FROM estacao WHERE htmlid = 102");
        Site.OnDialog<StationUpdate>(d =>
        {
            d.CBbasins.SelectedValue = 1;
            d.CHKNewStations.Checked = true;
            d.CHKParameters.Checked = true;
            d.button1.PerformClick();
        });
        // The dialog is modal, so the handler blocks in ShowDialog. The OnDialog timer, started
        // earlier, fills it in from within that loop.
        Site.Menu(window, "mnuItStation_Click");
        Assert.Equal(5, Count("SELECT count(*) FROM estacao"));
        Assert.Equal(2, Count("SELECT count(*) FROM parametro p JOIN estacao e ON p.estacao = e.myid WHERE e.htmlid = 102"));

        // Re-reading a selected station brings its parameters in only when they are asked for.
        foreach (bool parameters in new[] { false, true })
        {
            Site.OnDialog<StationUpdate>(d =>
            {
                d.CBbasins.SelectedValue = 2;
                d.CBtypes.SelectedValue = 10;
                // The count below takes index 0 of the list filtered to basin 2 and type 10 to be
                // station 201.
                d.LBStations.SetSelected(0, true);
                d.CHKParameters.Checked = parameters;
                d.button1.PerformClick();
            });
            Site.Menu(window, "mnuItStation_Click");
            // The stations-only build stored no parameters. The false pass therefore leaves 0, and
            // the true pass adds the two.
            Assert.Equal(parameters ? 2 : 0, Count("SELECT count(*) FROM parametro p JOIN estacao e ON p.estacao = e.myid WHERE e.htmlid = 201"));
        }
    }

    [Fact]
    public void ParameterUpdateAddsOnlyNewerValues()
    {
        Site.AnswerMessageBox("Yes");
        Site.Menu(window, "menuItem2_Click");
        Site.OnDialog<ParameterUpdate>(d =>
        {
            var stations = Site.Field<ListBox>(d, "LBStations");
            stations.SetSelected(0, true);
            Site.Field<ListBox>(d, "LBParameters").SetSelected(0, true);
            Site.Field<Button>(d, "button1").PerformClick();
        });
        Site.Menu(window, "mnuItPar_Click");
        DataTable values = Site.Query("SELECT data, value, operator FROM values ORDER BY data");
        Assert.Equal(10, values.Rows.Count);
        Assert.Equal(new DateTime(2024, 1, 1, 9, 0, 0), values.Rows[0]["data"]);
        Assert.Equal("e", values.Rows[1]["operator"]);
        Assert.Equal("<", values.Rows[3]["operator"]);
        int id = (int)Site.Query("SELECT parametro FROM values LIMIT 1").Rows[0][0];
        Assert.Equal(10, Count("SELECT nvalores FROM parametro WHERE id = (SELECT parametro FROM values LIMIT 1)"));

        // The public call: only values newer than the last stored one are added, read and
        // written the same on a machine whose numbers take a decimal comma.
        Site.Execute("DELETE FROM values WHERE data > '2024-01-07'");
        // DefaultThreadCurrentCulture applies to threads that have set no culture of their own, so
        // the update thread formats and parses with a decimal comma. finally resets it so later
        // tests run as before.
        CultureInfo.DefaultThreadCurrentCulture = new CultureInfo("pt-PT");
        try
        {
            window.UPDATEPAREMETERS(new ArrayList { id });
            // The update runs on firstThread, so it is joined before the counts are read.
            Site.Field<Thread>(window, "firstThread").Join();
        }
        finally { CultureInfo.DefaultThreadCurrentCulture = null; }
        // Ten rows with ten distinct dates mean the deleted values came back and none of the kept
        // ones was added twice. The last value matching the one read earlier shows the decimal
        // comma did not alter it.
        Assert.Equal(10, Count("SELECT count(*) FROM values"));
        Assert.Equal(10, Count("SELECT count(DISTINCT data) FROM values"));
        Assert.Equal(values.Rows[9]["value"], Site.Query("SELECT value FROM values ORDER BY data DESC LIMIT 1").Rows[0][0]);
    }

    [Fact]
    public void SpreadsheetHoldsTheTablesGiven()
    {
        var table = new DataTable("Almourol");
        table.Columns.Add("Time", typeof(DateTime));
        table.Columns.Add("Flow (m3/s)", typeof(double));
        table.Columns.Add("Mark", typeof(string));
        table.Rows.Add(new DateTime(2024, 1, 1, 9, 0, 0), 18.5, "=");
        table.Rows.Add(new DateTime(2024, 1, 2, 9, 0, 0), 19.25, "e");
        var second = new DataTable("Tramagal");
        second.Columns.Add("Time", typeof(DateTime));
        second.Columns.Add("Level", typeof(double));
        second.Rows.Add(new DateTime(2024, 1, 1, 9, 0, 0), 2.5);
        string file = Path.GetTempFileName();
        var writer = new XLS_Writer();
        // Excel does not allow a slash in a sheet name, and the assertion below expects an
        // underscore in its place.
        writer.WriteSheet(new ArrayList { table, second }, "Q/Almourol", new ArrayList { "Almourol", "Tramagal" });
        writer.WriteFile(file);

        XNamespace ss = "urn:schemas-microsoft-com:office:spreadsheet";
        var sheet = XDocument.Load(file).Root.Element(ss + "Worksheet");
        Assert.Equal("Q_Almourol", (string)sheet.Attribute(ss + "Name"));
        var rows = sheet.Element(ss + "Table").Elements(ss + "Row").ToList();
        // One header row and two data rows: the tables' rows are laid side by side, not one after
        // another.
        Assert.Equal(3, rows.Count);
        // Each header stands over the first column of its table: the second table's columns come first.
        Assert.Equal(new[] { "1:Tramagal", "3:Almourol" }, rows[0].Elements(ss + "Cell").Select(c => (string)c.Attribute(ss + "Index") + ":" + c.Value));
        Assert.All(rows[2].Elements(), e => Assert.Equal(ss + "Cell", e.Name));
        Assert.Contains(rows[2].Elements(ss + "Cell"), c => c.Value == "19.25");
    }

    [Fact]
    public void EachSelectOfAPageIsReadOnItsOwn()
    {
        // The first SELECT closes on its option's line and the second spans three lines. Each must
        // still yield one select keyed by its NAME attribute.
        var page = new RaldaNor.html_Parser.HtmlData("<SELECT NAME=bacia>\n<OPTION VALUE=1>Tejo</OPTION></SELECT>\n<SELECT NAME=tipo>\n<OPTION VALUE=10>Fluviometrica</OPTION>\n </SELECT>\n");
        Assert.Equal(new[] { "bacia", "tipo" }, page.OptionsCol.Cast<RaldaNor.html_Parser.select>().Select(s => s.key));
    }
}
