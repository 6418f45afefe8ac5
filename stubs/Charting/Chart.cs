// Stands in for System.Windows.Forms.DataVisualization.Charting.Chart (MS Chart control) and its
// PrintingManager: a WinForms control that binds the series whose YValueMembers are set to
// DataSource before painting or printing (as MS Chart does without an explicit DataBind), and
// draws chart areas, axes, grid, spline/line/point series, point labels, tooltips and legends
// with GDI+. Only the members 005_MiraFen calls.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Globalization;

namespace System.Windows.Forms.DataVisualization.Charting
{
    public class Chart : Control, ISupportInitialize
    {
        private static readonly Color[] Palette =
        {
            Color.FromArgb(65, 140, 240), Color.FromArgb(252, 180, 65), Color.FromArgb(224, 64, 10),
            Color.FromArgb(5, 100, 146), Color.FromArgb(191, 191, 191), Color.FromArgb(26, 59, 105),
            Color.FromArgb(255, 227, 130), Color.FromArgb(18, 156, 221), Color.FromArgb(202, 107, 75),
            Color.FromArgb(0, 92, 219), Color.FromArgb(243, 210, 136), Color.FromArgb(80, 99, 129)
        };

        private object dataSource;
        private bool bindPending;
        private readonly List<KeyValuePair<PointF, string>> toolTipTargets = new List<KeyValuePair<PointF, string>>();
        private readonly ToolTip toolTip = new ToolTip();
        private string shownToolTip;

        public Chart()
        {
            SetStyle(ControlStyles.UserPaint | ControlStyles.AllPaintingInWmPaint |
                     ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw, true);
            BackColor = Color.White;
            Series = new SeriesCollection();
            ChartAreas = new ChartAreaCollection();
            Legends = new LegendCollection();
            Series.Changed += (s, e) => { bindPending = dataSource != null; Invalidate(); };
            ChartAreas.Changed += (s, e) => Invalidate();
            Legends.Changed += (s, e) => Invalidate();
            Printing = new PrintingManager(this);
        }

        public SeriesCollection Series { get; }
        public ChartAreaCollection ChartAreas { get; }
        public LegendCollection Legends { get; }
        public PrintingManager Printing { get; }

        /// <summary>Data source of the series that name their members; bound before the next paint or print.</summary>
        public object DataSource
        {
            get { return dataSource; }
            set { dataSource = value; bindPending = value != null; Invalidate(); }
        }

        public void BeginInit() { }
        public void EndInit() { }

        /// <summary>Fills the points of every series with a YValueMembers from DataSource.</summary>
        public void DataBind()
        {
            bindPending = false;
            IEnumerable rows = RowsOf(dataSource);
            if (rows == null) return;
            foreach (Series s in Series)
            {
                if (string.IsNullOrEmpty(s.YValueMembers)) continue;
                string[] yMembers = s.YValueMembers.Split(',');
                s.Points.Clear();
                foreach (object row in rows)
                {
                    object x = string.IsNullOrEmpty(s.XValueMember) ? null : ValueOf(row, s.XValueMember.Trim());
                    var ys = new object[yMembers.Length];
                    for (int i = 0; i < yMembers.Length; i++) ys[i] = ValueOf(row, yMembers[i].Trim());
                    int n = s.Points.AddXY(x, ys);
                    if (x == null || x is DBNull) s.Points[n].XValue = n + 1;
                }
            }
        }

        private static IEnumerable RowsOf(object source)
        {
            if (source == null) return null;
            var ds = source as DataSet;
            if (ds != null) return ds.Tables.Count > 0 ? ds.Tables[0].DefaultView : null;
            var dt = source as DataTable;
            if (dt != null) return dt.DefaultView;
            return source as IEnumerable;
        }

        private static object ValueOf(object row, string member)
        {
            var drv = row as DataRowView;
            if (drv != null) return drv.Row.Table.Columns.Contains(member) ? drv[member] : null;
            var dr = row as DataRow;
            if (dr != null) return dr.Table.Columns.Contains(member) ? dr[member] : null;
            PropertyDescriptor pd = TypeDescriptor.GetProperties(row).Find(member, true);
            return pd == null ? null : pd.GetValue(row);
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            Render(e.Graphics, ClientRectangle, true);
        }

