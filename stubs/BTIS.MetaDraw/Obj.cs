// Stand-in for the commercial BTIS.MetaDraw control: one drawing object (shape, text, picture or
// group with its end marker), its geometry and how it paints.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.IO;
using System.Linq;
using OT = BTIS.MetaDraw.ObjectTypes;

namespace BTIS.MetaDraw
{
  [Serializable]
  class Obj
  {
    public int Id;
    public OT T;
    // Displayed bounds in logical units. The shape itself is drawn in a local box of the same size
    // (sides swapped for quarter turns), turned by Rot degrees and mirrored by Mir.
    public Rectangle B;
    public int Rot, Shadow, ShX = 5, ShY = 5;
    public bool Mir, Bold, Italic, Underline, Opened;
    public Color LineColor = Color.Black, FillColor = Color.White, BackColor = Color.White, TextColor = Color.Black, ShadowColor = Color.Gray;
    public float LineWidth, FontSize = 12;
    public LineStyle LS;
    public FillStyle FS = FillStyle.mdFilled;
    public BackStyle BS;
    public TextStyle TS;
    public TextHAlign HA;
    public TextVAlign VA;
    public ObjStatus Status;
    public string Text = "", FontName = "Arial", Tag = "";
    public Dictionary<string, object> Tags = new Dictionary<string, object>();
    // Parameters: rounded corner size, pie start/sweep angles, line/polygon vertices (fractions of the local box).
    public List<PointF> P = new List<PointF>();
    public byte[] Png;
    [NonSerialized] Image img;
    public List<Obj> Kids;
    public Obj Parent, End;

    public Image Pic => img ?? (Png == null ? null : img = Image.FromStream(new MemoryStream(Png)));

    public Obj Copy()
    {
      var c = (Obj)MemberwiseClone();
      c.Tags = new Dictionary<string, object>(Tags);
      c.P = new List<PointF>(P);
      if (Kids != null)
      {
        c.Kids = Kids.Select(k => { var x = k.Copy(); x.Parent = c; return x; }).ToList();
        c.End = End?.Copy();
        if (c.End != null) c.End.Parent = c;
      }
      return c;
    }

    public SizeF Local => Rot % 180 == 0 ? new SizeF(B.Width, B.Height) : new SizeF(B.Height, B.Width);

    public Matrix M()
    {
      var s = Local;
      var m = new Matrix();
      m.Translate(B.X + B.Width / 2f, B.Y + B.Height / 2f);
      m.Rotate(Rot);
      if (Mir) m.Scale(-1, 1);
      m.Translate(-s.Width / 2f, -s.Height / 2f);
      return m;
    }

    // The outline of the object in its local box.
    public GraphicsPath Shape()
    {
      var s = Local;
      var r = new RectangleF(PointF.Empty, s);
      var p = new GraphicsPath();
      switch (T)
      {
        case OT.mdEllipse: p.AddEllipse(r); break;
        case OT.mdPie: p.AddPie(0, 0, Math.Max(s.Width, 1), Math.Max(s.Height, 1), P[0].X, P[0].Y); break;
        case OT.mdRoundedRectangle:
          float d = Math.Min(P[0].X, Math.Min(s.Width, s.Height));
          if (d < 1) { p.AddRectangle(r); break; }
          p.AddArc(0, 0, d, d, 180, 90);
          p.AddArc(s.Width - d, 0, d, d, 270, 90);
          p.AddArc(s.Width - d, s.Height - d, d, d, 0, 90);
          p.AddArc(0, s.Height - d, d, d, 90, 90);
          p.CloseFigure();
          break;
        case OT.mdLine:
        case OT.mdPolygon:
          var pts = P.Select(q => new PointF(q.X * s.Width, q.Y * s.Height)).ToArray();
          if (T == OT.mdPolygon && pts.Length > 2) p.AddPolygon(pts); else p.AddLines(pts);
          break;
        default: p.AddRectangle(r); break;
      }
      return p;
    }

    public float Em(float lpi) => Math.Max(0.5f, FontSize * lpi / 72f);
    float Pad(float lpi) => TS == TextStyle.mdBoxedText ? Em(lpi) / 4 : 0;
    FontStyle Style => (Bold ? FontStyle.Bold : 0) | (Italic ? FontStyle.Italic : 0) | (Underline ? FontStyle.Underline : 0);

    static FontFamily Family(string name)
    {
      try { return new FontFamily(name); } catch (ArgumentException) { return FontFamily.GenericSansSerif; }
    }

    StringFormat Format()
    {
      var f = new StringFormat(StringFormat.GenericTypographic) { Alignment = (StringAlignment)HA, LineAlignment = (StringAlignment)VA };
      f.FormatFlags |= StringFormatFlags.MeasureTrailingSpaces | StringFormatFlags.NoClip | (TS == TextStyle.mdBoundedText ? 0 : StringFormatFlags.NoWrap);
      return f;
    }

