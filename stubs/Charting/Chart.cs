// Stand-in for the framework's chart control (System.Windows.Forms.DataVisualization), which Mono
// does not implement. It holds only what the spectrum program uses: it keeps the points it is
// given and paints the dashed grid with its labels, line series as lines and point series as
// circles, each in its series' colour.
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Drawing2D;

namespace System.Windows.Forms.DataVisualization.Charting
{
    public enum SeriesChartType { Point, Line, Spline }
    public enum ChartDashStyle { Dash }
    public enum MarkerStyle { Circle }

    public class Chart : Control, ISupportInitialize
    {
        // The plot area starts PlotLeft pixels from the left edge, and one x unit is XScale pixels.
        const int PlotLeft = 44, XScale = 80, PlotTop = 10, PlotBottom = 24;

        public List<ChartArea> ChartAreas { get; } = new List<ChartArea>();
        public SeriesCollection Series { get; }

        public Chart()
        {
            Series = new SeriesCollection(this);
            BackColor = Color.White;
            DoubleBuffered = true;
        }

        public void BeginInit() { }

        public void EndInit() { Invalidate(); }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            if (ChartAreas.Count == 0) return;
            Axis x = ChartAreas[0].AxisX, y = ChartAreas[0].AxisY;
            double yScale = (Height - PlotTop - PlotBottom) / (y.Maximum - y.Minimum);
            Func<double, double, PointF> at = (px, py) => new PointF(
                (float)(PlotLeft + (px - x.Minimum) * XScale),
                (float)(Height - PlotBottom - (py - y.Minimum) * yScale));
            Graphics g = e.Graphics;
            using (var grid = new Pen(Color.Gray) { DashStyle = DashStyle.Dash })
            {
                for (double v = x.Minimum; v <= x.Maximum + 1e-9; v += x.Interval)
                {
                    g.DrawLine(grid, at(v, y.Minimum), at(v, y.Maximum));
                    PointF p = at(v, y.Minimum);
                    g.DrawString(v.ToString(), x.LabelStyle.Font ?? Font, Brushes.Black, p.X - 8, p.Y + 4);
                }
                for (double v = y.Minimum; v <= y.Maximum + 1e-9; v += y.Interval)
                {
                    g.DrawLine(grid, at(x.Minimum, v), at(x.Maximum, v));
                    PointF p = at(x.Minimum, v);
                    g.DrawString(v.ToString(), y.LabelStyle.Font ?? Font, Brushes.Black, p.X - 30, p.Y - 7);
                }
            }
            g.SmoothingMode = SmoothingMode.AntiAlias;
            foreach (Series s in Series)
            {
                var points = s.Points.ConvertAll(d => at(d.XValue, d.YValues[0])).ToArray();
                if (s.ChartType == SeriesChartType.Point)
                {
                    using (var brush = new SolidBrush(s.Color))
                        foreach (PointF p in points)
                            g.FillEllipse(brush, p.X - s.MarkerSize / 2f, p.Y - s.MarkerSize / 2f, s.MarkerSize, s.MarkerSize);
                }
                else if (points.Length > 1)
                {
                    using (var pen = new Pen(s.Color, 2))
                        g.DrawLines(pen, points);
                }
            }
        }
    }

    public class ChartArea
    {
        public string Name { get; set; }
        public Axis AxisX { get; } = new Axis();
        public Axis AxisY { get; } = new Axis();
    }

    public class Axis
    {
        public double Minimum { get; set; }
        public double Maximum { get; set; } = 1;
        public double Interval { get; set; } = 1;
        public LabelStyle LabelStyle { get; } = new LabelStyle();
        public Grid MajorGrid { get; } = new Grid();
    }

    public class LabelStyle
    {
        public Font Font { get; set; }
    }

    public class Grid
    {
        public ChartDashStyle LineDashStyle { get; set; }
    }

    public class Series
    {
        public string Name { get; set; }
        public string ChartArea { get; set; }
        public string Legend { get; set; }
        public Color Color { get; set; }
        public SeriesChartType ChartType { get; set; } = SeriesChartType.Line;
        public MarkerStyle MarkerStyle { get; set; }
        public int MarkerSize { get; set; } = 5;
        public DataPointCollection Points { get; } = new DataPointCollection();
    }

    public class DataPoint
    {
        public double XValue { get; set; }
        public double[] YValues { get; set; }
    }

    public class DataPointCollection : List<DataPoint>
    {
        public void AddXY(double xValue, double yValue)
        {
            Add(new DataPoint { XValue = xValue, YValues = new[] { yValue } });
        }
    }

    /// <summary>
    /// The chart's series, found by name; every change repaints the chart.
    /// </summary>
    public class SeriesCollection : Collection<Series>
    {
        readonly Chart chart;

        internal SeriesCollection(Chart chart) { this.chart = chart; }

        public Series this[string name]
        {
            get
            {
                foreach (Series s in this)
                    if (s.Name == name) return s;
                throw new ArgumentException("No series named " + name);
            }
        }

        public Series Add(string name)
        {
            var s = new Series { Name = name };
            Add(s);
            return s;
        }

        protected override void InsertItem(int index, Series item) { base.InsertItem(index, item); chart.Invalidate(); }

        protected override void RemoveItem(int index) { base.RemoveItem(index); chart.Invalidate(); }

        protected override void ClearItems() { base.ClearItems(); chart.Invalidate(); }
    }
}
