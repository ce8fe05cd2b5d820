// Stand-in for System.Windows.Forms.AxHost (the ActiveX control host), which cannot create its window under Mono.
// Only the members and nested types the ActiveX wrappers (Ax* projects) use. The "ActiveX control" is the managed
// stand-in in this assembly whose Guid equals the CLSID the wrapper passes; as a real host does, it
// is created when the control is initialised or its window is made, then the wrapper's
// AttachInterfaces and CreateSink run, so every call goes through the wrapper's own code.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Windows.Forms;

namespace ActiveXHost
{
    public abstract class AxHost : ScrollableControl, ISupportInitialize
    {
        private readonly Guid clsid;
        private object instance;
        private AboutBoxDelegate aboutBoxDelegate;

        protected AxHost(string clsid)
        {
            this.clsid = new Guid(clsid);
        }

        /// <summary>The design-time state blob; the designer files set it (here always Nothing).</summary>
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public System.Windows.Forms.AxHost.State OcxState { get; set; }

        [Browsable(true)]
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
            if (!DesignMode)
                CreateInstance();
        }

        protected override void OnHandleCreated(EventArgs e)
        {
            CreateInstance();
            base.OnHandleCreated(e);
        }

        /// <summary>Makes the stand-in object for the CLSID once, then lets the wrapper attach to it.</summary>
        private void CreateInstance()
        {
            if (instance != null)
                return;
            Type type = null;
            foreach (Type t in typeof(AxHost).Assembly.GetTypes())
                if (t.IsClass && Attribute.IsDefined(t, typeof(GuidAttribute)) && t.GUID == clsid)
                    type = t;
            if (type == null)
                throw new COMException("Class not registered: {" + clsid + "}", unchecked((int)0x80040154));
            instance = Activator.CreateInstance(type);
            IHostedObject hosted = instance as IHostedObject;
            if (hosted != null)
                hosted.SetHost(this);
            AttachInterfaces();
            CreateSink();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && instance != null)
            {
                DetachSink();
                IHostedObject hosted = instance as IHostedObject;
                if (hosted != null)
                    hosted.SetHost(null);
                instance = null;
            }
            base.Dispose(disposing);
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

        public object GetOcx()
        {
            return instance;
        }

        protected bool PropsValid()
        {
            return instance != null;
        }

        protected void SetAboutBoxDelegate(AboutBoxDelegate d)
        {
            aboutBoxDelegate += d;
        }

        protected static Color GetColorFromOleColor(uint color)
        {
            return ColorTranslator.FromOle(unchecked((int)color));
        }

        protected static uint GetOleColorFromColor(Color color)
        {
            return unchecked((uint)ColorTranslator.ToOle(color));
        }

        protected static Font GetFontFromIFont(object font)
        {
            FontDisp f = font as FontDisp;
            return f == null ? null : f.Font;
        }

        protected static object GetIFontFromFont(Font font)
        {
            return font == null ? null : new FontDisp(font);
        }

        protected delegate void AboutBoxDelegate();

        /// <summary>An IFontDisp that carries a managed font between wrapper and object.</summary>
        internal sealed class FontDisp : stdole.IFontDisp
        {
            public readonly Font Font;

            public FontDisp(Font font)
            {
                Font = font;
            }

            public string Name { get { return Font.Name; } set { throw new NotSupportedException(); } }
            public decimal Size { get { return (decimal)Font.SizeInPoints; } set { throw new NotSupportedException(); } }
            public bool Bold { get { return Font.Bold; } set { throw new NotSupportedException(); } }
            public bool Italic { get { return Font.Italic; } set { throw new NotSupportedException(); } }
            public bool Underline { get { return Font.Underline; } set { throw new NotSupportedException(); } }
            public bool Strikethrough { get { return Font.Strikeout; } set { throw new NotSupportedException(); } }
            public short Weight { get { return (short)(Font.Bold ? 700 : 400); } set { throw new NotSupportedException(); } }
            public short Charset { get { return Font.GdiCharSet; } set { throw new NotSupportedException(); } }
        }

        [AttributeUsage(AttributeTargets.Class, Inherited = false)]
        public sealed class ClsidAttribute : Attribute
        {
            private readonly string val;

            public ClsidAttribute(string clsid)
            {
                val = clsid;
            }

            public string Value
            {
                get { return val; }
            }
        }

        public enum ActiveXInvokeKind
        {
            MethodInvoke,
            PropertyGet,
            PropertySet
        }

        public class InvalidActiveXStateException : System.Windows.Forms.AxHost.InvalidActiveXStateException
        {
            public InvalidActiveXStateException(string name, ActiveXInvokeKind kind)
                : base(name, (System.Windows.Forms.AxHost.ActiveXInvokeKind)kind)
            {
            }
        }

        /// <summary>Connects an event sink to the object's connection point for one event interface.</summary>
        public class ConnectionPointCookie
        {
            private IConnectionPoint connectionPoint;
            private int cookie;

            public ConnectionPointCookie(object source, object sink, Type eventInterface)
            {
                Guid iid = eventInterface.GUID;
                ((IConnectionPointContainer)source).FindConnectionPoint(ref iid, out connectionPoint);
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

    /// <summary>What a stand-in object is told of its host control (in place of an OLE client site).</summary>
    public interface IHostedObject
    {
        void SetHost(Control host);
    }
}
