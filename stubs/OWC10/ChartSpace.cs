// Stand-in for the Windows COM chart control (AxOWC10.AxChartSpace and the OWC10 enums), which
// cannot run here. It keeps only what the programs touch and draws the series it is given: lines
// or markers scaled to the axes, axis titles and an optional legend, redrawn when an axis's scaling
// or a series's data changes. Charts are saved as XML and pictures as GIF or JPEG.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Imaging;
using System.Globalization;
using System.Linq;
using System.Windows.Forms;
using System.Xml.Linq;

namespace OWC10
{
    public enum ChartChartTypeEnum { chChartTypeScatterMarkers = 46, chChartTypeScatterLine = 47 }
    public enum ChartLegendPositionEnum { chLegendPositionTop = -4160, chLegendPositionBottom = -4107 }
    public enum ChartDimensionsEnum { chDimXValues = 1, chDimYValues = 2 }

    public class Constants { public int chDataLiteral { get { return -1; } } }

    public class Title { public string Caption = ""; }
    public class Legend { public ChartLegendPositionEnum Position = ChartLegendPositionEnum.chLegendPositionBottom; }

    public class Scaling
    {
        internal double? min, max;
        internal Func<double> autoMin = () => 0, autoMax = () => 1;
        internal Action changed = () => { };
        public double Minimum { get { return min ?? autoMin(); } set { min = value; changed(); } }
        public double Maximum { get { return max ?? autoMax(); } set { max = value; changed(); } }
    }

    /// <summary>Axes(0) is the vertical axis (Position -3), Axes(1) the horizontal one (-2).</summary>
    public class Axis
    {
        public bool HasTitle;
        public Title Title = new Title();
        public string NumberFormat = "";
        public int Position;
        public Scaling Scaling = new Scaling();
    }

    public class Series
    {
        public string Caption = "";
        internal double?[] X = new double?[0], Y = new double?[0];
        internal bool XDates;
        internal Action changed = () => { };

        public void SetData(ChartDimensionsEnum Dimension, object DataSourceIndex, object Data)
        {
            var values = ((Array)Data).Cast<object>().ToArray();
            var numbers = values.Select(v => v == null ? (double?)null : v is DateTime ? ((DateTime)v).ToOADate() : Convert.ToDouble(v)).ToArray();
            if (Dimension == ChartDimensionsEnum.chDimXValues) { X = numbers; XDates = values.Any(v => v is DateTime); }
            else Y = numbers;
            changed();
        }

        public IEnumerable<PointF> Points()
        {
            for (int i = 0; i < Math.Min(X.Length, Y.Length); i++)
                if (X[i].HasValue && Y[i].HasValue && !double.IsNaN(Y[i].Value)) yield return new PointF((float)X[i].Value, (float)Y[i].Value);
        }
    }

    public class SeriesCollection : List<Series>
    {
        internal Action changed = () => { };
        public Series Add() { var s = new Series { changed = changed }; base.Add(s); return s; }
    }

    public class Axes : List<Axis> { }

    public class Chart
    {
        public ChartChartTypeEnum Type = ChartChartTypeEnum.chChartTypeScatterLine;
        public bool HasLegend;
        public Legend Legend = new Legend();
        public Axes Axes = new Axes();
        public SeriesCollection SeriesCollection = new SeriesCollection();

        /// <summary>Changed is called when an axis's scaling or a series's data changes.</summary>
        public Chart(Action changed)
        {
            Axes.Add(new Axis { Position = -3 });
            Axes.Add(new Axis { Position = -2 });
            SeriesCollection.changed = changed;
            foreach (var axis in Axes) axis.Scaling.changed = changed;
            SetAuto(Axes[0], p => p.Y);
            SetAuto(Axes[1], p => p.X);
        }

        void SetAuto(Axis axis, Func<PointF, float> pick)
        {
            axis.Scaling.autoMin = () => Bounds(pick).Item1;
            axis.Scaling.autoMax = () => Bounds(pick).Item2;
        }

        Tuple<double, double> Bounds(Func<PointF, float> pick)
        {
            var all = SeriesCollection.SelectMany(s => s.Points()).Select(pick).ToList();
            if (all.Count == 0) return Tuple.Create(0.0, 1.0);
            double lo = all.Min(), hi = all.Max();
            if (lo == hi) { lo -= 1; hi += 1; }
            return Tuple.Create(lo, hi);
        }
    }

