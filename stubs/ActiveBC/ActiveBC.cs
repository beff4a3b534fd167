// Stands in for the QuabeVex ActiveBC barcode ActiveX control (ProgId QuabeVex.ActiveBC): a WinForms
// control drawing BarText; ZXing.Net encodes the symbologies it has, short tables below the rest.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;
using System.Text;
using System.Windows.Forms;
using QuabeVex;
using ZXing;
using ZXing.OneD;

namespace QuabeVexActiveBC
{
    [Guid("C26D9CA8-6747-11D5-AD4B-C01857C10000"), ProgId("QuabeVex.ActiveBC")]
    public class ActiveBCControl : Control, QuabeVex.ActiveBC
    {
        string text = "";
        BarcodeType type;
        TextStyle textAlign = TextStyle.TxtCenter;
        TBARALIGN barAlign;
        ENCODE128SET set128;
        ENORIENTATION orientation;
        bool calcCheck, transparent, showCheck, showGuard = true, showStSt, showText = true, quiet = true,
            textTop, eanFull, nonPrinting, enabled = true;
        uint textColor;
        float ratio = 3;
        int jpegQuality = 90, reduction;
        stdole.IFontDisp font = new FontDisp { Name = "Arial", Size = 10, Weight = 400 };

        public ActiveBCControl()
        {
            SetStyle(ControlStyles.ResizeRedraw | ControlStyles.OptimizedDoubleBuffer | ControlStyles.AllPaintingInWmPaint, true);
        }

        void Set<T>(ref T field, T value) { field = value; Invalidate(); }

        public TextStyle TextAlign { get { return textAlign; } set { Set(ref textAlign, value); } }
        public ENORIENTATION Orientation { get { return orientation; } set { Set(ref orientation, value); } }
        public string BarText { get { return text; } set { Set(ref text, value ?? ""); } }
        public BarcodeType BarType { get { return type; } set { Set(ref type, value); } }
        public bool CalcCheck { get { return calcCheck; } set { Set(ref calcCheck, value); } }
        public bool Transparent { get { return transparent; } set { Set(ref transparent, value); } }
        public bool ShowCheck { get { return showCheck; } set { Set(ref showCheck, value); } }
        public bool ShowGuard { get { return showGuard; } set { Set(ref showGuard, value); } }
        public bool ShowStSt { get { return showStSt; } set { Set(ref showStSt, value); } }
        public bool ShowText { get { return showText; } set { Set(ref showText, value); } }
        public bool ShowQuietZone { get { return quiet; } set { Set(ref quiet, value); } }
        public uint TextColor { get { return textColor; } set { Set(ref textColor, value); } }
        public bool TextBottomTop { get { return textTop; } set { Set(ref textTop, value); } }
        public bool TxtEANFull { get { return eanFull; } set { Set(ref eanFull, value); } }
        public TBARALIGN BarAlign { get { return barAlign; } set { Set(ref barAlign, value); } }
        public ENCODE128SET Code128CharSet { get { return set128; } set { Set(ref set128, value); } }
        public float Wide2NarrowRatio { get { return ratio; } set { Set(ref ratio, value); } }
        public bool NonPrintingToTxt { get { return nonPrinting; } set { Set(ref nonPrinting, value); } }
        public int JPEGQuality { get { return jpegQuality; } set { jpegQuality = value; } }
        public int BarWidthReduction { get { return reduction; } set { Set(ref reduction, value); } }
        public bool IsBarTextOk { get { string hr; return Symbol(out hr) != null; } }
        // One pixel per module is the least that still draws every bar.
        public int MinBarcodeWidth { get { string hr; var m = Symbol(out hr); return m == null ? 0 : m.Length + (quiet ? 20 : 0); } }
        public bool IsBarSizeOk
        {
            get { return MinBarcodeWidth <= ((int)orientation % 180 == 0 ? Width : Height); }
        }

