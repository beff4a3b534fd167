// Stand-in for Infragistics.Win.UltraWinEditors (text, combo, check, numeric, colour and font editors)
// and Infragistics.Win.UltraWinMaskedEdit.MaskMode, built on the standard WinForms controls.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Globalization;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinMaskedEdit
{
    public enum MaskMode { Raw, IncludeLiterals }
}

namespace Infragistics.Win.UltraWinEditors
{
    using Infragistics.Win.UltraWinMaskedEdit;

    public enum NumericType { Integer, Double }

    public class EditorButton
    {
        public EditorButton(string key) { Key = key; }
        public string Key { get; set; }
        public string Text { get; set; }
        public int Width { get; set; }
    }

    public class EditorButtonEventArgs : EventArgs
    {
        public EditorButtonEventArgs(EditorButton b) { Button = b; }
        public EditorButton Button { get; }
    }

    public delegate void EditorButtonEventHandler(object sender, EditorButtonEventArgs e);

    // Events are held back between BeginInit and EndInit, while the designer sets the start values.
    public class UltraTextEditor : TextBox, ISupportInitialize
    {
        int init;
        Appearance ap;
        public event EventHandler ValueChanged;
        public Appearance Appearance { get => ap; set { ap = value; value?.To(this); } }
        public void BeginInit() => init++;
        public void EndInit() => init--;

        protected override void OnTextChanged(EventArgs e)
        {
            base.OnTextChanged(e);
            if (init == 0) ValueChanged?.Invoke(this, e);
        }
    }

    public class UltraCheckEditor : CheckBox { }

    public class UltraComboEditor : ComboBox, ISupportInitialize
    {
        int init;
        public event EventHandler ValueChanged, SelectionChanged;
        public void BeginInit() => init++;
        public void EndInit() => init--;

        public new Win.DropDownStyle DropDownStyle
        {
            get => base.DropDownStyle == ComboBoxStyle.DropDownList ? Win.DropDownStyle.DropDownList : Win.DropDownStyle.DropDown;
            set => base.DropDownStyle = value == Win.DropDownStyle.DropDownList ? ComboBoxStyle.DropDownList : ComboBoxStyle.DropDown;
        }

        // -1 while the typed text is not the selected item's text.
        public new int SelectedIndex
        {
            get { int i = base.SelectedIndex; return i >= 0 && GetItemText(Items[i]) == Text ? i : FindStringExact(Text); }
            set => base.SelectedIndex = value;
        }

        protected override void OnSelectedIndexChanged(EventArgs e)
        {
            base.OnSelectedIndexChanged(e);
            if (init > 0) return;
            SelectionChanged?.Invoke(this, e);
            ValueChanged?.Invoke(this, e);
        }

        // Typed text is a new value too, also when it matches an item that is not selected; text that
        // just follows the selection was reported above.
        protected override void OnTextChanged(EventArgs e)
        {
            base.OnTextChanged(e);
            if (init == 0 && (base.SelectedIndex < 0 || GetItemText(SelectedItem) != Text)) ValueChanged?.Invoke(this, e);
        }
    }

    // Lists the installed font families.
    public class UltraFontNameEditor : UltraComboEditor
    {
        public UltraFontNameEditor()
        {
            foreach (var f in FontFamily.Families) Items.Add(f.Name);
        }
    }

    // A colour swatch with the colour's name and a drop-down button; a click opens a ColorDialog.
    public class UltraColorPicker : Control, ISupportInitialize
    {
        Color c;
        public event EventHandler AfterCloseUp;

        public UltraColorPicker()
        {
            SetStyle(ControlStyles.ResizeRedraw | ControlStyles.OptimizedDoubleBuffer | ControlStyles.AllPaintingInWmPaint | ControlStyles.UserPaint, true);
            BackColor = SystemColors.Window;
        }

        public Color Color
        {
            get => c;
            set { c = value; Text = value.IsNamedColor ? value.Name : $"{value.R}, {value.G}, {value.B}"; Invalidate(); }
        }

        public void BeginInit() { }
        public void EndInit() { }

        protected override void OnTextChanged(EventArgs e)
        {
            var k = Color.FromName(Text);
            if (k.IsKnownColor) c = k;
            base.OnTextChanged(e);
            Invalidate();
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            var g = e.Graphics;
            int h = Height, b = h - 4;
            ControlPaint.DrawBorder3D(g, ClientRectangle, Border3DStyle.Sunken);
            var sw = new Rectangle(4, 4, b * 3 / 2, h - 9);
            using (var br = new SolidBrush(c)) g.FillRectangle(br, sw);
            g.DrawRectangle(Pens.Gray, sw);
            TextRenderer.DrawText(g, Text, Font, new Rectangle(sw.Right + 4, 0, Width - sw.Right - b - 6, h),
                Enabled ? ForeColor : SystemColors.GrayText, TextFormatFlags.VerticalCenter | TextFormatFlags.EndEllipsis);
            ControlPaint.DrawComboButton(g, Width - b - 2, 2, b, b, Enabled ? ButtonState.Normal : ButtonState.Inactive);
        }

