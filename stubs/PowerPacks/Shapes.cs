// Stand-in for Microsoft.VisualBasic.PowerPacks: the shape container and line shape that the project's
// designer files use, drawn plainly on the container.
using System;
using System.Collections;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Microsoft.VisualBasic.PowerPacks
{
    /// <summary>A shape drawn by its ShapeContainer.</summary>
    [ToolboxItem(false), DesignTimeVisible(false)]
    public abstract class Shape : Component
    {
        private bool _visible = true;
        private Color _borderColor = SystemColors.WindowText;
        private int _borderWidth = 1;

        public string Name { get; set; }
        public object Tag { get; set; }
        public ShapeContainer Parent { get; internal set; }
        public bool Visible { get => _visible; set { _visible = value; Parent?.Invalidate(); } }
        public Color BorderColor { get => _borderColor; set { _borderColor = value; Parent?.Invalidate(); } }
        public int BorderWidth { get => _borderWidth; set { _borderWidth = Math.Max(1, value); Parent?.Invalidate(); } }

        internal abstract void Draw(Graphics g);
    }

    /// <summary>A straight line from (X1, Y1) to (X2, Y2) in the container's coordinates.</summary>
    public class LineShape : Shape
    {
        private Point _start, _end;

        public LineShape() { }
        public LineShape(int x1, int y1, int x2, int y2) { _start = new Point(x1, y1); _end = new Point(x2, y2); }

        public int X1 { get => _start.X; set { _start.X = value; Parent?.Invalidate(); } }
        public int Y1 { get => _start.Y; set { _start.Y = value; Parent?.Invalidate(); } }
        public int X2 { get => _end.X; set { _end.X = value; Parent?.Invalidate(); } }
        public int Y2 { get => _end.Y; set { _end.Y = value; Parent?.Invalidate(); } }
        public Point StartPoint { get => _start; set { _start = value; Parent?.Invalidate(); } }
        public Point EndPoint { get => _end; set { _end = value; Parent?.Invalidate(); } }

        internal override void Draw(Graphics g)
        {
            // Every line is drawn solid with a plain pen of the border colour and width;
            // PowerPacks' LineShape also honours a BorderStyle dash pattern, which this class
            // lacks.
            using (var p = new Pen(BorderColor, BorderWidth)) g.DrawLine(p, _start, _end);
        }
    }

    /// <summary>The shapes of a container.</summary>
    public class ShapeCollection : CollectionBase
    {
        private readonly ShapeContainer _owner;
        internal ShapeCollection(ShapeContainer owner) { _owner = owner; }

        public Shape this[int index] => (Shape)List[index];
        public int Add(Shape shape) { return List.Add(shape); }
        public void AddRange(Shape[] shapes) { foreach (var s in shapes) List.Add(s); }
        public void Remove(Shape shape) { List.Remove(shape); }
        public bool Contains(Shape shape) => List.Contains(shape);

        protected override void OnInsertComplete(int index, object value) { ((Shape)value).Parent = _owner; _owner.Invalidate(); }
        protected override void OnRemoveComplete(int index, object value) { ((Shape)value).Parent = null; _owner.Invalidate(); }
    }

    /// <summary>A transparent surface (docked over its parent, behind the other controls) that draws its shapes.</summary>
    public class ShapeContainer : UserControl
    {
        public ShapeContainer()
        {
            SetStyle(ControlStyles.SupportsTransparentBackColor | ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw, true);
            BackColor = Color.Transparent;
            Dock = DockStyle.Fill;
            Shapes = new ShapeCollection(this);
        }

        public ShapeCollection Shapes { get; }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            // Shapes are only painted here, with no hit testing, so unlike PowerPacks shapes they
            // raise no Click or other mouse events of their own.
            foreach (Shape s in Shapes) if (s.Visible) s.Draw(e.Graphics);
        }
    }
}
