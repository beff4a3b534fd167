// Stand-in for Infragistics.Win.UltraWinStatusBar: a StatusStrip whose panels are status labels.
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinStatusBar
{
    public enum PanelSizingMode { Fixed, Spring }

    /// <summary>
    /// Built on the Windows Forms StatusStrip, with panels as ToolStripStatusLabel items; the
    /// Infragistics UltraStatusBar is its own control rather than a StatusStrip.
    /// </summary>
    public class UltraStatusBar : StatusStrip
    {
        public UltraStatusBar() { Panels = new StatusPanelsCollection(this); }
        public StatusPanelsCollection Panels { get; }
    }

    public class StatusPanelsCollection
    {
        readonly UltraStatusBar bar;
        internal StatusPanelsCollection(UltraStatusBar b) { bar = b; }
        public void AddRange(UltraStatusPanel[] panels) => bar.Items.AddRange(panels);
        public UltraStatusPanel this[string key] => bar.Items.OfType<UltraStatusPanel>().First(p => p.Key == key);
    }

    public class UltraStatusPanel : ToolStripStatusLabel
    {
        PanelSizingMode m;

        public UltraStatusPanel()
        {
            AutoSize = false;
            Width = 100;
            TextAlign = ContentAlignment.MiddleLeft;
            BorderSides = ToolStripStatusLabelBorderSides.All;
            BorderStyle = Border3DStyle.SunkenOuter;
        }

        public string Key { get; set; }
        public PanelSizingMode SizingMode { get => m; set { m = value; Spring = value == PanelSizingMode.Spring; } }
    }
}
