// Stand-in for Infragistics.Win.UltraWinToolbars: toolbars and menus shown with WinForms ToolStrip and
// MenuStrip. Each tool key has one "root" tool in manager.Tools that holds the shared state; the tools
// placed on toolbars and menus are instances that are looked up by key when the manager renders.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinToolbars
{
    public enum DockedPosition { Top, Bottom, Left, Right }
    public enum ToolDisplayStyle { DefaultForToolType, ImageOnlyOnToolbars, TextOnlyAlways, ImageAndText }

    public class ToolClickEventArgs : EventArgs
    {
        public ToolClickEventArgs(ToolBase t) { Tool = t; }
        public ToolBase Tool { get; }
    }

    public delegate void ToolClickEventHandler(object sender, ToolClickEventArgs e);

    public class ToolAppearances
    {
        readonly ToolBase t;
        Appearance a;
        internal ToolAppearances(ToolBase o) { t = o; }
        public Appearance Appearance { get => a; set { a = value; t.Update(); } }
    }

    // Shared by every instance of a tool; a change shows at once in every toolbar and menu.
    public class SharedProps
    {
        readonly ToolBase t;
        string cap, tip;
        bool en = true, vis = true;
        ToolDisplayStyle ds;
        int w;

        internal SharedProps(ToolBase o) { t = o; AppearancesSmall = new ToolAppearances(o); }

        void S<T>(ref T f, T v) { f = v; t.Update(); }
        public string Caption { get => cap; set => S(ref cap, value); }
        public string ToolTipText { get => tip; set => S(ref tip, value); }
        public bool Enabled { get => en; set => S(ref en, value); }
        public bool Visible { get => vis; set => S(ref vis, value); }
        public ToolDisplayStyle DisplayStyle { get => ds; set => S(ref ds, value); }
        public int Width { get => w; set => S(ref w, value); }
        public ToolAppearances AppearancesSmall { get; }
    }

    public class InstanceProps
    {
        public bool IsFirstInGroup { get; set; }
    }

    public abstract class ToolBase
    {
        internal ToolBase root;
        internal UltraToolbarsManager mgr;
        internal readonly List<ToolStripItem> views = new List<ToolStripItem>();
        readonly SharedProps sp;

        protected ToolBase(string key) { Key = key; sp = new SharedProps(this); }

        public string Key { get; set; }
        public SharedProps SharedProps => R.sp;
        public InstanceProps InstanceProps { get; } = new InstanceProps();
        internal ToolBase R => root ?? this;

        internal virtual ToolStripItem Create(bool menu, ToolBase inst)
        {
            var i = menu ? (ToolStripItem)new ToolStripMenuItem() : new ToolStripButton();
            i.Click += (s, e) => Clicked();
            return i;
        }

        internal virtual void Clicked() => mgr?.Raise(this);

        internal virtual void Apply(ToolStripItem i)
        {
            i.Enabled = sp.Enabled;
            i.Available = sp.Visible;
            if (i.Tag is ToolStripSeparator sep) sep.Available = sp.Visible;
            i.ToolTipText = sp.ToolTipText;
            if (i is ToolStripControlHost)
            {
                if (sp.Width > 0) i.Width = sp.Width;
                return;
            }
            var img = sp.AppearancesSmall.Appearance?.Image as Image;
            i.Text = sp.Caption;
            i.Image = img;
            i.DisplayStyle = sp.DisplayStyle == ToolDisplayStyle.TextOnlyAlways || img == null ? ToolStripItemDisplayStyle.Text
                : sp.DisplayStyle == ToolDisplayStyle.ImageAndText || i.IsOnDropDown ? ToolStripItemDisplayStyle.ImageAndText
                : ToolStripItemDisplayStyle.Image;
        }

        internal void Update()
        {
            foreach (var i in views) Apply(i);
        }
    }

    public class ButtonTool : ToolBase
    {
        public ButtonTool(string key) : base(key) { }
    }

    // Toggles on click; tools with the same OptionSetKey act as radio buttons.
    public class StateButtonTool : ToolBase
    {
        bool chk;
        public StateButtonTool(string key) : base(key) { }
        public string OptionSetKey { get; set; }
        public bool Checked { get => ((StateButtonTool)R).chk; set => ((StateButtonTool)R).Set(value); }

        void Set(bool v)
        {
            chk = v;
            if (v && OptionSetKey != null && mgr != null)
                foreach (var o in mgr.Tools.OfType<StateButtonTool>())
                    if (o != this && o.chk && o.OptionSetKey == OptionSetKey) { o.chk = false; o.Update(); }
            Update();
        }

        internal override void Clicked()
        {
            Set(OptionSetKey != null || !chk);
            base.Clicked();
        }

        internal override void Apply(ToolStripItem i)
        {
            base.Apply(i);
            if (i is ToolStripButton b) b.Checked = chk;
            if (i is ToolStripMenuItem m) m.Checked = chk;
        }
    }

    public class PopupMenuTool : ToolBase
    {
        public PopupMenuTool(string key) : base(key) { Tools = new ToolsCollection(null, () => mgr?.Changed()); }
        public ToolsCollection Tools { get; }

        internal override ToolStripItem Create(bool menu, ToolBase inst)
        {
            var d = menu ? (ToolStripDropDownItem)new ToolStripMenuItem() : new ToolStripDropDownButton();
            mgr.AddItems(d.DropDownItems, Tools, true);
            return d;
        }

        internal override void Clicked() { }
    }

    // Shows its colour under its image; a click opens a ColorDialog.
    public class PopupColorPickerTool : ToolBase
    {
        Color c = Color.Black;
        public PopupColorPickerTool(string key) : base(key) { }

        public Color SelectedColor
        {
            get => ((PopupColorPickerTool)R).c;
            set { var r = (PopupColorPickerTool)R; r.c = value; r.Update(); }
        }

        internal override void Apply(ToolStripItem i)
        {
            base.Apply(i);
            var b = new Bitmap(16, 16);
            using (var g = Graphics.FromImage(b))
            using (var br = new SolidBrush(c))
                if (i.Image != null)
                {
                    g.DrawImage(i.Image, 0, 0, 16, 16);
                    g.FillRectangle(br, 0, 12, 16, 4);
                }
                else
                {
                    g.FillRectangle(br, 1, 1, 14, 14);
                    g.DrawRectangle(Pens.Gray, 1, 1, 13, 13);
                }
            i.Image = b;
            if (i.DisplayStyle == ToolStripItemDisplayStyle.Text) i.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText;
        }

        /// <summary>
        /// Opens a modal ColorDialog, whereas the Infragistics tool drops down a colour palette.
        /// </summary>
        internal override void Clicked()
        {
            using (var d = new ColorDialog { Color = c })
                if (d.ShowDialog() == DialogResult.OK)
                {
                    SelectedColor = d.Color;
                    base.Clicked();
                }
        }
    }

    // Hosts a control (e.g. a combo) on a toolbar.
    public class ControlContainerTool : ToolBase
    {
        public ControlContainerTool(string key) : base(key) { }
        public Control Control { get; set; }

        internal override ToolStripItem Create(bool menu, ToolBase inst)
        {
            var c = Control ?? ((ControlContainerTool)inst).Control;
            return c == null ? (ToolStripItem)new ToolStripLabel() : new ToolStripControlHost(c);
        }
    }

    public class ToolsCollection : IEnumerable<ToolBase>
    {
        readonly List<ToolBase> l = new List<ToolBase>();
        readonly UltraToolbarsManager m;
        readonly Action changed;
        internal ToolsCollection(UltraToolbarsManager owner, Action ch) { m = owner; changed = ch; }

        public void AddRange(ToolBase[] tools)
        {
            foreach (var t in tools) { l.Add(t); if (m != null) t.mgr = m; }
            changed();
        }

        public ToolBase this[string key] => l.Find(t => t.Key == key) ?? throw new KeyNotFoundException(key);
        public bool Exists(string key) => l.Exists(t => t.Key == key);
        public IEnumerator<ToolBase> GetEnumerator() => l.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => l.GetEnumerator();
    }

    public class ToolbarOptions
    {
        /// <summary>
        /// The stub acts on neither option: strips have no grip and never float. Infragistics uses
        /// these to allow or block customizing and floating a toolbar.
        /// </summary>
        public DefaultableBoolean AllowCustomize { get; set; }
        public DefaultableBoolean AllowFloating { get; set; }
    }

    public class UltraToolbar
    {
        internal UltraToolbarsManager mgr;
        bool vis = true;

        public UltraToolbar(string key) { Key = key; Tools = new ToolsCollection(null, () => mgr?.Changed()); }
        public string Key { get; set; }
        public string Text { get; set; }
        public bool IsMainMenuBar { get; set; }
        public int DockedRow { get; set; }
        public int DockedColumn { get; set; }
        public DockedPosition DockedPosition { get; set; }
        public bool Visible { get => vis; set { vis = value; mgr?.Changed(); } }
        public ToolsCollection Tools { get; }
        public ToolbarOptions Settings { get; } = new ToolbarOptions();
    }

    public class ToolbarsCollection : IEnumerable<UltraToolbar>
    {
        readonly List<UltraToolbar> l = new List<UltraToolbar>();
        readonly UltraToolbarsManager m;
        internal ToolbarsCollection(UltraToolbarsManager owner) { m = owner; }

        public void AddRange(UltraToolbar[] bars)
        {
            foreach (var b in bars) { b.mgr = m; l.Add(b); }
            m.Changed();
        }

        public UltraToolbar this[string key] => l.Find(t => t.Key == key) ?? throw new KeyNotFoundException(key);
        public IEnumerator<UltraToolbar> GetEnumerator() => l.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => l.GetEnumerator();
    }

    public class ManagerToolbarSettings
    {
        public int PaddingLeft { get; set; }
        public int PaddingRight { get; set; }
        public int ToolSpacing { get; set; }
    }

    public class UltraToolbarsManager : Component, ISupportInitialize
    {
        internal readonly List<UltraToolbarsDockArea> areas = new List<UltraToolbarsDockArea>();
        readonly HashSet<ToolBase> live = new HashSet<ToolBase>();
        readonly Dictionary<string, ContextMenuStrip> pops = new Dictionary<string, ContextMenuStrip>();
        Control dwc;
        int init;

        public UltraToolbarsManager(IContainer container)
        {
            container?.Add(this);
            Tools = new ToolsCollection(this, Changed);
            Toolbars = new ToolbarsCollection(this);
        }

        public event ToolClickEventHandler ToolClick;
        public ToolsCollection Tools { get; }
        public ToolbarsCollection Toolbars { get; }
        public ManagerToolbarSettings ToolbarSettings { get; } = new ManagerToolbarSettings();
        public Control DockWithinContainer { get => dwc; set { dwc = value; Changed(); } }
        /// <summary>
        /// Stored only. This stub does no MDI merging, unlike Infragistics, where a child form's
        /// toolbars can merge into the parent's.
        /// </summary>
        public bool MdiMergeable { get; set; }
        /// <summary>
        /// Stored only. Menus here always show all their tools at once, whereas Infragistics uses
        /// this delay for personalized menus that expand to show every tool.
        /// </summary>
        public int ShowFullMenusDelay { get; set; }
        public void BeginInit() => init++;
        public void EndInit() { init--; Changed(); }

        internal void Raise(ToolBase t) => ToolClick?.Invoke(this, new ToolClickEventArgs(t));

        // Renders every toolbar again; makes dock areas in DockWithinContainer if none were given.
        internal void Changed()
        {
            if (init > 0) return;
            foreach (var t in live) t.views.Clear();
            live.Clear();
            pops.Clear();
            // Sides are added first so the top and bottom areas, docked after them, span the full width.
            if (areas.Count == 0 && dwc != null)
                foreach (var p in Toolbars.Select(b => b.DockedPosition).Distinct().OrderByDescending(x => x))
                {
                    var a = new UltraToolbarsDockArea { DockedPosition = p, Auto = true, mgr = this };
                    areas.Add(a);
                    dwc.Controls.Add(a);
                }
            foreach (var a in areas) a.Build();
        }

        internal void AddItems(ToolStripItemCollection items, ToolsCollection tools, bool menu)
        {
            int s = ToolbarSettings.ToolSpacing;
            foreach (var i in tools)
            {
                var r = Tools.Exists(i.Key) ? Tools[i.Key] : i;
                if (r != i) i.root = r;
                r.mgr = this;
                var sep = i.InstanceProps.IsFirstInGroup && items.Count > 0 ? new ToolStripSeparator() : null;
                if (sep != null) items.Add(sep);
                var it = r.Create(menu, i);
                it.Tag = sep; // the separator shows and hides with its tool
                if (!menu && s > 0) it.Margin = new Padding(s / 2, 1, s - s / 2, 2);
                items.Add(it);
                r.views.Add(it);
                live.Add(r);
                r.Apply(it);
            }
        }

        // Shows a PopupMenuTool's tools as a context menu at the mouse.
        public void ShowPopup(string key)
        {
            if (!pops.TryGetValue(key, out var m))
            {
                m = new ContextMenuStrip();
                AddItems(m.Items, ((PopupMenuTool)Tools[key]).Tools, true);
                pops[key] = m;
            }
            m.Show(Cursor.Position);
        }
    }

    // Docks to its side of the parent and shows the manager's toolbars for that side, one strip per row.
    public class UltraToolbarsDockArea : Panel
    {
        internal UltraToolbarsManager mgr;
        internal bool Auto;
        DockedPosition pos;

        public UltraToolbarsDockArea() { DockedPosition = DockedPosition.Top; }

        public DockedPosition DockedPosition { get => pos; set { pos = value; Dock = (DockStyle)(value + 1); } }

        public UltraToolbarsManager ToolbarsManager
        {
            get => mgr;
            set
            {
                mgr?.areas.Remove(this);
                mgr = value;
                if (value == null) return;
                foreach (var a in value.areas.Where(x => x.Auto).ToList()) { a.Parent?.Controls.Remove(a); value.areas.Remove(a); }
                value.areas.Add(this);
                value.Changed();
            }
        }

        internal void Build()
        {
            SuspendLayout();
            Controls.Clear(); // not disposed: that would dispose the controls hosted by ControlContainerTools
            bool v = pos >= DockedPosition.Left;
            int size = 0;
            var rows = mgr.Toolbars.Where(b => b.Visible && b.DockedPosition == pos)
                .OrderBy(b => b.DockedRow).ThenBy(b => b.DockedColumn).GroupBy(b => b.DockedRow).ToList();
            // The strip added last docks outermost, so row 0 goes last on the top and left sides.
            if (pos == DockedPosition.Top || pos == DockedPosition.Left) rows.Reverse();
            foreach (var row in rows)
            {
                bool menu = row.Any(b => b.IsMainMenuBar);
                var ts = menu ? new MenuStrip() : new ToolStrip { GripStyle = ToolStripGripStyle.Hidden };
                ts.Dock = Dock;
                if (v) ts.LayoutStyle = ToolStripLayoutStyle.VerticalStackWithOverflow;
                if (!menu) ts.Padding = new Padding(mgr.ToolbarSettings.PaddingLeft, 0, mgr.ToolbarSettings.PaddingRight, 0);
                // Toolbars that share a row are merged into one strip, with separators between
                // them. Infragistics draws each as its own toolbar.
                foreach (var b in row)
                {
                    if (ts.Items.Count > 0) ts.Items.Add(new ToolStripSeparator());
                    mgr.AddItems(ts.Items, b.Tools, menu);
                }
                Controls.Add(ts);
                size += v ? ts.PreferredSize.Width : ts.PreferredSize.Height;
            }
            if (v) Width = size; else Height = size;
            ResumeLayout();
        }
    }
}
