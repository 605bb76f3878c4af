// Stand-in for the ActiveX host, System.Windows.Forms.AxHost, where there is no COM: Mono's
// AxHost throws as soon as its handle is created on Linux. It has only what AxDownloadX uses.
// When its handle is created it does what COM would: it creates the class of this program whose
// Guid is the class id (the download control stand-in beside it), hands it to AttachInterfaces
// and CreateSink, and shows it filling the host.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using ComTypes = System.Runtime.InteropServices.ComTypes;

namespace AxDownloadXFreeLib
{
    public class AxHost : Control, ISupportInitialize
    {
        private readonly Guid clsid;
        private Control ocx;

        protected AxHost(string clsid)
        {
            this.clsid = new Guid(clsid);
        }

        /// <summary>
        /// The demos' designer assigns the state saved in their resources; nothing reads it.
        /// </summary>
        public System.Windows.Forms.AxHost.State OcxState { get; set; }

        public new virtual bool Enabled
        {
            get { return base.Enabled; }
            set { base.Enabled = value; }
        }

        void ISupportInitialize.BeginInit()
        {
        }

        void ISupportInitialize.EndInit()
        {
        }

        protected bool PropsValid()
        {
            return ocx != null;
        }

        protected object GetOcx()
        {
            return ocx;
        }

        protected virtual void AttachInterfaces()
        {
        }

        protected virtual void CreateSink()
        {
        }

        protected virtual void DetachSink()
        {
        }

        protected override void OnHandleCreated(EventArgs e)
        {
            base.OnHandleCreated(e);
            if (ocx == null)
            {
                Type type = AppDomain.CurrentDomain.GetAssemblies()
                    .SelectMany(a => { try { return a.GetTypes(); } catch (ReflectionTypeLoadException ex) { return ex.Types.Where(t => t != null).ToArray(); } })
                    .First(t => !t.IsImport && t.IsDefined(typeof(GuidAttribute), false) && t.GUID == clsid);
                ocx = (Control)Activator.CreateInstance(type);
                ocx.Dock = DockStyle.Fill;
                Controls.Add(ocx);
            }
            AttachInterfaces();
            CreateSink();
        }

        protected override void OnHandleDestroyed(EventArgs e)
        {
            DetachSink();
            base.OnHandleDestroyed(e);
        }

        protected static Color GetColorFromOleColor(uint color)
        {
            return ColorTranslator.FromOle((int)color);
        }

        protected static uint GetOleColorFromColor(Color color)
        {
            return (uint)ColorTranslator.ToOle(color);
        }

        protected static Font GetFontFromIFont(object font)
        {
            return ((FontDisp)font).Font;
        }

        protected static object GetIFontFromFont(Font font)
        {
            return new FontDisp(font);
        }

        [AttributeUsage(AttributeTargets.Class)]
        public sealed class ClsidAttribute : Attribute
        {
            public ClsidAttribute(string clsid)
            {
            }
        }

        public enum ActiveXInvokeKind
        {
            MethodInvoke,
            PropertyGet,
            PropertySet
        }

        public class InvalidActiveXStateException : Exception
        {
            public InvalidActiveXStateException(string name, ActiveXInvokeKind kind)
                : base(kind + " " + name + " needs the control, which is created with the host's handle.")
            {
            }
        }

        /// <summary>
        /// One event connection: Advise on the source's connection point for the event interface,
        /// Unadvise on Disconnect.
        /// </summary>
        public class ConnectionPointCookie
        {
            private ComTypes.IConnectionPoint connectionPoint;
            private int cookie;

            public ConnectionPointCookie(object source, object sink, Type eventInterface)
            {
                Guid iid = eventInterface.GUID;
                ((ComTypes.IConnectionPointContainer)source).FindConnectionPoint(ref iid, out connectionPoint);
                connectionPoint.Advise(sink, out cookie);
            }

            public void Disconnect()
            {
                if (connectionPoint != null)
                {
                    connectionPoint.Unadvise(cookie);
                    connectionPoint = null;
                }
            }
        }
    }

    /// <summary>
    /// A font as the control takes and gives it: an IFontDisp that carries a Font.
    /// </summary>
    public class FontDisp : stdole.IFontDisp
    {
        public FontDisp(Font font)
        {
            Font = font;
        }

        public Font Font { get; private set; }

        public string Name { get { return Font.Name; } set { Font = new Font(value, Font.Size, Font.Style); } }

        public decimal Size { get { return (decimal)Font.SizeInPoints; } set { Font = new Font(Font.FontFamily, (float)value, Font.Style); } }

        public bool Bold { get { return Font.Bold; } set { SetStyle(FontStyle.Bold, value); } }

        public bool Italic { get { return Font.Italic; } set { SetStyle(FontStyle.Italic, value); } }

        public bool Underline { get { return Font.Underline; } set { SetStyle(FontStyle.Underline, value); } }

        public bool Strikethrough { get { return Font.Strikeout; } set { SetStyle(FontStyle.Strikeout, value); } }

        public short Weight { get { return (short)(Font.Bold ? 700 : 400); } set { Bold = value >= 600; } }

        public short Charset { get { return Font.GdiCharSet; } set { Font = new Font(Font.FontFamily, Font.Size, Font.Style, Font.Unit, (byte)value); } }

        private void SetStyle(FontStyle style, bool on)
        {
            Font = new Font(Font, on ? Font.Style | style : Font.Style & ~style);
        }
    }
}
