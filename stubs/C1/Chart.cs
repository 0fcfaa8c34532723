// Stand-in for ComponentOne C1Chart: only the members RenleLor uses; draws its series as a pie with a legend of shares.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Linq;
using System.Windows.Forms;

namespace C1.Win.C1Chart
{
    public class C1Chart : Control, ISupportInitialize
    {
        static readonly Color[] palette = { Color.FromArgb(214, 69, 65), Color.FromArgb(76, 160, 90), Color.SteelBlue, Color.Goldenrod };

        public C1Chart()
        {
            SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.UserPaint | ControlStyles.ResizeRedraw, true);
            ChartGroups = new ChartGroups(this);
        }

        /// <summary>The designer's saved layout; kept, not read: the chart is always a pie.</summary>
        public string PropBag { get; set; }
        public bool UseDoubleBuffer { get => DoubleBuffered; set => DoubleBuffered = value; }
        public ChartGroups ChartGroups { get; }
        public void BeginInit() { }
        public void EndInit() { }

        /// <summary>One slice per series, sized by the sum of its points' Y values.</summary>
        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            var values = ChartGroups.Group0.ChartData.series.Select(s => s.PointData.points.Sum(p => Math.Max(0.0, p.Y))).ToList();
            double total = values.Sum();
            int d = Math.Min(ClientSize.Height, ClientSize.Width / 2) - 8;
            if (total <= 0 || d <= 0) return;
            var g = e.Graphics;
            g.SmoothingMode = SmoothingMode.AntiAlias;
            var pie = new Rectangle(4, (ClientSize.Height - d) / 2, d, d);
            float start = -90;
            int y = pie.Top;
            for (int i = 0; i < values.Count; i++)
            {
                float sweep = (float)(values[i] / total * 360);
                using (var b = new SolidBrush(palette[i % palette.Length]))
                {
                    g.FillPie(b, pie, start, sweep);
                    g.FillRectangle(b, pie.Right + 10, y + 3, 10, 10);
                }
                TextRenderer.DrawText(g, (values[i] / total).ToString("P1"), Font, new Point(pie.Right + 24, y), ForeColor);
                start += sweep;
                y += Font.Height + 4;
            }
            g.DrawEllipse(Pens.DimGray, pie);
        }
    }

    public class ChartGroups
    {
        internal ChartGroups(C1Chart chart) { Group0 = new ChartGroup(chart); }
        public ChartGroup Group0 { get; }
    }

    public class ChartGroup
    {
        internal ChartGroup(C1Chart chart) { ChartData = new ChartData(chart); }
        public ChartData ChartData { get; }
    }

    public class ChartData
    {
        internal ChartData(C1Chart chart) { this.chart = chart; }
        readonly C1Chart chart;
        internal readonly List<ChartDataSeries> series = new List<ChartDataSeries>();

        /// <summary>The series at that index, made (empty) on first use.</summary>
        public ChartDataSeries SeriesList(int index)
        {
            while (series.Count <= index) series.Add(new ChartDataSeries(chart));
            return series[index];
        }
    }

    public class ChartDataSeries
    {
        internal ChartDataSeries(C1Chart chart) { PointData = new ChartDataArray(chart); }
        public ChartDataArray PointData { get; }
    }

    public class ChartDataArray
    {
        internal ChartDataArray(C1Chart chart) { this.chart = chart; }
        readonly C1Chart chart;
        internal readonly List<PointF> points = new List<PointF>();

        public int Length
        {
            get => points.Count;
            set
            {
                if (points.Count > value) points.RemoveRange(value, points.Count - value);
                while (points.Count < value) points.Add(PointF.Empty);
                chart.Invalidate();
            }
        }
        public void Clear() { points.Clear(); chart.Invalidate(); }
        public void Add(PointF point) { points.Add(point); chart.Invalidate(); }
    }
}