        protected override void OnMouseMove(MouseEventArgs e)
        {
            base.OnMouseMove(e);
            string text = null;
            double best = 36; // within 6 pixels
            foreach (var t in toolTipTargets)
            {
                double dx = t.Key.X - e.X, dy = t.Key.Y - e.Y, d = dx * dx + dy * dy;
                if (d <= best) { best = d; text = t.Value; }
            }
            if (text == shownToolTip) return;
            shownToolTip = text;
            if (string.IsNullOrEmpty(text)) toolTip.Hide(this);
            else toolTip.Show(text, this, e.X + 12, e.Y + 12);
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing) toolTip.Dispose();
            base.Dispose(disposing);
        }

        /// <summary>Draws the whole chart into bounds of g (screen or printer).</summary>
        internal void Render(Graphics g, Rectangle bounds, bool onScreen)
        {
            if (bindPending) DataBind();
            if (onScreen) toolTipTargets.Clear();
            g.SmoothingMode = SmoothingMode.AntiAlias;
            using (var back = new SolidBrush(BackColor)) g.FillRectangle(back, bounds);
            if (ChartAreas.Count == 0) return;

            Font font = Font;
            Rectangle rest = bounds;
            rest.Inflate(-4, -4);

            // Legends take their docked side first.
            foreach (Legend legend in Legends)
                rest = DrawLegend(g, legend, rest, font);

            // Chart areas share what is left, stacked from top to bottom.
            int h = rest.Height / ChartAreas.Count;
            for (int i = 0; i < ChartAreas.Count; i++)
            {
                var areaRect = new Rectangle(rest.X, rest.Y + i * h, rest.Width, h);
                DrawArea(g, ChartAreas[i], i == 0, areaRect, font, onScreen);
            }
        }

        private IEnumerable<Series> SeriesOfArea(ChartArea area, bool first)
        {
            foreach (Series s in Series)
            {
                bool inArea = string.IsNullOrEmpty(s.ChartArea) ? first : s.ChartArea == area.Name;
                if (inArea) yield return s;
            }
        }

        private IEnumerable<Series> SeriesOfLegend(Legend legend)
        {
            bool first = Legends.Count > 0 && ReferenceEquals(Legends[0], legend);
            foreach (Series s in Series)
            {
                bool inLegend = string.IsNullOrEmpty(s.Legend) ? first : s.Legend == legend.Name;
                if (inLegend) yield return s;
            }
        }

        private Color ColorOf(Series s)
        {
            if (!s.Color.IsEmpty) return s.Color;
            int i = Series.IndexOf(s);
            return Palette[(i < 0 ? 0 : i) % Palette.Length];
        }