    // The text as filled outlines in the local box, so it scales with any Graphics transform.
    GraphicsPath Glyphs(float lpi)
    {
      var s = Local;
      float pad = Pad(lpi);
      var p = new GraphicsPath();
      if (Text.Length > 0)
        using (var f = Format())
          p.AddString(Text, Family(FontName), (int)Style, Em(lpi), new RectangleF(pad, pad, s.Width - 2 * pad, s.Height - 2 * pad), f);
      return p;
    }

    static readonly Graphics measure = Graphics.FromImage(new Bitmap(1, 1));

    // General, multi-line and boxed text take the size of their text; bounded text keeps its box.
    public void Fit(float lpi)
    {
      if (T != OT.mdText || TS == TextStyle.mdBoundedText) return;
      SizeF m;
      using (var font = new Font(Family(FontName), Em(lpi), Style, GraphicsUnit.Pixel))
      using (var f = Format())
        m = measure.MeasureString(Text.Length == 0 ? "W" : Text, font, PointF.Empty, f);
      float pad = 2 * Pad(lpi);
      int w = (int)Math.Ceiling(m.Width + pad) + 1, h = (int)Math.Ceiling(m.Height + pad) + 1;
      B.Size = Rot % 180 == 0 ? new Size(w, h) : new Size(h, w);
    }

    static readonly HatchStyle[] hatches = { HatchStyle.Horizontal, HatchStyle.Vertical, HatchStyle.BackwardDiagonal, HatchStyle.ForwardDiagonal, HatchStyle.Cross, HatchStyle.DiagonalCross };

    bool Solid => T == OT.mdText || T == OT.mdPicture || (T != OT.mdLine && (FS != FillStyle.mdTransparent || BS == BackStyle.mdOpaque));

    public bool Hit(PointF pt, float tol)
    {
      using (var p = Shape())
      using (var m = M())
      using (var pen = new Pen(Color.Black, LineWidth + 2 * tol))
      {
        p.Transform(m);
        return (Solid && p.IsVisible(pt)) || p.IsOutlineVisible(pt, pen);
      }
    }

    public void Draw(Graphics g, float lpi)
    {
      if (Kids != null) { foreach (var k in Kids) k.Draw(g, lpi); return; }
      if (T == OT.mdEnd) return;
      bool text = T == OT.mdText;
      var st = g.Save();
      if (Shadow > 0 && (ShX != 0 || ShY != 0))
      {
        g.TranslateTransform(ShX, ShY);
        using (var m = M()) g.MultiplyTransform(m);
        using (Brush b = Shadow == 1 ? (Brush)new SolidBrush(ShadowColor) : new HatchBrush(HatchStyle.Percent50, ShadowColor, Color.Transparent))
        using (var p = text && BS != BackStyle.mdOpaque && TS != TextStyle.mdBoxedText ? Glyphs(lpi) : Shape())
          if (Solid) g.FillPath(b, p); else using (var pen = new Pen(b, Math.Max(LineWidth, 1))) g.DrawPath(pen, p);
        g.Restore(st);
        st = g.Save();
      }
      using (var m = M()) g.MultiplyTransform(m);
      using (var p = Shape())
      {
        if (T != OT.mdLine && T != OT.mdPicture)
        {
          // Unless filled, the colours swap roles: the back shows FillColor and a pattern's lines BackColor.
          if (BS == BackStyle.mdOpaque && (text || FS != FillStyle.mdFilled))
            using (var b = new SolidBrush(FS == FillStyle.mdFilled ? BackColor : FillColor)) g.FillPath(b, p);
          if (!text && FS == FillStyle.mdFilled) using (var b = new SolidBrush(FillColor)) g.FillPath(b, p);
          if (FS >= FillStyle.mdHorizontalLine && (!text || BS == BackStyle.mdOpaque))
            using (var b = new HatchBrush(hatches[FS - FillStyle.mdHorizontalLine], BackColor, Color.Transparent)) g.FillPath(b, p);
        }
        if (T == OT.mdPicture && Pic != null) g.DrawImage(Pic, new RectangleF(PointF.Empty, Local));
        if (text) using (var gp = Glyphs(lpi)) using (var b = new SolidBrush(TextColor)) g.FillPath(b, gp);
        if (LS != LineStyle.mdNoLine && T != OT.mdPicture && (!text || TS == TextStyle.mdBoxedText))
          using (var pen = new Pen(LineColor, LineWidth)) g.DrawPath(pen, p);
      }
      g.Restore(st);
    }
  }
}
