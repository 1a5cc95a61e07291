// Stands in for System.Windows.Forms.DataVisualization.Charting: a Chart control that keeps its series' points and draws them as columns, bars or a pie.
using System;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Linq;

namespace System.Windows.Forms.DataVisualization.Charting
{
    public enum SeriesChartType { Bar = 7, Column = 10, Pie = 17 }

    public abstract class ChartNamedElement
    {
        public string Name { get; set; }
    }

    public class ChartArea : ChartNamedElement { }

    public class Legend : ChartNamedElement { }

    public class Title : ChartNamedElement
    {
        public string Text { get; set; }
    }

    public class ChartNamedElementCollection<T> : Collection<T> where T : ChartNamedElement, new()
    {
        internal Control Owner;

        public T this[string name] { get { return this.First(e => e.Name == name); } }

        /// <summary>
        /// Duplicate names are accepted here, while the real chart rejects a name already present
        /// in the collection.
        /// </summary>
        public T Add(string name)
        {
            var element = new T { Name = name };
            Add(element);
            return element;
        }

        protected override void InsertItem(int index, T item) { base.InsertItem(index, item); Owner?.Invalidate(); }
        protected override void RemoveItem(int index) { base.RemoveItem(index); Owner?.Invalidate(); }
        protected override void ClearItems() { base.ClearItems(); Owner?.Invalidate(); }
    }

    public class TitleCollection : ChartNamedElementCollection<Title>
    {
        public new Title Add(string text)
        {
            var title = new Title { Name = "Title" + (Count + 1), Text = text };
            Add(title);
            return title;
        }
    }

    public class DataPoint
    {
        public double XValue { get; set; }
        public double[] YValues { get; set; }
        public string AxisLabel { get; set; } = "";
    }

    public class DataPointCollection : Collection<DataPoint>
    {
        internal Control Owner;

        // A text or date X value becomes the point's label, as in the real chart; a number is its X value.
        public int AddXY(object xValue, params object[] yValue)
        {
            var point = new DataPoint { YValues = yValue.Select(Convert.ToDouble).ToArray() };
            if (xValue is string || xValue is DateTime) { point.AxisLabel = xValue.ToString(); point.XValue = Count + 1; }
            else point.XValue = Convert.ToDouble(xValue);
            Add(point);
            return Count - 1;
        }

        public int AddY(params object[] yValue) { return AddXY((double)(Count + 1), yValue); }

        protected override void InsertItem(int index, DataPoint item) { base.InsertItem(index, item); Owner?.Invalidate(); }
        protected override void ClearItems() { base.ClearItems(); Owner?.Invalidate(); }
    }

    public class Series : ChartNamedElement
    {
        public Series() { Points = new DataPointCollection(); }
        public string ChartArea { get; set; }
        public string Legend { get; set; }
        public SeriesChartType ChartType { get; set; } = SeriesChartType.Column;
        public DataPointCollection Points { get; }
    }

    public class Chart : Control, ISupportInitialize
    {
        /// <summary>
        /// The stub's own colour cycle, not the chart's default palette.
        /// </summary>
        private static readonly Color[] Palette = { Color.SteelBlue, Color.Orange, Color.SeaGreen, Color.IndianRed, Color.MediumPurple, Color.Goldenrod, Color.Teal, Color.Gray };

        public Chart()
        {
            ChartAreas = new ChartNamedElementCollection<ChartArea> { Owner = this };
            Legends = new ChartNamedElementCollection<Legend> { Owner = this };
            Series = new SeriesCollection(this);
            Titles = new TitleCollection { Owner = this };
            BackColor = Color.White;
            SetStyle(ControlStyles.ResizeRedraw | ControlStyles.OptimizedDoubleBuffer, true);
        }