        uint IActiveBC.BackColor { get { return Ole(BackColor); } set { BackColor = Color(value); } }
        uint IActiveBC.ForeColor { get { return Ole(ForeColor); } set { ForeColor = Color(value); } }
        bool IActiveBC.Enabled { get { return enabled; } set { Enabled = enabled = value; } }
        stdole.IFontDisp IActiveBC.Font { get { return font; } set { Set(ref font, value); } }
        public void let_Font(stdole.IFontDisp ppFont) { Set(ref font, ppFont); }

        public event _IActiveBCEvents_LButtonDownEventHandler LButtonDown;
        public event _IActiveBCEvents_LButtonUpEventHandler LButtonUp;
        public event _IActiveBCEvents_AfterDrawEventHandler AfterDraw;
        public event _IActiveBCEvents_ChangeSizeEventHandler ChangeSize;
        public new event _IActiveBCEvents_MouseMoveEventHandler MouseMove;
        public event _IActiveBCEvents_LButtonDblClkEventHandler LButtonDblClk;
        public event _IActiveBCEvents_RButtonDblClkEventHandler RButtonDblClk;
        public event _IActiveBCEvents_RButtonDownEventHandler RButtonDown;
        public event _IActiveBCEvents_RButtonUpEventHandler RButtonUp;
        public new event _IActiveBCEvents_ClickEventHandler Click;
        public event _IActiveBCEvents_DblClickEventHandler DblClick;

        // Mouse flags as MK_LBUTTON 1, MK_RBUTTON 2, MK_SHIFT 4, MK_CONTROL 8, MK_MBUTTON 16.
        static int Flags()
        {
            MouseButtons b = MouseButtons;
            return ((b & MouseButtons.Left) != 0 ? 1 : 0) | ((b & MouseButtons.Right) != 0 ? 2 : 0)
                | ((ModifierKeys & Keys.Shift) != 0 ? 4 : 0) | ((ModifierKeys & Keys.Control) != 0 ? 8 : 0)
                | ((b & MouseButtons.Middle) != 0 ? 16 : 0);
        }

        protected override void OnMouseDown(MouseEventArgs e)
        {
            base.OnMouseDown(e);
            if (e.Button == MouseButtons.Left) LButtonDown?.Invoke(Flags(), e.X, e.Y);
            else if (e.Button == MouseButtons.Right) RButtonDown?.Invoke(Flags(), e.X, e.Y);
        }

        protected override void OnMouseUp(MouseEventArgs e)
        {
            base.OnMouseUp(e);
            if (e.Button == MouseButtons.Left) LButtonUp?.Invoke(Flags(), e.X, e.Y);
            else if (e.Button == MouseButtons.Right) RButtonUp?.Invoke(Flags(), e.X, e.Y);
        }

        protected override void OnMouseDoubleClick(MouseEventArgs e)
        {
            base.OnMouseDoubleClick(e);
            if (e.Button == MouseButtons.Left) LButtonDblClk?.Invoke(Flags(), e.X, e.Y);
            else if (e.Button == MouseButtons.Right) RButtonDblClk?.Invoke(Flags(), e.X, e.Y);
        }

        protected override void OnMouseMove(MouseEventArgs e) { base.OnMouseMove(e); MouseMove?.Invoke(Flags(), e.X, e.Y); }
        protected override void OnClick(EventArgs e) { base.OnClick(e); Click?.Invoke(); }
        protected override void OnDoubleClick(EventArgs e) { base.OnDoubleClick(e); DblClick?.Invoke(); }
        protected override void OnSizeChanged(EventArgs e) { base.OnSizeChanged(e); ChangeSize?.Invoke(); }
        protected override void OnPaintBackground(PaintEventArgs e) { }

        protected override void OnPaint(PaintEventArgs e)
        {
            Draw(e.Graphics, ClientRectangle, Parent?.BackColor ?? BackColor);
            AfterDraw?.Invoke();
        }

        // ---- encoding: one byte per module, 0 space, 1 bar, 2 guard bar, 3 short bar ----