    public class Charts : List<Chart>
    {
        internal Action changed = () => { };
        public Chart Add() { var c = new Chart(changed); base.Add(c); return c; }
    }
}

namespace AxOWC10
{
    using OWC10;

    public class AxChartSpace : Control, ISupportInitialize
    {
        public Charts Charts = new Charts();
        public object Constants = new Constants();
        public ContainerControl ContainingControl;
        public object DataSource;
        /// <summary>
        /// OcxState is kept but never read here, so state saved by the designer is not applied. The
        /// real AxHost wrapper restores the control's persisted properties from it.
        /// </summary>
        public AxHost.State OcxState;
        public bool DisplayOfficeLogo;
        public bool DisplayToolbar = true;

        static readonly Color[] Colours = { Color.Blue, Color.Red, Color.Green, Color.DarkOrange, Color.Purple, Color.Teal, Color.Brown };

        public AxChartSpace() { BackColor = Color.White; DoubleBuffered = true; ResizeRedraw = true; Charts.changed = Invalidate; }

        public void BeginInit() { }
        public void EndInit() { }

        public void Clear() { Charts.Clear(); Invalidate(); }

        /// <summary>The charts as XML: type, legend, axes and every series with its data.</summary>
        public string XMLData
        {
            get
            {
                return new XElement("ChartSpace", Charts.Select(c => new XElement("Chart",
                    new XAttribute("Type", c.Type), new XAttribute("HasLegend", c.HasLegend),
                    c.Axes.Select(a => new XElement("Axis", new XAttribute("Title", a.Title.Caption), new XAttribute("HasTitle", a.HasTitle), new XAttribute("NumberFormat", a.NumberFormat))),
                    c.SeriesCollection.Select(s => new XElement("Series", new XAttribute("Caption", s.Caption), new XAttribute("Dates", s.XDates),
                        new XElement("X", Join(s.X)), new XElement("Y", Join(s.Y))))))).ToString(SaveOptions.DisableFormatting);
            }
        }

        static string Join(double?[] values)
        {
            return string.Join(" ", values.Select(v => v.HasValue ? v.Value.ToString("R", CultureInfo.InvariantCulture) : "-"));
        }

        static double?[] Split(string text)
        {
            return text.Split(new[] { ' ' }, StringSplitOptions.RemoveEmptyEntries).Select(t => t == "-" ? (double?)null : double.Parse(t, CultureInfo.InvariantCulture)).ToArray();
        }

        /// <summary>Opens a chart saved from XMLData.</summary>
        public void Load(string FileName)
        {
            Charts.Clear();
            foreach (var c in XElement.Load(FileName).Elements("Chart"))
            {
                var chart = Charts.Add();
                chart.Type = (ChartChartTypeEnum)Enum.Parse(typeof(ChartChartTypeEnum), (string)c.Attribute("Type"));
                chart.HasLegend = (bool)c.Attribute("HasLegend");
                var axes = c.Elements("Axis").ToList();
                for (int i = 0; i < Math.Min(axes.Count, chart.Axes.Count); i++)
                {
                    chart.Axes[i].Title.Caption = (string)axes[i].Attribute("Title");
                    chart.Axes[i].HasTitle = (bool)axes[i].Attribute("HasTitle");
                    chart.Axes[i].NumberFormat = (string)axes[i].Attribute("NumberFormat");
                }
                foreach (var s in c.Elements("Series"))
                {
                    var series = chart.SeriesCollection.Add();
                    series.Caption = (string)s.Attribute("Caption");
                    series.XDates = (bool)s.Attribute("Dates");
                    series.X = Split((string)s.Element("X"));
                    series.Y = Split((string)s.Element("Y"));
                }
            }
            Invalidate();
        }

        public void ExportPicture(string FileName, string FilterName, int Width, int Height)
        {
            using (var bitmap = new Bitmap(Width, Height))
            {
                using (var g = Graphics.FromImage(bitmap)) Draw(g, new Rectangle(0, 0, Width, Height));
                bitmap.Save(FileName, FilterName.ToLowerInvariant() == "gif" ? ImageFormat.Gif : ImageFormat.Jpeg);
            }
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            Draw(e.Graphics, ClientRectangle);
        }