        public ChartNamedElementCollection<ChartArea> ChartAreas { get; }
        public ChartNamedElementCollection<Legend> Legends { get; }
        public SeriesCollection Series { get; }
        public TitleCollection Titles { get; }

        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            var g = e.Graphics;
            var area = ClientRectangle;
            area.Inflate(-10, -10);
            foreach (var title in Titles)
            {
                var h = (int)g.MeasureString(title.Text, Font).Height;
                g.DrawString(title.Text, Font, Brushes.Black, new RectangleF(area.X, area.Y, area.Width, h), new StringFormat { Alignment = StringAlignment.Center });
                area.Y += h; area.Height -= h;
            }
            // Series.ChartArea and Series.Legend are ignored in this stub, so all series share one
            // area, and if any series is a pie only the first pie is drawn. The real chart draws
            // each series in the chart area it names.
            var pie = Series.FirstOrDefault(s => s.ChartType == SeriesChartType.Pie);
            var entries = pie != null
                ? pie.Points.Select((p, i) => Tuple.Create(Label(p), Palette[i % Palette.Length])).ToList()
                : Series.Select((s, i) => Tuple.Create(s.Name, Palette[i % Palette.Length])).ToList();
            if (Legends.Count > 0 && entries.Count > 0)
            {
                var width = (int)entries.Max(t => g.MeasureString(t.Item1, Font).Width) + 24;
                for (int i = 0; i < entries.Count; i++)
                {
                    var y = area.Y + i * (Font.Height + 4);
                    using (var b = new SolidBrush(entries[i].Item2)) g.FillRectangle(b, area.Right - width, y + 2, 12, Font.Height - 4);
                    g.DrawString(entries[i].Item1, Font, Brushes.Black, area.Right - width + 16, y);
                }
                area.Width -= width + 10;
            }
            if (area.Width <= 0 || area.Height <= 0) return;
            if (pie != null) DrawPie(g, pie, area); else DrawBars(g, area);
        }

        private static string Label(DataPoint p) { return p.AxisLabel != "" ? p.AxisLabel : p.XValue.ToString(); }

        private void DrawPie(Graphics g, Series pie, Rectangle area)
        {
            var total = pie.Points.Sum(p => Math.Abs(p.YValues[0]));
            var side = Math.Min(area.Width, area.Height);
            var r = new Rectangle(area.X + (area.Width - side) / 2, area.Y + (area.Height - side) / 2, side, side);
            float start = -90;
            for (int i = 0; i < pie.Points.Count && total > 0; i++)
            {
                var sweep = (float)(360 * Math.Abs(pie.Points[i].YValues[0]) / total);
                using (var b = new SolidBrush(Palette[i % Palette.Length])) g.FillPie(b, r, start, sweep);
                start += sweep;
            }
        }

        // Columns rise from the bottom, bars run from the left; one slot per point index, one band per series in it.
        private void DrawBars(Graphics g, Rectangle area)
        {
            var shown = Series.Where(s => s.Points.Count > 0).ToList();
            if (shown.Count == 0) return;
            var slots = shown.Max(s => s.Points.Count);
            // The value axis here runs from 0 to the largest value with no rounded interval,
            // unlike the chart's automatic axis scaling.
            var max = Math.Max(1e-9, shown.SelectMany(s => s.Points).Max(p => p.YValues[0]));
            var horizontal = shown[0].ChartType == SeriesChartType.Bar;
            area.Height -= Font.Height + 4;
            if (horizontal) { area.X += 60; area.Width -= 60; }
            g.DrawLine(Pens.Black, area.Left, area.Bottom, area.Right, area.Bottom);
            g.DrawLine(Pens.Black, area.Left, area.Top, area.Left, area.Bottom);
            g.DrawString(max.ToString(), Font, Brushes.Black, horizontal ? area.Right - 40 : area.Left + 2, horizontal ? area.Bottom + 2 : area.Top);
            var slot = (horizontal ? area.Height : area.Width) / (float)slots;
            var band = slot * 0.8f / shown.Count;
            for (int s = 0; s < shown.Count; s++)
                using (var b = new SolidBrush(Palette[Series.IndexOf(shown[s]) % Palette.Length]))
                    for (int i = 0; i < shown[s].Points.Count; i++)
                    {
                        var p = shown[s].Points[i];
                        // Negative values give zero-length bars in this stub, whereas the chart
                        // draws them past the zero line, below it for columns or left of it for
                        // bars.
                        var length = (float)(Math.Max(0, p.YValues[0]) / max) * (horizontal ? area.Width : area.Height);
                        var offset = slot * i + slot * 0.1f + band * s;
                        if (horizontal) g.FillRectangle(b, area.Left, area.Top + offset, length, band);
                        else g.FillRectangle(b, area.Left + offset, area.Bottom - length, band, length);
                        if (s == 0)
                        {
                            if (horizontal) g.DrawString(Label(p), Font, Brushes.Black, area.Left - 58, area.Top + slot * i + slot / 2 - Font.Height / 2);
                            else g.DrawString(Label(p), Font, Brushes.Black, area.Left + slot * i, area.Bottom + 2);
                        }
                    }
        }
    }

    public class SeriesCollection : ChartNamedElementCollection<Series>
    {
        internal SeriesCollection(Chart owner) { Owner = owner; }

        protected override void InsertItem(int index, Series item) { item.Points.Owner = Owner; base.InsertItem(index, item); }
    }
}