        const string C39 = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ-. $/+%", CB = "0123456789-$:/.+ABCD";
        static readonly int[] EanL = { 0x0D, 0x19, 0x13, 0x3D, 0x23, 0x31, 0x2F, 0x3B, 0x37, 0x0B },
            Add5Parity = { 0x18, 0x14, 0x12, 0x11, 0x0C, 0x06, 0x03, 0x0A, 0x09, 0x05 },
            TwoOf5 = { 6, 17, 9, 24, 5, 20, 12, 3, 18, 10 },        // 5 elements, 1 = wide
            Code11 = { 1, 17, 9, 24, 5, 20, 12, 3, 18, 16, 4 },     // 0-9 and '-'
            PostNetDigits = { 24, 3, 5, 6, 9, 10, 12, 17, 18, 20 }; // 5 bars, 1 = full

        static void Need(bool ok) { if (!ok) throw new ArgumentException(); }
        static bool Digits(string s) { return s.Length > 0 && s.All(c => c >= '0' && c <= '9'); }
        static string Mod10(string s) { return OneDimensionalCodeWriter.CalculateChecksumDigitModulo10(s).Substring(s.Length); }

        // n - 1 digits get their check digit; n digits must carry the right one.
        static string Full(string s, int n)
        {
            Need(Digits(s) && (s.Length == n || s.Length == n - 1));
            string f = s.Substring(0, n - 1) + Mod10(s.Substring(0, n - 1));
            Need(s.Length < n || f == s);
            return f;
        }

        // Returns the modules of BarText in BarType, and its human-readable text; null if refused.
        byte[] Symbol(out string hr)
        {
            hr = null;
            try { return Encode(out hr); }
            catch (ArgumentException) { return null; }
        }

