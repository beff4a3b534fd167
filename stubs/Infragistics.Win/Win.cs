// Stand-in for Infragistics.Win (Appearance, ValueListItem, shared enums) and Infragistics.Win.Misc
// (UltraButton, UltraLabel), built on the standard WinForms controls.
using System;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win
{
    public enum HAlign { Default, Left, Center, Right }
    public enum VAlign { Default, Top, Middle, Bottom }
    public enum DefaultableBoolean { Default, True, False }
    public enum DropDownStyle { Default, DropDown, DropDownList }
    public enum ButtonDisplayStyle { Never, Always }
    public enum UIElementButtonStyle { Default, Flat, Popup }

    public class ValueListItem
    {
        public string DisplayText { get; set; }
        public override string ToString() => DisplayText;
    }

    // Colours, image and alignment that a control takes over when the Appearance is given to it.
    public class Appearance
    {
        public object Image { get; set; }
        public HAlign ImageHAlign { get; set; }
        public VAlign ImageVAlign { get; set; }
        public HAlign TextHAlign { get; set; }
        public Color ForeColor { get; set; }
        public Color BackColor { get; set; }

        /// <summary>
        /// The appearance is copied once, when it is assigned, so later changes to its properties
        /// do not reach the control here. Infragistics appearances update their owners. An Image
        /// value that is not an Image object, such as an image list index, is ignored.
        /// </summary>
        internal void To(Control c)
        {
            if (!ForeColor.IsEmpty) c.ForeColor = ForeColor;
            if (!BackColor.IsEmpty) c.BackColor = BackColor;
            var ia = CA(ImageHAlign, ImageVAlign);
            var ta = CA(TextHAlign, 0);
            if (c is ButtonBase b)
            {
                if (Image is Image i) b.Image = i;
                b.ImageAlign = ia;
                if (TextHAlign != 0) b.TextAlign = ta;
            }
            else if (c is Label l)
            {
                if (Image is Image i) l.Image = i;
                l.ImageAlign = ia;
                if (TextHAlign != 0) l.TextAlign = ta;
            }
            else if (c is TextBox t && TextHAlign != 0)
                t.TextAlign = TextHAlign == HAlign.Right ? HorizontalAlignment.Right
                    : TextHAlign == HAlign.Center ? HorizontalAlignment.Center : HorizontalAlignment.Left;
        }

        // ContentAlignment is a 3x3 bit grid: bit (column) shifted by 4 per row.
        static ContentAlignment CA(HAlign h, VAlign v) =>
            (ContentAlignment)((1 << (h == 0 ? 1 : (int)h - 1)) << 4 * (v == 0 ? 1 : (int)v - 1));
    }
}

namespace Infragistics.Win.Misc
{
    public class UltraButton : Button
    {
        Appearance ap;
        Color back;

        public Appearance Appearance { get => ap; set { ap = value; value?.To(this); } }
        public Appearance HotTrackAppearance { get; set; }
        public bool HotTracking { get; set; }
        public bool FlatMode { get => FlatStyle == FlatStyle.Flat; set => FlatStyle = value ? FlatStyle.Flat : FlatStyle.Standard; }
        public UIElementButtonStyle ButtonStyle
        {
            get => FlatStyle == FlatStyle.Flat ? UIElementButtonStyle.Flat : FlatStyle == FlatStyle.Popup ? UIElementButtonStyle.Popup : 0;
            set => FlatStyle = value == UIElementButtonStyle.Flat ? FlatStyle.Flat : value == UIElementButtonStyle.Popup ? FlatStyle.Popup : FlatStyle.Standard;
        }
        public bool ShowFocusRect { get; set; } = true;
        /// <summary>
        /// Stored only. The button draws the same whether themes are on or off, unlike
        /// Infragistics.
        /// </summary>
        public bool SupportThemes { get; set; } = true;
        protected override bool ShowFocusCues => ShowFocusRect && base.ShowFocusCues;

        bool Hot => HotTracking && HotTrackAppearance != null;

        // Mono's Button leaves out text that does not fit inside its 4-pixel margins (e.g. a 21x21 "+").
        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            if (Height - 8 < TextRenderer.MeasureText(Text, Font).Height)
                TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, Enabled ? ForeColor : SystemColors.GrayText,
                    TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter | TextFormatFlags.NoPadding);
        }

        protected override void OnMouseEnter(EventArgs e)
        {
            if (Hot) { back = BackColor; HotTrackAppearance.To(this); }
            base.OnMouseEnter(e);
        }

        protected override void OnMouseLeave(EventArgs e)
        {
            // Only BackColor is restored. Fore colour, image and alignment set by
            // HotTrackAppearance stay after the mouse leaves, whereas Infragistics drops the whole
            // hot-track look.
            if (Hot) BackColor = back;
            base.OnMouseLeave(e);
        }
    }

    public class UltraLabel : Label
    {
        Appearance ap;
        public Appearance Appearance { get => ap; set { ap = value; value?.To(this); } }
    }
}