        private Rectangle DrawLegend(Graphics g, Legend legend, Rectangle rest, Font font)
        {
            var items = new List<Series>(SeriesOfLegend(legend));
            if (items.Count == 0) return rest;
            const int sample = 24, gap = 14;
            int lineH = (int)Math.Ceiling(g.MeasureString("Ag", font).Height) + 2;
            bool horizontal = legend.Docking == Docking.Bottom || legend.Docking == Docking.Top;

            var widths = new List<int>();
            foreach (Series s in items)
                widths.Add(sample + 4 + (int)Math.Ceiling(g.MeasureString(TextOf(s), font).Width));

            // Lay the items out in rows (top/bottom) or one column (left/right).
            var places = new List<Point>();
            int usedW = 0, usedH;
            if (horizontal)
            {
                int x = 0, y = 0, rowW = 0;
                var rowStarts = new List<int> { 0 };
                var rowWidths = new List<int>();
                for (int i = 0; i < items.Count; i++)
                {
                    if (x > 0 && x + widths[i] > rest.Width) { rowWidths.Add(rowW); x = 0; y += lineH; rowStarts.Add(i); }
                    places.Add(new Point(x, y));
                    x += widths[i] + gap; rowW = x - gap;
                }
                rowWidths.Add(rowW);
                usedH = y + lineH;
                // Centre each row.
                for (int r = 0; r < rowStarts.Count; r++)
                {
                    int end = r + 1 < rowStarts.Count ? rowStarts[r + 1] : items.Count;
                    int shift = Math.Max(0, (rest.Width - rowWidths[r]) / 2);
                    for (int i = rowStarts[r]; i < end; i++) places[i] = new Point(places[i].X + shift, places[i].Y);
                }
                usedW = rest.Width;
            }
            else
            {
                for (int i = 0; i < items.Count; i++) { places.Add(new Point(0, i * lineH)); usedW = Math.Max(usedW, widths[i]); }
                usedH = items.Count * lineH;
            }

            Rectangle box;
            switch (legend.Docking)
            {
                case Docking.Top: box = new Rectangle(rest.X, rest.Y, rest.Width, usedH); rest = new Rectangle(rest.X, rest.Y + usedH + 4, rest.Width, rest.Height - usedH - 4); break;
                case Docking.Bottom: box = new Rectangle(rest.X, rest.Bottom - usedH, rest.Width, usedH); rest = new Rectangle(rest.X, rest.Y, rest.Width, rest.Height - usedH - 4); break;
                case Docking.Left: box = new Rectangle(rest.X, rest.Y + (rest.Height - usedH) / 2, usedW, usedH); rest = new Rectangle(rest.X + usedW + 6, rest.Y, rest.Width - usedW - 6, rest.Height); break;
                default: box = new Rectangle(rest.Right - usedW, rest.Y + (rest.Height - usedH) / 2, usedW, usedH); rest = new Rectangle(rest.X, rest.Y, rest.Width - usedW - 6, rest.Height); break;
            }

            using (var textBrush = new SolidBrush(ForeColor))
            {
                for (int i = 0; i < items.Count; i++)
                {
                    Series s = items[i];
                    int x = box.X + places[i].X, y = box.Y + places[i].Y, mid = y + lineH / 2;
                    Color c = ColorOf(s);
                    if (s.ChartType == SeriesChartType.Point)
                        using (var b = new SolidBrush(c)) g.FillEllipse(b, x + sample / 2 - 4, mid - 4, 8, 8);
                    else
                        using (var p = new Pen(c, Math.Max(1, Math.Min(s.BorderWidth, 5)))) g.DrawLine(p, x, mid, x + sample, mid);
                    g.DrawString(TextOf(s), font, textBrush, x + sample + 4, y + 1);
                    // Every separator style other than None gives the same thin, half-transparent
                    // line here, whereas MS Chart draws each LegendSeparatorStyle (Line,
                    // ThickLine, DoubleLine, DashLine, DotLine, GradientLine, ThickGradientLine)
                    // in its own way.
                    if (legend.ItemColumnSeparator != LegendSeparatorStyle.None && horizontal && i + 1 < items.Count && places[i + 1].Y == places[i].Y)
                        using (var sep = new Pen(Color.FromArgb(120, legend.ItemColumnSeparatorColor)))
                        {
                            int sx = x + widths[i] + gap / 2;
                            g.DrawLine(sep, sx, y + 2, sx, y + lineH - 2);
                        }
                }
            }
            return rest;
        }

        private static string TextOf(Series s)
        {
            return string.IsNullOrEmpty(s.LegendText) ? s.Name : s.LegendText;
        }