        byte[] Encode(out string hr)
        {
            string s = text, chk = "";
            hr = s;
            var m = new List<byte>();
            switch (type)
            {
                case BarcodeType.Interl25:
                case BarcodeType.Industr25:
                case BarcodeType.MSI:
                    Need(Digits(s));
                    if (calcCheck) chk = type == BarcodeType.MSI ? Luhn(s) : Mod10(s);
                    hr = s + (showCheck ? chk : "");
                    s += chk;
                    if (type == BarcodeType.MSI) return Bytes(new MSIWriter().encode(s));
                    if (type == BarcodeType.Interl25) return Bytes(new ITFWriter().encode(s.Length % 2 == 1 ? "0" + s : s));
                    WideNarrow(m, 6, 3, true);
                    foreach (char c in s) WideNarrow(m, TwoOf5[c - '0'], 5, true);
                    WideNarrow(m, 5, 3, true);
                    return m.ToArray();
                case BarcodeType.Code39:
                case BarcodeType.Code39Ext:
                    Need(s.Length > 0 && (type == BarcodeType.Code39Ext ? s.All(c => c < 128) : s.All(c => C39.IndexOf(c) >= 0)));
                    string d = type == BarcodeType.Code39Ext ? Extended39(s) : s;
                    if (calcCheck) chk = C39[d.Sum(c => C39.IndexOf(c)) % 43].ToString();
                    hr = Shown(s) + (showCheck ? chk : "");
                    if (showStSt) hr = "*" + hr + "*";
                    return Bytes(new Code39Writer().encode(d + chk));
                case BarcodeType.Code11:
                    Need(s.Length > 0 && s.All(c => c == '-' || c >= '0' && c <= '9'));
                    if (calcCheck)
                    {
                        chk = Check11(s, 10);
                        if (s.Length >= 10) chk += Check11(s + chk, 9);
                    }
                    hr = s + (showCheck ? chk : "");
                    WideNarrow(m, 6, 5, false);
                    foreach (char c in s + chk) WideNarrow(m, Code11[c == '-' ? 10 : c - '0'], 5, false);
                    WideNarrow(m, 6, 5, false);
                    return m.ToArray();
                case BarcodeType.Codabar:
                    string start = "A", stop = "A";
                    if (s.Length > 1 && "ABCD".IndexOf(s[0]) >= 0 && "ABCD".IndexOf(s[s.Length - 1]) >= 0)
                    {
                        start = s.Substring(0, 1); stop = s.Substring(s.Length - 1); s = s.Substring(1, s.Length - 2);
                    }
                    Need(s.Length > 0 && s.All(c => CB.IndexOf(c) >= 0 && CB.IndexOf(c) < 16));
                    if (calcCheck) chk = CB[(16 - (start + s + stop).Sum(c => CB.IndexOf(c)) % 16) % 16].ToString();
                    hr = (showStSt ? start : "") + s + (showCheck ? chk : "") + (showStSt ? stop : "");
                    return Bytes(new CodaBarWriter().encode(start + s + chk + stop));
                case BarcodeType.Code128:
                    Need(s.Length > 0);
                    hr = Shown(s);
                    var hints = new Dictionary<EncodeHintType, object>();
                    if (set128 != ENCODE128SET.C128Auto) hints[EncodeHintType.FORCE_CODE_SET] = set128.ToString().Substring(4);
                    return Bytes(new Code128Writer().encode(s, hints));
                case BarcodeType.EANAdd2:
                case BarcodeType.EANAdd5:
                    int n = type == BarcodeType.EANAdd2 ? 2 : 5;
                    Need(Digits(s) && s.Length == n);
                    int[] v = s.Select(c => c - '0').ToArray();
                    int parity = n == 2 ? (v[0] * 10 + v[1]) % 4 : Add5Parity[(3 * (v[0] + v[2] + v[4]) + 9 * (v[1] + v[3])) % 10];
                    Bits(m, 0xB, 4);
                    for (int i = 0; i < n; i++)
                    {
                        if (i > 0) Bits(m, 1, 2);
                        int l = EanL[v[i]], g = 0;
                        for (int b = 0; b < 7; b++) g |= ((l ^ 0x7F) >> b & 1) << (6 - b);   // G = reversed R
                        Bits(m, (parity >> (n - 1 - i) & 1) == 1 ? g : l, 7);
                    }
                    return m.ToArray();
                case BarcodeType.EAN8:
                    hr = Full(s, 8);
                    return Guards(new EAN8Writer().encode(hr), 0, 3, 31, 36, 64, 67);
                case BarcodeType.EAN13:
                    hr = Full(s, 13);
                    return Guards(new EAN13Writer().encode(hr), 0, 3, 45, 50, 92, 95);
                case BarcodeType.UPCA:
                    hr = Full(s, 12);
                    return Guards(new EAN13Writer().encode("0" + hr), 0, 10, 45, 50, 85, 95);
                case BarcodeType.UPCE:
                    Need(Digits(s) && (s.Length == 7 || s.Length == 8));
                    hr = s.Length == 8 ? s : s + Mod10(UPCEReader.convertUPCEtoUPCA(s + "0").Substring(0, 11));
                    return Guards(new UPCEWriter().encode(hr), 0, 3, 45, 51);
                case BarcodeType.EAN14:
                    hr = "(01)" + Full(s, 14);
                    return Gs1("01" + hr.Substring(4));
                case BarcodeType.SSCC18:
                    hr = "(00)" + Full(s, 18);
                    return Gs1("00" + hr.Substring(4));
                case BarcodeType.UCCEAN128:
                    Need(s.Length > 0 && s.All(c => c < 128));
                    d = s.Replace(")", "");
                    return Gs1((d.StartsWith("(") ? d.Substring(1) : d).Replace('(', '\u00f1'));   // FNC1 between AIs
                case BarcodeType.PostNet:
                case BarcodeType.PlaNet:
                    Need(Digits(s) && (type == BarcodeType.PostNet ? s.Length == 5 || s.Length == 9 || s.Length == 11
                        : s.Length == 11 || s.Length == 13));
                    chk = ((10 - s.Sum(c => c - '0') % 10) % 10).ToString();
                    hr = s + (showCheck ? chk : "");
                    m.AddRange(new byte[] { 1, 0 });
                    foreach (char c in s + chk)
                        for (int b = 4; b >= 0; b--)
                            m.AddRange(new byte[] { (byte)(((PostNetDigits[c - '0'] >> b & 1) == 1) == (type == BarcodeType.PostNet) ? 1 : 3), 0 });
                    m.Add(1);
                    return m.ToArray();
                case BarcodeType.Code93:
                case BarcodeType.Code93Ext:
                    Need(s.Length > 0 && (type == BarcodeType.Code93Ext ? s.All(c => c < 128) : s.All(c => C39.IndexOf(c) >= 0)));
                    hr = Shown(s);
                    return Bytes(new Code93Writer().encode(s));
                case BarcodeType.ITF14:
                    hr = Full(s, 14);
                    return Bytes(new ITFWriter().encode(hr));
            }
            throw new ArgumentException();
        }

