// Stand-in for the two shapes of the Visual Basic Power Packs that 004 draws (a container and its
// ovals), which can't be had here: only the members 004's designer and code use. The container
// paints each oval in its fill colour and raises MouseHover/MouseLeave on the oval under the pointer.
namespace Microsoft.VisualBasic.PowerPacks
{
    using System;
    using System.Collections.Generic;
    using System.Drawing;
    using System.Windows.Forms;

    public enum FillStyle { Transparent, Solid }

    public class ShapeContainer : Control
    {
        private Shape hovered;

        public ShapeContainer()
        {
            SetStyle(ControlStyles.SupportsTransparentBackColor | ControlStyles.UserPaint | ControlStyles.AllPaintingInWmPaint, true);
            BackColor = Color.Transparent;
            Shapes = new ShapeCollection(this);
        }

        public ShapeCollection Shapes { get; private set; }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            foreach (Shape shape in Shapes.Items)
                shape.Paint(e.Graphics);
        }

        protected override void OnMouseMove(MouseEventArgs e)
        {
            base.OnMouseMove(e);
            // The Power Packs raise MouseHover only after the pointer rests on a shape for the
            // system hover time. This stub raises it as soon as a move puts the pointer inside the
            // shape's bounding rectangle.
            Shape under = Shapes.Items.FindLast(s => s.Bounds.Contains(e.Location));
            if (under == hovered)
                return;
            if (hovered != null)
                hovered.RaiseMouseLeave();
            hovered = under;
            if (hovered != null)
                hovered.RaiseMouseHover();
        }

        protected override void OnMouseLeave(EventArgs e)
        {
            base.OnMouseLeave(e);
            if (hovered != null)
                hovered.RaiseMouseLeave();
            hovered = null;
        }
    }

    public class ShapeCollection
    {
        private readonly ShapeContainer owner;
        internal readonly List<Shape> Items = new List<Shape>();

        internal ShapeCollection(ShapeContainer owner) { this.owner = owner; }

        public void AddRange(Shape[] shapes)
        {
            foreach (Shape shape in shapes)
                shape.Parent = owner;
            Items.AddRange(shapes);
            owner.Invalidate();
        }
    }

    public abstract class Shape
    {
        public string Name { get; set; }
        public ShapeContainer Parent { get; internal set; }
        public abstract Rectangle Bounds { get; }

        public event EventHandler MouseHover;
        public event EventHandler MouseLeave;

        internal void RaiseMouseHover() { MouseHover?.Invoke(this, EventArgs.Empty); }
        internal void RaiseMouseLeave() { MouseLeave?.Invoke(this, EventArgs.Empty); }

        protected internal abstract void Paint(Graphics graphics);

        protected void Invalidate()
        {
            if (Parent != null)
                Parent.Invalidate(Bounds);
        }
    }

    public class OvalShape : Shape
    {
        private Color fillColor;

        public Point Location { get; set; }
        public Size Size { get; set; }
        public Color BorderColor { get; set; } = Color.Black;
        public Color BackColor { get; set; }
        public Color SelectionColor { get; set; }
        public FillStyle FillStyle { get; set; }
        public override Rectangle Bounds { get { return new Rectangle(Location, Size); } }

        public Color FillColor
        {
            get { return fillColor; }
            set { fillColor = value; Invalidate(); }
        }

        protected internal override void Paint(Graphics graphics)
        {
            if (FillStyle == FillStyle.Solid)
                using (var brush = new SolidBrush(FillColor))
                    graphics.FillEllipse(brush, Bounds);
            using (var pen = new Pen(BorderColor))
                graphics.DrawEllipse(pen, Bounds);
        }
    }
}
