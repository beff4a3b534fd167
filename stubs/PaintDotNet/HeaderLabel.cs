// Stand-in for PaintDotNet.HeaderLabel: a caption followed by a horizontal rule.
using System;
using System.Drawing;
using System.Windows.Forms;

namespace PaintDotNet
{
    public class HeaderLabel : Control
    {
        public HeaderLabel()
        {
            SetStyle(ControlStyles.ResizeRedraw | ControlStyles.OptimizedDoubleBuffer | ControlStyles.AllPaintingInWmPaint
                | ControlStyles.UserPaint | ControlStyles.SupportsTransparentBackColor, true);
            TabStop = false;
        }

        protected override void OnTextChanged(EventArgs e)
        {
            base.OnTextChanged(e);
            Invalidate();
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            var g = e.Graphics;
            var f = TextFormatFlags.VerticalCenter | TextFormatFlags.NoPadding | TextFormatFlags.SingleLine;
            int x = string.IsNullOrEmpty(Text) ? 0 : TextRenderer.MeasureText(g, Text, Font, Size, f).Width + 4;
            TextRenderer.DrawText(g, Text, Font, ClientRectangle, ForeColor, f);
            int y = Height / 2;
            g.DrawLine(SystemPens.ControlDark, x, y, Width, y);
            g.DrawLine(SystemPens.ControlLightLight, x, y + 1, Width, y + 1);
        }
    }
}