        void Draw(Graphics g, Rectangle area)
        {
            g.Clear(Color.White);
            if (Charts.Count == 0) return;
            // Only the first chart is drawn here, whereas the real chart space lays out every
            // chart it holds.
            var chart = Charts[0];
            var font = SystemFonts.DefaultFont;
            int legendHeight = chart.HasLegend ? 18 * ((chart.SeriesCollection.Count + 2) / 3) : 0;
            var plot = Rectangle.FromLTRB(area.Left + 70, area.Top + 22, area.Right - 15, area.Bottom - 45 - legendHeight);
            if (plot.Width < 10 || plot.Height < 10) return;
            Axis yAxis = chart.Axes[0], xAxis = chart.Axes[1];
            double x0 = xAxis.Scaling.Minimum, x1 = xAxis.Scaling.Maximum, y0 = yAxis.Scaling.Minimum, y1 = yAxis.Scaling.Maximum;
            if (x1 <= x0) x1 = x0 + 1;
            if (y1 <= y0) y1 = y0 + 1;
            Func<PointF, PointF> map = p => new PointF(
                (float)(plot.Left + (p.X - x0) / (x1 - x0) * plot.Width),
                (float)(plot.Bottom - (p.Y - y0) / (y1 - y0) * plot.Height));
            g.DrawRectangle(Pens.Black, plot);
            bool dates = chart.SeriesCollection.Any(s => s.XDates);
            for (int i = 0; i <= 4; i++)
            {
                double xv = x0 + (x1 - x0) * i / 4, yv = y0 + (y1 - y0) * i / 4;
                // Tick labels use G4 or the short date of the current culture. Axis.NumberFormat
                // is ignored here, while the real chart formats its labels with it.
                string xl = dates ? DateTime.FromOADate(xv).ToString("d", CultureInfo.CurrentCulture) : xv.ToString("G4", CultureInfo.CurrentCulture);
                g.DrawString(xl, font, Brushes.Black, plot.Left + plot.Width * i / 4 - 20, plot.Bottom + 3);
                g.DrawString(yv.ToString("G4", CultureInfo.CurrentCulture), font, Brushes.Black, area.Left + 2, plot.Bottom - plot.Height * i / 4 - 7);
            }
            if (xAxis.HasTitle) g.DrawString(xAxis.Title.Caption, font, Brushes.Black, plot.Left + plot.Width / 2 - 40, plot.Bottom + 20);
            if (yAxis.HasTitle) g.DrawString(yAxis.Title.Caption, font, Brushes.Black, area.Left + 2, area.Top + 2);
            var clip = g.Clip;
            // Markers reach 2 pixels past their point: those on the plot's edge are drawn whole.
            g.SetClip(Rectangle.Inflate(plot, 3, 3));
            for (int s = 0; s < chart.SeriesCollection.Count; s++)
            {
                var colour = Colours[s % Colours.Length];
                var points = chart.SeriesCollection[s].Points().Select(map).ToArray();
                using (var pen = new Pen(colour))
                using (var brush = new SolidBrush(colour))
                {
                    if (chart.Type == ChartChartTypeEnum.chChartTypeScatterLine && points.Length > 1) g.DrawLines(pen, points);
                    foreach (var p in points) g.FillRectangle(brush, p.X - 2, p.Y - 2, 4, 4);
                }
            }
            g.Clip = clip;
            if (!chart.HasLegend) return;
            // The legend is always drawn below the plot, and Legend.Position is never read. The
            // real chart places the legend at the top when asked.
            for (int s = 0; s < chart.SeriesCollection.Count; s++)
            {
                int x = area.Left + 10 + (s % 3) * (area.Width / 3), y = area.Bottom - legendHeight + (s / 3) * 18;
                using (var brush = new SolidBrush(Colours[s % Colours.Length])) g.FillRectangle(brush, x, y + 4, 10, 10);
                g.DrawString(chart.SeriesCollection[s].Caption, font, Brushes.Black, x + 14, y + 2);
            }
        }
    }
}