        protected override void OnClick(EventArgs e)
        {
            base.OnClick(e);
            using (var d = new ColorDialog { Color = c })
                if (d.ShowDialog(this) == DialogResult.OK) Color = d.Color;
            AfterCloseUp?.Invoke(this, EventArgs.Empty);
        }
    }

    public class EditorButtonsCollection
    {
        readonly UltraNumericEditor o;
        internal EditorButtonsCollection(UltraNumericEditor owner) { o = owner; }

        public void Add(EditorButton b)
        {
            var c = new Misc.UltraButton { Text = b.Text, Width = b.Width > 0 ? b.Width : 20, Dock = DockStyle.Right, TabStop = false };
            c.Click += (s, e) => o.Clicked(b);
            o.Controls.Add(c);
        }
    }

    // A text box that holds a number between MinValue and MaxValue, with optional spin and editor buttons.
    public class UltraNumericEditor : Control, ISupportInitialize
    {
        readonly TextBox tb = new TextBox { Dock = DockStyle.Fill };
        readonly Spin sp;
        object v, min = int.MinValue, max = int.MaxValue;
        int init;
        Appearance ap;
        ButtonDisplayStyle sbs;

        public event EventHandler ValueChanged;
        public event EditorButtonEventHandler EditorButtonClick;

        public UltraNumericEditor()
        {
            ButtonsRight = new EditorButtonsCollection(this);
            sp = new Spin(d => Value = D(v) + d) { Dock = DockStyle.Right, Width = 16, Visible = false };
            Controls.Add(tb);
            Controls.Add(sp);
            tb.TextChanged += (s, e) => Parse();
            tb.Leave += (s, e) => tb.Text = Convert.ToString(v, CultureInfo.CurrentCulture);
            tb.KeyPress += (s, e) => e.Handled = !char.IsControl(e.KeyChar) && !char.IsDigit(e.KeyChar) && e.KeyChar != '-'
                && !(NumericType == NumericType.Double && CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator.IndexOf(e.KeyChar) >= 0);
            Value = 0;
            Height = tb.PreferredHeight;
        }

        public EditorButtonsCollection ButtonsRight { get; }
        public NumericType NumericType { get; set; }
        public object MinValue { get => min; set => min = value; }
        public object MaxValue { get => max; set => max = value; }
        /// <summary>
        /// MaskClipMode, MaskDisplayMode and PromptChar are only stored in this stub and change
        /// nothing, whereas the Infragistics editor uses them for its masked display and clipboard
        /// text.
        /// </summary>
        public MaskMode MaskClipMode { get; set; }
        public MaskMode MaskDisplayMode { get; set; }
        public char PromptChar { get; set; }
        public Appearance Appearance { get => ap; set { ap = value; value?.To(tb); } }
        public int SelectionStart { get => tb.SelectionStart; set => tb.SelectionStart = value; }
        public override string Text { get => tb.Text; set => tb.Text = value; }

        public ButtonDisplayStyle SpinButtonDisplayStyle
        {
            get => sbs;
            // In this stub any style other than Always hides the spin buttons for good, whereas
            // Infragistics also shows them on mouse-over or focus for the styles named that way.
            set { sbs = value; sp.Visible = value == ButtonDisplayStyle.Always; }
        }

        // Accepts any number or numeric string; it is clamped to the range and stored as NumericType.
        public object Value
        {
            get => v;
            set
            {
                double d = Math.Max(D(min), Math.Min(D(max), D(value)));
                tb.Text = Convert.ToString(NumericType == NumericType.Double ? d : Math.Round(d), CultureInfo.CurrentCulture);
            }
        }

        public void BeginInit() => init++;
        public void EndInit() => init--;

        static double D(object o) => Convert.ToDouble(o, CultureInfo.CurrentCulture);

        void Parse()
        {
            if (!double.TryParse(tb.Text, NumberStyles.Float, CultureInfo.CurrentCulture, out double d) || d < D(min) || d > D(max)) return;
            object n = NumericType == NumericType.Double ? (object)d : (int)Math.Round(d);
            if (n.Equals(v)) return;
            v = n;
            if (init == 0) ValueChanged?.Invoke(this, EventArgs.Empty);
        }

        internal void Clicked(EditorButton b) => EditorButtonClick?.Invoke(this, new EditorButtonEventArgs(b));

        // Up/down arrows: the upper half steps +1, the lower half -1.
        class Spin : Control
        {
            readonly Action<int> step;
            public Spin(Action<int> s) { step = s; SetStyle(ControlStyles.ResizeRedraw, true); }

            protected override void OnPaint(PaintEventArgs e)
            {
                int h = Height / 2;
                ControlPaint.DrawScrollButton(e.Graphics, 0, 0, Width, h, ScrollButton.Up, ButtonState.Normal);
                ControlPaint.DrawScrollButton(e.Graphics, 0, h, Width, Height - h, ScrollButton.Down, ButtonState.Normal);
            }

            protected override void OnMouseDown(MouseEventArgs e)
            {
                base.OnMouseDown(e);
                step(e.Y < Height / 2 ? 1 : -1);
            }
        }
    }
}