        private void DrawArea(Graphics g, ChartArea area, bool first, Rectangle rect, Font font, bool onScreen)
        {
            var series = new List<Series>(SeriesOfArea(area, first));

            double xMin, xMax, yMin, yMax;
            Range(series, true, area.AxisX, out xMin, out xMax);
            Range(series, false, area.AxisY, out yMin, out yMax);
            double xStep = Step(area.AxisX.Interval, xMin, xMax);
            double yStep = Step(area.AxisY.Interval, yMin, yMax);

            float textH = g.MeasureString("Ag", font).Height;
            float yLabelW = 0;
            foreach (double v in Ticks(yMin, yMax, yStep))
                yLabelW = Math.Max(yLabelW, g.MeasureString(Fmt(v), font).Width);

            float left = rect.X + 6 + yLabelW + (string.IsNullOrEmpty(area.AxisY.Title) ? 0 : textH + 4);
            float bottom = rect.Bottom - 6 - textH - (string.IsNullOrEmpty(area.AxisX.Title) ? 0 : textH + 4);
            float right = rect.Right - 12, top = rect.Y + textH / 2 + 4;
            if (right - left < 10 || bottom - top < 10) return;
            var plot = new RectangleF(left, top, right - left, bottom - top);

            Func<double, float> px = v => (float)(plot.X + (v - xMin) / (xMax - xMin) * plot.Width);
            Func<double, float> py = v => (float)(plot.Bottom - (v - yMin) / (yMax - yMin) * plot.Height);

            using (var grid = new Pen(Color.FromArgb(200, 200, 200)))
            using (var axis = new Pen(Color.Black))
            using (var textBrush = new SolidBrush(ForeColor))
            {
                var centre = new StringFormat { Alignment = StringAlignment.Center };
                var rightAlign = new StringFormat { Alignment = StringAlignment.Far, LineAlignment = StringAlignment.Center };
                float lastLabelRight = float.MinValue;
                foreach (double v in Ticks(xMin, xMax, xStep))
                {
                    float x = px(v);
                    g.DrawLine(grid, x, plot.Top, x, plot.Bottom);
                    g.DrawLine(axis, x, plot.Bottom, x, plot.Bottom + 3);
                    string label = Fmt(v);
                    float w = g.MeasureString(label, font).Width;
                    if (x - w / 2 > lastLabelRight + 2)
                    {
                        g.DrawString(label, font, textBrush, x, plot.Bottom + 3, centre);
                        lastLabelRight = x + w / 2;
                    }
                }
                float lastLabelTop = float.MaxValue;
                foreach (double v in Ticks(yMin, yMax, yStep))
                {
                    float y = py(v);
                    g.DrawLine(grid, plot.Left, y, plot.Right, y);
                    g.DrawLine(axis, plot.Left - 3, y, plot.Left, y);
                    if (y + textH / 2 < lastLabelTop - 1)
                    {
                        g.DrawString(Fmt(v), font, textBrush, plot.Left - 4, y, rightAlign);
                        lastLabelTop = y - textH / 2;
                    }
                }
                g.DrawLine(axis, plot.Left, plot.Top, plot.Left, plot.Bottom);
                g.DrawLine(axis, plot.Left, plot.Bottom, plot.Right, plot.Bottom);

                if (!string.IsNullOrEmpty(area.AxisX.Title))
                    g.DrawString(area.AxisX.Title, font, textBrush, plot.X + plot.Width / 2, plot.Bottom + 4 + textH, centre);
                if (!string.IsNullOrEmpty(area.AxisY.Title))
                {
                    GraphicsState state = g.Save();
                    float cx = rect.X + 4 + textH / 2, cy = plot.Y + plot.Height / 2;
                    g.TranslateTransform(cx, cy);
                    // Any orientation other than Horizontal and Rotated90 turns the title by 270
                    // degrees here, Stacked included, whereas MS Chart draws a Stacked title with
                    // its letters one under another.
                    if (area.AxisY.TextOrientation != TextOrientation.Horizontal)
                        g.RotateTransform(area.AxisY.TextOrientation == TextOrientation.Rotated90 ? 90 : 270);
                    g.DrawString(area.AxisY.Title, font, textBrush, 0, -textH / 2, centre);
                    g.Restore(state);
                }

                Region clip = g.Clip;
                g.SetClip(RectangleF.Inflate(plot, 1, 1));
                foreach (Series s in series)
                {
                    var pts = new List<PointF>();
                    var labels = new List<KeyValuePair<PointF, DataPoint>>();
                    foreach (DataPoint p in s.Points)
                    {
                        if (p.IsEmpty || p.YValues == null || p.YValues.Length == 0) continue;
                        if (double.IsNaN(p.XValue) || double.IsNaN(p.YValues[0])) continue;
                        var pt = new PointF(px(p.XValue), py(p.YValues[0]));
                        pts.Add(pt);
                        labels.Add(new KeyValuePair<PointF, DataPoint>(pt, p));
                    }
                    Color c = ColorOf(s);
                    if (s.ChartType == SeriesChartType.Point)
                    {
                        float m = Math.Max(2, s.MarkerSize);
                        using (var b = new SolidBrush(c))
                            foreach (PointF pt in pts) g.FillEllipse(b, pt.X - m / 2, pt.Y - m / 2, m, m);
                    }
                    else if (pts.Count >= 2)
                    {
                        using (var pen = new Pen(c, Math.Max(1, s.BorderWidth)) { LineJoin = LineJoin.Round })
                        {
                            if (s.ChartType == SeriesChartType.Spline) g.DrawCurve(pen, pts.ToArray(), 0.5f);
                            else g.DrawLines(pen, pts.ToArray());
                        }
                    }
                    foreach (var l in labels)
                    {
                        // Label and ToolTip are drawn and shown exactly as set, whereas MS Chart
                        // first replaces keywords in them such as #VALY or #VALX with the point's
                        // values.
                        if (!string.IsNullOrEmpty(l.Value.Label))
                        {
                            SizeF sz = g.MeasureString(l.Value.Label, font);
                            g.DrawString(l.Value.Label, font, textBrush, l.Key.X - sz.Width / 2, l.Key.Y - sz.Height - 3);
                        }
                        if (onScreen && !string.IsNullOrEmpty(l.Value.ToolTip))
                            toolTipTargets.Add(new KeyValuePair<PointF, string>(l.Key, l.Value.ToolTip));
                    }
                }
                g.Clip = clip;
            }
        }

