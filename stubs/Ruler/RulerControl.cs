// Stand-in for the Ruler control (namespace Rulers): an inch ruler beside the label canvas.
using System.Drawing;
using System.Windows.Forms;

namespace Rulers
{
    public enum RulerOrientation { Horizontal, Vertical }

    public class RulerControl : Control
    {
        RulerOrientation o;
        double z = 1;

        public RulerControl()
        {
            SetStyle(ControlStyles.ResizeRedraw | ControlStyles.OptimizedDoubleBuffer | ControlStyles.AllPaintingInWmPaint | ControlStyles.UserPaint, true);
            BackColor = SystemColors.Window;
        }

        public RulerOrientation Orientation { get => o; set { o = value; Invalidate(); } }
        public double ZoomFactor { get => z; set { z = value; Invalidate(); } }

        // An inch is 96 * ZoomFactor pixels; ticks at every eighth (fewer when they would crowd).
        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            var g = e.Graphics;
            bool h = o == RulerOrientation.Horizontal;
            int len = h ? Width : Height, th = h ? Height : Width;
            double step = 96 * z / 8;
            int m = 1;
            while (step * m < 4 && m < 8) m *= 2;
            var p = SystemPens.ControlText;
            for (int i = 0; i * step <= len; i += m)
            {
                int x = (int)(i * step);
                int t = i % 8 == 0 ? th : i % 4 == 0 ? th / 2 : i % 2 == 0 ? th / 3 : th / 5;
                if (h) g.DrawLine(p, x, th - t, x, th); else g.DrawLine(p, th - t, x, th, x);
                if (i % 8 == 0 && i > 0) TextRenderer.DrawText(g, (i / 8).ToString(), Font, h ? new Point(x + 1, 0) : new Point(0, x + 1), ForeColor);
            }
            if (h) g.DrawLine(p, 0, th - 1, len, th - 1); else g.DrawLine(p, th - 1, 0, th - 1, len);
        }
    }
}
