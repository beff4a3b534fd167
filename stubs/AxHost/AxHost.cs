// Stands in for System.Windows.Forms.AxHost (Mono's cannot host ActiveX): hosts, without COM, the
// managed control whose Guid matches the CLSID, in this control's own window.
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Runtime.InteropServices;

namespace System.Windows.Forms
{
    public abstract class AxHost : Control, ISupportInitialize
    {
        readonly Guid clsid;
        Control ocx;
        ContainerControl container;

        protected AxHost(string clsid) { this.clsid = new Guid(clsid); }

        [AttributeUsage(AttributeTargets.Class)]
        public sealed class ClsidAttribute : Attribute
        {
            public ClsidAttribute(string clsid) { Value = clsid; }
            public string Value { get; }
        }

        public enum ActiveXInvokeKind { MethodInvoke, PropertyGet, PropertySet }

        public class InvalidActiveXStateException : Exception
        {
            public InvalidActiveXStateException(string name, ActiveXInvokeKind kind)
                : base(kind + " " + name + ": the control is not created yet") { }
        }

        // Persisted control state; the forms here keep none, so OcxState may be null.
        [Serializable] public class State { }
        public State OcxState { get; set; }

        public delegate void AboutBoxDelegate();
        AboutBoxDelegate aboutBox;
        protected void SetAboutBoxDelegate(AboutBoxDelegate d) { aboutBox = d; }
        public void ShowAboutBox() { aboutBox?.Invoke(); }

        public ContainerControl ContainingControl
        {
            get
            {
                for (Control c = Parent; container == null && c != null; c = c.Parent) container = c as ContainerControl;
                return container;
            }
            set { container = value; }
        }

        public void BeginInit() { }
        public void EndInit() { CreateOcx(); }
        protected override void OnHandleCreated(EventArgs e) { base.OnHandleCreated(e); CreateOcx(); }

        // Makes the control, docks it in this window, then lets the wrapper attach and sink events.
        void CreateOcx()
        {
            if (ocx != null) return;
            Type t = Find(AppDomain.CurrentDomain.GetAssemblies())
                ?? Find(Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory, "*.dll").Select(f =>
                    { try { return Assembly.LoadFrom(f); } catch (Exception) { return null; } }));
            if (t == null) throw new InvalidOperationException("No control with CLSID {" + clsid + "} found.");
            ocx = (Control)Activator.CreateInstance(t);
            ocx.Dock = DockStyle.Fill;
            Controls.Add(ocx);
            AttachInterfaces();
            CreateSink();
        }

        Type Find(IEnumerable<Assembly> assemblies)
        {
            foreach (Assembly a in assemblies.Where(a => a != null && !a.IsDynamic))
            {
                Type[] types;
                try { types = a.GetTypes(); } catch (ReflectionTypeLoadException e) { types = e.Types; }
                Type t = types.FirstOrDefault(x => x != null && x.IsDefined(typeof(ProgIdAttribute), false)
                    && !x.IsImport && x.GUID == clsid && typeof(Control).IsAssignableFrom(x));
                if (t != null) return t;
            }
            return null;
        }

        protected object GetOcx() { return ocx; }
        protected bool PropsValid() { return ocx != null; }
        protected virtual void AttachInterfaces() { }
        protected virtual void CreateSink() { }
        protected virtual void DetachSink() { }

        protected override void Dispose(bool disposing)
        {
            if (disposing && ocx != null) { DetachSink(); ocx = null; }
            base.Dispose(disposing);
        }

        public new virtual bool Enabled { get { return base.Enabled; } set { base.Enabled = value; } }

        // Connects the sink's methods to the source's events of the interface named eventInterface + "_Event".
        public class ConnectionPointCookie
        {
            readonly object source;
            readonly List<KeyValuePair<EventInfo, Delegate>> links = new List<KeyValuePair<EventInfo, Delegate>>();

            /// <summary>
            /// Events are wired here by reflection: each method of the event interface is bound to
            /// the same-named event of the matching "_Event" interface. The WinForms AxHost class
            /// instead advises the sink on the source's COM connection point, so no "_Event"
            /// interface is needed there.
            /// </summary>
            public ConnectionPointCookie(object source, object sink, Type eventInterface)
            {
                this.source = source;
                Type events = eventInterface.Assembly.GetType(eventInterface.FullName + "_Event", true);
                if (!events.IsInstanceOfType(source)) throw new InvalidCastException("The control has no " + events.Name + ".");
                foreach (MethodInfo m in eventInterface.GetMethods())
                {
                    EventInfo e = events.GetEvent(m.Name);
                    Delegate d = Delegate.CreateDelegate(e.EventHandlerType, sink, m.Name);
                    e.AddEventHandler(source, d);
                    links.Add(new KeyValuePair<EventInfo, Delegate>(e, d));
                }
            }

            public void Disconnect()
            {
                foreach (var l in links) l.Key.RemoveEventHandler(source, l.Value);
                links.Clear();
            }
        }

        // OLE colours: 0x00BBGGRR, or 0x80000000 | system colour index.
        static readonly string[] sysColors = ("ScrollBar Desktop ActiveCaption InactiveCaption Menu Window WindowFrame MenuText"
            + " WindowText ActiveCaptionText ActiveBorder InactiveBorder AppWorkspace Highlight HighlightText Control ControlDark"
            + " GrayText ControlText InactiveCaptionText ControlLightLight ControlDarkDark ControlLight InfoText Info - HotTrack"
            + " GradientActiveCaption GradientInactiveCaption MenuHighlight MenuBar").Split(' ');

        protected static Color GetColorFromOleColor(uint color)
        {
            if ((color & 0x80000000) != 0)
                return Color.FromKnownColor((KnownColor)Enum.Parse(typeof(KnownColor), sysColors[color & 0xFFFF]));
            return Color.FromArgb((int)(color & 0xFF), (int)(color >> 8 & 0xFF), (int)(color >> 16 & 0xFF));
        }

        protected static uint GetOleColorFromColor(Color color)
        {
            int i = color.IsSystemColor ? Array.IndexOf(sysColors, color.Name) : -1;
            return i >= 0 ? 0x80000000u | (uint)i : (uint)(color.R | color.G << 8 | color.B << 16);
        }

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

        /// <summary>
        /// This returns a plain managed object that only holds the font's values. The WinForms
        /// AxHost creates a real OLE font object instead.
        /// </summary>
        protected static object GetIFontFromFont(Font font)
        {
            if (font == null) return null;
            return new FontDisp { Name = font.Name, Size = (decimal)font.SizeInPoints, Bold = font.Bold, Italic = font.Italic,
                Underline = font.Underline, Strikethrough = font.Strikeout, Weight = (short)(font.Bold ? 700 : 400), Charset = font.GdiCharSet };
        }

        protected static Font GetFontFromIFont(object font)
        {
            var f = font as stdole.IFontDisp;
            if (f == null) return null;
            var style = (f.Bold ? FontStyle.Bold : 0) | (f.Italic ? FontStyle.Italic : 0)
                | (f.Underline ? FontStyle.Underline : 0) | (f.Strikethrough ? FontStyle.Strikeout : 0);
            return new Font(f.Name, (float)f.Size, style, GraphicsUnit.Point, (byte)f.Charset);
        }
    }
}