        static byte[] Bytes(bool[] z) { return z.Select(b => (byte)(b ? 1 : 0)).ToArray(); }

        byte[] Gs1(string d)
        {
            var hints = new Dictionary<EncodeHintType, object> { { EncodeHintType.GS1_FORMAT, true } };
            return Bytes(new Code128Writer().encode(d, hints));
        }

        // Marks the bars inside the given module ranges as guard bars.
        byte[] Guards(bool[] z, params int[] ranges)
        {
            byte[] m = Bytes(z);
            for (int r = 0; showGuard && r < ranges.Length; r += 2)
                for (int i = ranges[r]; i < ranges[r + 1]; i++) m[i] *= 2;
            return m;
        }

        static void Bits(List<byte> m, int bits, int n)
        {
            for (int i = n - 1; i >= 0; i--) m.Add((byte)(bits >> i & 1));
        }

        // Elements from the high bit, 1 = wide; interleaved: each is a bar and a narrow space,
        // otherwise bars and spaces alternate and a narrow space follows.
        void WideNarrow(List<byte> m, int pattern, int n, bool barsOnly)
        {
            int wide = Math.Max(3, (int)Math.Round(2 * ratio));
            for (int i = n - 1; i >= 0; i--)
            {
                byte v = (byte)(barsOnly || (n - 1 - i) % 2 == 0 ? 1 : 0);
                m.AddRange(Enumerable.Repeat(v, (pattern >> i & 1) == 1 ? wide : 2));
                if (barsOnly) m.AddRange(new byte[2]);
            }
            if (!barsOnly) m.AddRange(new byte[2]);
        }

        static string Luhn(string s)
        {
            int sum = 0;
            for (int i = 0; i < s.Length; i++)
            {
                int d = (s[s.Length - 1 - i] - '0') * (i % 2 == 0 ? 2 : 1);
                sum += d > 9 ? d - 9 : d;
            }
            return ((10 - sum % 10) % 10).ToString();
        }

        static string Check11(string s, int maxWeight)
        {
            int sum = 0;
            for (int i = 0; i < s.Length; i++) sum += (i % maxWeight + 1) * (s[s.Length - 1 - i] == '-' ? 10 : s[s.Length - 1 - i] - '0');
            return sum % 11 == 10 ? "-" : (sum % 11).ToString();
        }

        // Full ASCII Code 39: each character as one or two characters of the basic set.
        static string Extended39(string s)
        {
            var b = new StringBuilder();
            foreach (char c in s)
            {
                if (c == ' ' || c == '-' || c == '.' || c >= '0' && c <= '9' || c >= 'A' && c <= 'Z') b.Append(c);
                else if (c == 0) b.Append("%U");
                else if (c < 27) b.Append('$').Append((char)('A' + c - 1));
                else if (c < 32) b.Append('%').Append((char)('A' + c - 27));
                else if (c < 58) b.Append('/').Append((char)('A' + c - 33));
                else if (c == ':') b.Append("/Z");
                else if (c < 64) b.Append('%').Append((char)('F' + c - 59));
                else if (c == '@') b.Append("%V");
                else if (c < 96) b.Append('%').Append((char)('K' + c - 91));
                else if (c == '`') b.Append("%W");
                else if (c < 123) b.Append('+').Append((char)('A' + c - 97));
                else b.Append('%').Append((char)('P' + c - 123));
            }
            return b.ToString();
        }

        // Control characters in the text appear as ^X when NonPrintingToTxt, otherwise not at all.
        string Shown(string s)
        {
            return string.Concat(s.Select(c => c >= 32 && c != 127 ? c.ToString() : nonPrinting ? "^" + (char)(c ^ 64) : ""));
        }

