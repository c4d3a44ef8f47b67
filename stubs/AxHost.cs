// Stand-in for the framework's ActiveX host, System.Windows.Forms.AxHost. There is no COM here, and
// Mono's own AxHost throws NotSupportedException once its handle is created. This one holds only
// what the wrapper and the designers use: when its handle is created it makes the control whose
// [Guid] is the CLSID (as CreateObject finds a class by ProgId), attaches it and its event sink, and
// shows it filling the host.
extern alias swf;

using System.ComponentModel;
using System.Linq;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

namespace System.Windows.Forms
{
    public abstract class AxHost : Control, ISupportInitialize
    {
        private readonly Guid clsid;
        private object instance;

        protected AxHost(string clsid)
        {
            this.clsid = new Guid(clsid);
        }

        /// <summary>
        /// The framework's own state type, so the designers' casts hold. The stand-in keeps it and
        /// the control keeps its defaults.
        /// </summary>
        public swf::System.Windows.Forms.AxHost.State OcxState { get; set; }

        protected delegate void AboutBoxDelegate();

        /// <summary>
        /// The stand-in has no About verb to hand the delegate to.
        /// </summary>
        protected void SetAboutBoxDelegate(AboutBoxDelegate d)
        {
        }

        public void BeginInit()
        {
        }

        public void EndInit()
        {
        }

        protected object GetOcx()
        {
            return instance;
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

        protected virtual object CreateInstanceCore(Guid clsid)
        {
            Type type = AppDomain.CurrentDomain.GetAssemblies().SelectMany(a => a.GetTypes())
                .First(t => t.IsDefined(typeof(GuidAttribute), false) && t.GUID == clsid);
            return Activator.CreateInstance(type);
        }

        protected override void OnHandleCreated(EventArgs e)
        {
            base.OnHandleCreated(e);
            if (instance == null)
            {
                instance = CreateInstanceCore(clsid);
                AttachInterfaces();
                CreateSink();
                Control control = (Control)instance;
                control.Dock = DockStyle.Fill;
                Controls.Add(control);
            }
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && instance != null)
            {
                DetachSink();
            }
            base.Dispose(disposing);
        }

        [AttributeUsage(AttributeTargets.Class, Inherited = false)]
        public sealed class ClsidAttribute : Attribute
        {
            /// <summary>
            /// The host takes its CLSID from its constructor; the attribute only marks it.
            /// </summary>
            public ClsidAttribute(string clsid)
            {
            }
        }

        public enum ActiveXInvokeKind
        {
            MethodInvoke
        }

        public class InvalidActiveXStateException : Exception
        {
            public InvalidActiveXStateException(string name, ActiveXInvokeKind kind)
                : base(kind + " " + name + ": the ActiveX control has not been created")
            {
            }
        }

        /// <summary>
        /// Advises the sink on the source's connection point for the event interface, and
        /// unadvises it on Disconnect.
        /// </summary>
        public class ConnectionPointCookie
        {
            private readonly IConnectionPoint connectionPoint;
            private readonly int cookie;

            public ConnectionPointCookie(object source, object sink, Type eventInterface)
            {
                Guid iid = eventInterface.GUID;
                ((IConnectionPointContainer)source).FindConnectionPoint(ref iid, out connectionPoint);
                connectionPoint.Advise(sink, out cookie);
            }

            public void Disconnect()
            {
                connectionPoint.Unadvise(cookie);
            }
        }
    }
}
