// Stands in for Microsoft.VisualBasic.PowerPacks shapes: a container control that draws its shapes and raises Click on the shape clicked.
using System;
using System.Collections.ObjectModel;
using System.Drawing;
using System.Windows.Forms;

namespace Microsoft.VisualBasic.PowerPacks
{
    public enum FillStyle { Transparent, Solid }

    public class ShapeContainer : Control
    {
        public ShapeContainer()
        {
            Shapes = new ShapeCollection(this);
            SetStyle(ControlStyles.ResizeRedraw | ControlStyles.OptimizedDoubleBuffer, true);
        }

        public ShapeCollection Shapes { get; }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            foreach (var shape in Shapes) shape.Draw(e.Graphics);
        }

        // The shape drawn last is on top and takes the click.
        protected override void OnMouseClick(MouseEventArgs e)
        {
            base.OnMouseClick(e);
            for (int i = Shapes.Count - 1; i >= 0; i--)
                if (Shapes[i].HitTest(e.Location)) { Shapes[i].OnClick(e); break; }
        }
    }

    public class ShapeCollection : Collection<Shape>
    {
        private readonly ShapeContainer owner;
        internal ShapeCollection(ShapeContainer owner) { this.owner = owner; }

        public void AddRange(Shape[] shapes) { foreach (var shape in shapes) Add(shape); }

        protected override void InsertItem(int index, Shape item)
        {
            base.InsertItem(index, item);
            item.Parent = owner;
            owner.Invalidate();
        }
    }

    public abstract class Shape
    {
        public string Name { get; set; }
        public ShapeContainer Parent { get; internal set; }
        /// <summary>
        /// Anchor is only stored in this stub, and nothing moves or resizes a shape when its
        /// container resizes; the real PowerPacks shapes follow their anchors.
        /// </summary>
        public AnchorStyles Anchor { get; set; } = AnchorStyles.Top | AnchorStyles.Left;
        public event EventHandler Click;

        internal abstract void Draw(Graphics g);
        internal abstract bool HitTest(Point p);
        internal void OnClick(EventArgs e) { Click?.Invoke(this, e); }
        protected void Changed() { Parent?.Invalidate(); }
    }

    public class LineShape : Shape
    {
        private int x1, y1, x2, y2;
        public int X1 { get { return x1; } set { x1 = value; Changed(); } }
        public int Y1 { get { return y1; } set { y1 = value; Changed(); } }
        public int X2 { get { return x2; } set { x2 = value; Changed(); } }
        public int Y2 { get { return y2; } set { y2 = value; Changed(); } }

        /// <summary>
        /// This stub always draws a one-pixel black line; the real LineShape draws with its
        /// BorderColor, BorderWidth and BorderStyle.
        /// </summary>
        internal override void Draw(Graphics g) { g.DrawLine(Pens.Black, x1, y1, x2, y2); }

        // Within 3 pixels of the segment.
        internal override bool HitTest(Point p)
        {
            double dx = x2 - x1, dy = y2 - y1, len2 = dx * dx + dy * dy;
            double t = len2 == 0 ? 0 : Math.Max(0, Math.Min(1, ((p.X - x1) * dx + (p.Y - y1) * dy) / len2));
            double ex = x1 + t * dx - p.X, ey = y1 + t * dy - p.Y;
            return ex * ex + ey * ey <= 9;
        }
    }

    public class RectangleShape : Shape
    {
        private Point location;
        private Size size = new Size(75, 23);
        private Color fillColor = Color.Transparent;
        private FillStyle fillStyle = FillStyle.Transparent;

        public Point Location { get { return location; } set { location = value; Changed(); } }
        public Size Size { get { return size; } set { size = value; Changed(); } }
        public Color FillColor { get { return fillColor; } set { fillColor = value; Changed(); } }
        public FillStyle FillStyle { get { return fillStyle; } set { fillStyle = value; Changed(); } }
        // Shown only with an opaque back style, which the designers never set.
        public Color BackColor { get; set; }

        internal override void Draw(Graphics g)
        {
            var r = new Rectangle(location, size);
            if (fillStyle == FillStyle.Solid)
                using (var brush = new SolidBrush(fillColor)) g.FillRectangle(brush, r);
            g.DrawRectangle(Pens.Black, r);
        }

        internal override bool HitTest(Point p) { return new Rectangle(location, size + new Size(1, 1)).Contains(p); }
    }
}