        // ---- drawing ----

        void Draw(Graphics g, Rectangle r, Color under)
        {
            using (var back = new SolidBrush(transparent ? under : BackColor)) g.FillRectangle(back, r);
            var state = g.Save();
            g.TranslateTransform(r.X + r.Width / 2f, r.Y + r.Height / 2f);
            g.RotateTransform((float)orientation);
            bool turned = (int)orientation % 180 != 0;
            int w = turned ? r.Height : r.Width, h = turned ? r.Width : r.Height;
            r = new Rectangle(-w / 2, -h / 2, w, h);
            using (Font f = TextFont())
            using (var ink = new SolidBrush(Color(textColor)))
            using (var bars = new SolidBrush(ForeColor))
            {
                string hr;
                byte[] m = Symbol(out hr);
                if (m == null)
                {
                    var centre = new StringFormat { Alignment = StringAlignment.Center, LineAlignment = StringAlignment.Center };
                    g.DrawString("Text not valid for " + type, f, ink, r, centre);
                    g.Restore(state);
                    return;
                }
                // EAN/UPC text layouts: digits outside left, under each half, outside right.
                string[] parts = null;
                if (showText && textAlign >= TextStyle.TxtEAN1 && type >= BarcodeType.EAN8 && type <= BarcodeType.UPCE && type != BarcodeType.EAN14)
                {
                    parts = type == BarcodeType.EAN13 ? new[] { hr.Substring(0, 1), hr.Substring(1, 6), hr.Substring(7), "" }
                        : type == BarcodeType.EAN8 ? new[] { "", hr.Substring(0, 4), hr.Substring(4), "" }
                        : type == BarcodeType.UPCA ? new[] { hr.Substring(0, 1), hr.Substring(1, 5), hr.Substring(6, 5), hr.Substring(11) }
                        : new[] { hr.Substring(0, 1), hr.Substring(1, 6), "", hr.Substring(7) };
                    if (textAlign == TextStyle.TxtEAN2) parts = new[] { "", parts[0] + parts[1], parts[2] + parts[3], "" };
                    if (textAlign == TextStyle.TxtEAN3) parts[3] += ">";
                }
                int ql = quiet ? 10 : 0, qr = ql;
                if (parts != null && parts[0] != "") ql = Math.Max(ql, 8);
                if (parts != null && parts[3] != "") qr = Math.Max(qr, 8);
                int total = m.Length + ql + qr;
                float mw = w >= total ? w / total : w / (float)total;
                float x0 = r.X + (barAlign == TBARALIGN.BarRight ? w - mw * total : barAlign == TBARALIGN.BarCenter ? (w - mw * total) / 2 : 0);
                float bx = x0 + ql * mw, ex = bx + m.Length * mw;
                float th = showText ? f.GetHeight(g) : 0;
                float top = r.Y + (textTop ? th : 0), bottom = r.Bottom - (textTop ? 0 : th);
                bool tuck = parts != null && showGuard && !textTop;      // text between the long guard bars
                float guardBottom = tuck ? r.Bottom - th / 2 : bottom;
                float barBottom = m.Contains((byte)2) && !tuck ? bottom - (bottom - top) / 10 : bottom;
                for (int i = 0, j; i < m.Length; i = j)
                {
                    for (j = i + 1; j < m.Length && m[j] == m[i]; j++) { }
                    if (m[i] == 0) continue;
                    float y0 = m[i] == 3 ? top + (barBottom - top) * 0.6f : top, y1 = m[i] == 2 ? guardBottom : barBottom;
                    g.FillRectangle(bars, bx + i * mw, y0, (j - i) * mw * (1 - reduction / 100f), y1 - y0);
                }
                if (showText)
                {
                    float ty = textTop ? r.Y : r.Bottom - th;
                    if (parts == null) DrawText(g, hr, f, ink, bx, ex, ty, textAlign);
                    else
                    {
                        int[] half = type == BarcodeType.EAN8 ? new[] { 3, 31, 36, 64 } : type == BarcodeType.UPCA ? new[] { 10, 45, 50, 85 }
                            : type == BarcodeType.UPCE ? new[] { 3, 45, 45, 45 } : new[] { 3, 45, 50, 92 };
                        var inside = eanFull ? TextStyle.TxtFull : TextStyle.TxtCenter;
                        DrawText(g, parts[0], f, ink, x0, bx - mw, ty, TextStyle.TxtRight);
                        DrawText(g, parts[1], f, ink, bx + half[0] * mw, bx + half[1] * mw, ty, inside);
                        DrawText(g, parts[2], f, ink, bx + half[2] * mw, bx + half[3] * mw, ty, inside);
                        DrawText(g, parts[3], f, ink, ex + mw, ex + qr * mw, ty, TextStyle.TxtLeft);
                    }
                }
            }
            g.Restore(state);
        }