        private static void Range(List<Series> series, bool x, Axis axis, out double min, out double max)
        {
            min = axis.Minimum; max = axis.Maximum;
            if (!double.IsNaN(min) && !double.IsNaN(max) && max > min) return;
            double dMin = double.MaxValue, dMax = double.MinValue;
            foreach (Series s in series)
                foreach (DataPoint p in s.Points)
                {
                    if (p.IsEmpty || p.YValues == null || p.YValues.Length == 0) continue;
                    double v = x ? p.XValue : p.YValues[0];
                    if (double.IsNaN(v)) continue;
                    dMin = Math.Min(dMin, v); dMax = Math.Max(dMax, v);
                }
            if (dMin > dMax) { dMin = 0; dMax = 1; }
            if (double.IsNaN(min)) min = x ? dMin : Math.Min(0, dMin);
            if (double.IsNaN(max) || max <= min) max = Math.Max(dMax, min + 1);
            if (max <= min) max = min + 1;
        }

        private static double Step(double interval, double min, double max)
        {
            if (interval > 0 && !double.IsNaN(interval) && (max - min) / interval <= 1000) return interval;
            double raw = (max - min) / 10;
            double mag = Math.Pow(10, Math.Floor(Math.Log10(raw)));
            double n = raw / mag;
            return (n <= 1 ? 1 : n <= 2 ? 2 : n <= 5 ? 5 : 10) * mag;
        }

        private static IEnumerable<double> Ticks(double min, double max, double step)
        {
            double first = Math.Ceiling(min / step - 1e-9) * step;
            for (int i = 0; ; i++)
            {
                double v = first + i * step;
                if (v > max + step * 1e-9) yield break;
                yield return Math.Round(v, 10);
            }
        }

        private static string Fmt(double v)
        {
            return v.ToString("G", CultureInfo.CurrentCulture);
        }
    }

    /// <summary>Stands in for MS Chart's PrintingManager: prints the chart into a rectangle of a page.</summary>
    public class PrintingManager
    {
        private readonly Chart chart;

        internal PrintingManager(Chart chart) { this.chart = chart; }

        /// <summary>
        /// Draws the chart into position of a page. It is drawn on an image at twice the size first, then
        /// the image on the page: Mono's printing graphics place text apart from lines, an image lands whole.
        /// </summary>
        public void PrintPaint(Graphics graphics, Rectangle position)
        {
            const int k = 2;
            using (var bmp = new Bitmap(Math.Max(1, position.Width * k), Math.Max(1, position.Height * k)))
            using (var g = Graphics.FromImage(bmp))
            {
                g.ScaleTransform(k, k);
                chart.Render(g, new Rectangle(0, 0, position.Width, position.Height), false);
                graphics.DrawImage(bmp, position);
            }
        }
    }
}
