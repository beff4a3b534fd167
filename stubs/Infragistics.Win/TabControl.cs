// Stand-in for Infragistics.Win.UltraWinTabControl: a tab strip drawn over page panels, with
// shared controls that follow the selected page.
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinTabControl
{
    public class UltraTabPageControl : Panel { }

    public class UltraTabSharedControlsPage : Panel { }

    public class UltraTab
    {
        public string Text { get; set; }
        public UltraTabPageControl TabPage { get; set; }
        public Appearance Appearance { get; set; }
    }

    public class UltraTabsCollection
    {
        readonly UltraTabControl o;
        internal readonly List<UltraTab> L = new List<UltraTab>();
        internal UltraTabsCollection(UltraTabControl owner) { o = owner; }

        public void AddRange(UltraTab[] tabs)
        {
            L.AddRange(tabs);
            if (o.Created) o.Pick(o.Sel);
        }
    }

    public class UltraTabControl : Control, ISupportInitialize
    {
        const int H = 22;
        internal int Sel;
        Appearance ap;

        public UltraTabControl()
        {
            Tabs = new UltraTabsCollection(this);
            SetStyle(ControlStyles.ResizeRedraw | ControlStyles.OptimizedDoubleBuffer | ControlStyles.AllPaintingInWmPaint | ControlStyles.UserPaint, true);
        }

        public UltraTabsCollection Tabs { get; }
        public List<Control> SharedControls { get; } = new List<Control>();
        public UltraTabSharedControlsPage SharedControlsPage { get; set; }
        public Appearance Appearance { get => ap; set { ap = value; value?.To(this); } }
        public void BeginInit() { }
        public void EndInit() { }

        protected override void OnCreateControl()
        {
            base.OnCreateControl();
            Pick(Sel);
        }

        // Shows page i and moves the shared controls onto it.
        internal void Pick(int i)
        {
            if (i >= Tabs.L.Count) return;
            Sel = i;
            for (int j = 0; j < Tabs.L.Count; j++)
            {
                var p = Tabs.L[j].TabPage;
                if (p == null) continue;
                Tabs.L[j].Appearance?.To(p);
                p.Visible = j == i;
                // Each shared control is reparented to the selected page here, so its Parent
                // changes with the tab. In Infragistics it stays on SharedControlsPage.
                if (j == i) foreach (var c in SharedControls) p.Controls.Add(c);
            }
            if (SharedControlsPage != null) SharedControlsPage.Visible = false;
            PerformLayout();
            Invalidate();
        }

        protected override void OnLayout(LayoutEventArgs e)
        {
            base.OnLayout(e);
            foreach (var t in Tabs.L)
                if (t.TabPage != null) t.TabPage.Bounds = new Rectangle(1, H + 1, Width - 3, Height - H - 3);
        }

        Rectangle R(int j)
        {
            int x = 2;
            for (int k = 0; k < j; k++) x += W(k);
            int y = j == Sel ? 0 : 2;
            return new Rectangle(x, y, W(j), H - y);
        }

        int W(int j) => TextRenderer.MeasureText(Tabs.L[j].Text ?? "", Font).Width + 16;

        protected override void OnPaint(PaintEventArgs e)
        {
            var g = e.Graphics;
            g.Clear(BackColor);
            g.DrawRectangle(SystemPens.ControlDark, 0, H, Width - 1, Height - H - 1);
            for (int j = 0; j < Tabs.L.Count; j++)
            {
                var r = R(j);
                var t = Tabs.L[j];
                var bc = t.TabPage?.BackColor ?? BackColor;
                using (var b = new SolidBrush(bc)) g.FillRectangle(b, r);
                g.DrawLine(SystemPens.ControlLightLight, r.Left, r.Bottom, r.Left, r.Top);
                g.DrawLine(SystemPens.ControlLightLight, r.Left, r.Top, r.Right - 1, r.Top);
                g.DrawLine(SystemPens.ControlDark, r.Right - 1, r.Top, r.Right - 1, r.Bottom);
                if (j == Sel) using (var p = new Pen(bc)) g.DrawLine(p, r.Left + 1, H, r.Right - 2, H);
                TextRenderer.DrawText(g, t.Text, Font, r, ForeColor, TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter);
            }
        }

        protected override void OnMouseDown(MouseEventArgs e)
        {
            base.OnMouseDown(e);
            for (int j = 0; j < Tabs.L.Count; j++)
                if (R(j).Contains(e.Location)) Pick(j);
        }
    }
}
