// Stands in for System.Windows.Forms.DataVisualization.Charting (MS Chart) element classes:
// Series, DataPoint, ChartArea, Axis, Legend, their collections and enums. Only the members
// 005_MiraFen calls; Mono's DataVisualization is an empty shell that throws.
using System;
using System.Collections.ObjectModel;
using System.Drawing;

namespace System.Windows.Forms.DataVisualization.Charting
{
    public enum SeriesChartType { Point = 0, Line = 3, Spline = 4 }

    public enum Docking { Top = 0, Right = 1, Bottom = 2, Left = 3 }

    public enum LegendSeparatorStyle { None = 0, Line, ThickLine, DoubleLine, DashLine, DotLine, GradientLine, ThickGradientLine }

    public enum TextOrientation { Auto = 0, Horizontal, Rotated90, Rotated270, Stacked }

    /// <summary>Base of the named chart elements.</summary>
    public abstract class ChartNamedElement
    {
        public virtual string Name { get; set; } = "";
        public override string ToString() { return Name; }
    }

    /// <summary>Collection of named elements with the by-name indexer the code uses.</summary>
    public class ChartNamedElementCollection<T> : Collection<T> where T : ChartNamedElement
    {
        internal event EventHandler Changed;

        public T this[string name]
        {
            get
            {
                foreach (T item in this)
                    if (string.Equals(item.Name, name, StringComparison.Ordinal)) return item;
                throw new ArgumentException("A chart element with the name '" + name + "' could not be found in the '" + GetType().Name + "'.");
            }
        }

        public T FindByName(string name)
        {
            foreach (T item in this)
                if (string.Equals(item.Name, name, StringComparison.Ordinal)) return item;
            return null;
        }

        /// <summary>
        /// Inserting or replacing an element whose name is already in the collection is accepted
        /// here. MS Chart instead throws an ArgumentException saying an element with that name
        /// already exists.
        /// </summary>
        protected override void InsertItem(int index, T item) { base.InsertItem(index, item); OnChanged(); }
        protected override void RemoveItem(int index) { base.RemoveItem(index); OnChanged(); }
        protected override void SetItem(int index, T item) { base.SetItem(index, item); OnChanged(); }
        protected override void ClearItems() { base.ClearItems(); OnChanged(); }
        private void OnChanged() { Changed?.Invoke(this, EventArgs.Empty); }
    }

    public class SeriesCollection : ChartNamedElementCollection<Series> { }
    public class ChartAreaCollection : ChartNamedElementCollection<ChartArea> { }
    public class LegendCollection : ChartNamedElementCollection<Legend> { }

    public class DataPoint
    {
        public DataPoint() { YValues = new double[1]; }
        public DataPoint(double xValue, double yValue) { XValue = xValue; YValues = new[] { yValue }; }

        public double XValue { get; set; }
        public double[] YValues { get; set; }
        public bool IsEmpty { get; set; }
        public string Label { get; set; } = "";
        public string ToolTip { get; set; } = "";
    }

    public class DataPointCollection : Collection<DataPoint>
    {
        /// <summary>Adds a point; X and Y values are converted to double (a non-numeric X takes the point's position).</summary>
        public int AddXY(object xValue, params object[] yValue)
        {
            var p = new DataPoint();
            double x;
            p.XValue = ChartValues.TryToDouble(xValue, out x) ? x : Count + 1;
            if (yValue == null || yValue.Length == 0) yValue = new object[] { null };
            p.YValues = new double[yValue.Length];
            for (int i = 0; i < yValue.Length; i++)
            {
                double y;
                if (ChartValues.TryToDouble(yValue[i], out y)) p.YValues[i] = y;
                else p.IsEmpty = true;
            }
            Add(p);
            return Count - 1;
        }

        public int AddXY(double xValue, double yValue)
        {
            Add(new DataPoint(xValue, yValue));
            return Count - 1;
        }
    }

    public class Series : ChartNamedElement
    {
        public Series() { }
        public Series(string name) { Name = name; }

        /// <summary>
        /// A new series starts as a Line chart in this stub. In MS Chart a new series starts as a
        /// Column chart, so any code that leaves ChartType unset draws differently here.
        /// </summary>
        public SeriesChartType ChartType { get; set; } = SeriesChartType.Line;
        public string ChartArea { get; set; } = "";
        public string Legend { get; set; } = "";
        public string XValueMember { get; set; } = "";
        public string YValueMembers { get; set; } = "";
        public int BorderWidth { get; set; } = 1;
        public string LegendText { get; set; } = "";
        public Color Color { get; set; } = Color.Empty;
        public int MarkerSize { get; set; } = 5;
        public DataPointCollection Points { get; } = new DataPointCollection();
    }

    public class Axis
    {
        public double Minimum { get; set; } = double.NaN;
        public double Maximum { get; set; } = double.NaN;
        public double Interval { get; set; }
        public string Title { get; set; } = "";
        public TextOrientation TextOrientation { get; set; } = TextOrientation.Auto;
    }

    public class ChartArea : ChartNamedElement
    {
        public ChartArea() { }
        public ChartArea(string name) { Name = name; }

        public Axis AxisX { get; } = new Axis();
        public Axis AxisY { get; } = new Axis();
    }

    public class Legend : ChartNamedElement
    {
        public Legend() { }
        public Legend(string name) { Name = name; }

        public Docking Docking { get; set; } = Docking.Right;
        public LegendSeparatorStyle ItemColumnSeparator { get; set; } = LegendSeparatorStyle.None;
        public Color ItemColumnSeparatorColor { get; set; } = Color.Black;
        public int ItemColumnSpacing { get; set; } = 50;
    }

    internal static class ChartValues
    {
        internal static bool TryToDouble(object v, out double d)
        {
            d = 0;
            if (v == null || v is DBNull) return false;
            if (v is DateTime) { d = ((DateTime)v).ToOADate(); return true; }
            if (v is string)
                return double.TryParse((string)v, Globalization.NumberStyles.Float, Globalization.CultureInfo.CurrentCulture, out d);
            try { d = Convert.ToDouble(v, Globalization.CultureInfo.CurrentCulture); return true; }
            catch (FormatException) { return false; }
            catch (InvalidCastException) { return false; }
        }
    }
}