        // Left, right or centred in x0..x1; TxtFull spreads the characters evenly over it.
        static void DrawText(Graphics g, string s, Font f, Brush b, float x0, float x1, float y, TextStyle align)
        {
            if (align == TextStyle.TxtFull && s.Length > 1)
            {
                float step = (x1 - x0) / s.Length;
                for (int i = 0; i < s.Length; i++) DrawText(g, s.Substring(i, 1), f, b, x0 + i * step, x0 + (i + 1) * step, y, TextStyle.TxtCenter);
                return;
            }
            var format = new StringFormat(StringFormatFlags.NoWrap | StringFormatFlags.NoClip)
            {
                Alignment = align == TextStyle.TxtLeft ? StringAlignment.Near : align == TextStyle.TxtRight ? StringAlignment.Far : StringAlignment.Center
            };
            g.DrawString(s, f, b, new RectangleF(x0, y, Math.Max(1, x1 - x0), f.GetHeight(g) * 2), format);
        }

        Font TextFont()
        {
            var style = (font.Bold ? FontStyle.Bold : 0) | (font.Italic ? FontStyle.Italic : 0)
                | (font.Underline ? FontStyle.Underline : 0) | (font.Strikethrough ? FontStyle.Strikeout : 0);
            return new Font(font.Name, (float)font.Size, style);
        }

        // OLE colours: 0x00BBGGRR, or 0x80000000 | system colour index.
        static readonly string[] SysColors = ("ScrollBar Desktop ActiveCaption InactiveCaption Menu Window WindowFrame MenuText"
            + " WindowText ActiveCaptionText ActiveBorder InactiveBorder AppWorkspace Highlight HighlightText Control ControlDark"
            + " GrayText ControlText InactiveCaptionText ControlLightLight ControlDarkDark ControlLight InfoText Info - HotTrack"
            + " GradientActiveCaption GradientInactiveCaption MenuHighlight MenuBar").Split(' ');

        static Color Color(uint c)
        {
            if ((c & 0x80000000) != 0) return System.Drawing.Color.FromKnownColor((KnownColor)Enum.Parse(typeof(KnownColor), SysColors[c & 0xFFFF]));
            return System.Drawing.Color.FromArgb((int)(c & 0xFF), (int)(c >> 8 & 0xFF), (int)(c >> 16 & 0xFF));
        }

        static uint Ole(Color c)
        {
            int i = c.IsSystemColor ? Array.IndexOf(SysColors, c.Name) : -1;
            return i >= 0 ? 0x80000000u | (uint)i : (uint)(c.R | c.G << 8 | c.B << 16);
        }

        // ---- output ----

        // Sizes are converted with lRes dots per inch; without a resolution they are pixels.
        static int Pixels(double v, int res, ENDIMENSIONS dm)
        {
            double perInch = dm == ENDIMENSIONS.dmMils ? 1000 : dm == ENDIMENSIONS.dmInches ? 1 : 25.4;
            return Math.Max(1, (int)Math.Round(dm == ENDIMENSIONS.dmPixels || res <= 0 ? v : v * res / perInch));
        }

        Bitmap Render(int w, int h, int res, bool opaque)
        {
            var bmp = new Bitmap(w, h);
            if (res > 0) bmp.SetResolution(res, res);
            using (Graphics g = Graphics.FromImage(bmp)) Draw(g, new Rectangle(0, 0, w, h), opaque ? System.Drawing.Color.White : System.Drawing.Color.Transparent);
            return bmp;
        }

        static bool IsJpeg(string ext) { return ext == ".jpg" || ext == ".jpeg"; }

        void Write(Image img, Stream s, string ext)
        {
            if (IsJpeg(ext))
            {
                var p = new EncoderParameters(1);
                p.Param[0] = new EncoderParameter(System.Drawing.Imaging.Encoder.Quality, (long)jpegQuality);
                img.Save(s, ImageCodecInfo.GetImageEncoders().First(c => c.FormatID == ImageFormat.Jpeg.Guid), p);
            }
            else img.Save(s, ext == ".png" ? ImageFormat.Png : ext == ".gif" ? ImageFormat.Gif : ext == ".tif" || ext == ".tiff" ? ImageFormat.Tiff : ImageFormat.Bmp);
        }

        public void SaveToImageFile(double cx, double cy, string name, int lRes = 0, ENDIMENSIONS dm = ENDIMENSIONS.dmPixels)
        {
            string ext = Path.GetExtension(name).ToLowerInvariant();
            using (Bitmap bmp = Render(Pixels(cx, lRes, dm), Pixels(cy, lRes, dm), lRes, IsJpeg(ext) || ext == ".bmp"))
            using (Stream s = File.Create(name)) Write(bmp, s, ext);
        }

        public object BinaryWritePicture(string pFmt, int cx, int cy)
        {
            string ext = "." + pFmt.ToLowerInvariant();
            using (Bitmap bmp = Render(cx, cy, 0, ext != ".png" && ext != ".gif"))
            using (var s = new MemoryStream()) { Write(bmp, s, ext); return s.ToArray(); }
        }

        public void PartialWritePicture(string pFileName, int x, int y, int width, int height)
        {
            string ext = Path.GetExtension(pFileName).ToLowerInvariant();
            using (Bitmap bmp = Render(Width, Height, 0, true))
            using (Bitmap part = bmp.Clone(new Rectangle(x, y, width, height), bmp.PixelFormat))
            using (Stream s = File.Create(pFileName)) Write(part, s, ext);
        }

        public void CopyToClipboard(int cx, int cy)
        {
            using (Bitmap bmp = Render(cx, cy, 0, true)) Clipboard.SetImage(bmp);
        }

        public double GetBarcodeWidth(double lModule, int xRes, int yRes, ENDIMENSIONS dm) { return MinBarcodeWidth * lModule; }
        public object GetProperty(string szProperty) { return typeof(IActiveBC).GetProperty(szProperty)?.GetValue(this, null); }
        public void AboutBox() { MessageBox.Show("ActiveBC barcode control (encoding by ZXing.Net).", "About ActiveBC"); }
        public void SetLicenseStr(string license) { throw new ArgumentException("Licence key refused.", nameof(license)); }
        public string GetHardwareID() { throw new NotSupportedException("This control has no licensing."); }

        // Printing to a device context and property pages have no counterpart here.
        static Exception NoDC() { return new NotSupportedException("ActiveBC: no printer device context or property pages here."); }
        public void BeginPrint(string name) { throw NoDC(); }
        public void DrawBarcodeToSize(double x, double y, double cx, double cy, ENDIMENSIONS dm, int hDC = 0) { throw NoDC(); }
        public void NewPage() { throw NoDC(); }
        public void EndPage() { throw NoDC(); }
        public int GetPrinterHDC() { throw NoDC(); }
        public void SetPrinterHDC(int hDC) { throw NoDC(); }
        public void EndPrint() { throw NoDC(); }
        public void ShowProperties() { throw NoDC(); }

        class FontDisp : stdole.IFontDisp
        {
            public string Name { get; set; }
            public decimal Size { get; set; }
            public bool Bold { get; set; }
            public bool Italic { get; set; }
            public bool Underline { get; set; }
            public bool Strikethrough { get; set; }
            public short Weight { get; set; }
            public short Charset { get; set; }
        }
    }
}
