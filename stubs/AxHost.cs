// Stand-in for ActiveX hosting (System.Windows.Forms.AxHost), which Mono does not do on Linux and
// which needs COM. Compiled into AxInterop.SIGIDLib only where the OS is not Windows: C# takes this
// AxHost over the referenced one (CS0436), so AxSigID derives from it unchanged. It is marked
// Embedded so that vbc does not see it and binds AxHost.State in Form1.Designer.vb to Mono's type;
// what Visual Basic reaches lives on the visible base class Stubs.ActiveXHost.
extern alias swf;

using System;
using System.ComponentModel;
using System.Linq;

namespace Microsoft.CodeAnalysis
{
    [AttributeUsage(AttributeTargets.All)]
    internal sealed class EmbeddedAttribute : Attribute
    {
    }
}

namespace Stubs
{
    /// <summary>
    /// Does the host's part: when its window is created it creates the control class registered
    /// for its CLSID, then attaches its interfaces and its event sink; on dispose it detaches the
    /// sink. The classes of this assembly stand for the COM registry.
    /// </summary>
    public class ActiveXHost : swf::System.Windows.Forms.Control, ISupportInitialize
    {
        private readonly Guid clsid;
        private object instance;

        protected ActiveXHost(string clsid)
        {
            this.clsid = new Guid(clsid);
        }

        public swf::System.Windows.Forms.AxHost.State OcxState { get; set; }

        public object GetOcx()
        {
            return instance;
        }

        public void BeginInit()
        {
        }

        public void EndInit()
        {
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
            if (instance != null)
            {
                return;
            }
            Type control = typeof(ActiveXHost).Assembly.GetTypes().First(t => t.GUID == clsid && t.IsClass && !t.IsImport && !t.IsAbstract);
            instance = Activator.CreateInstance(control);
            AttachInterfaces();
            CreateSink();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && instance != null)
            {
                DetachSink();
            }
            base.Dispose(disposing);
        }
    }
}

namespace System.Windows.Forms
{
    [Microsoft.CodeAnalysis.Embedded]
    public class AxHost : Stubs.ActiveXHost
    {
        protected AxHost(string clsid) : base(clsid)
        {
        }

        public delegate void AboutBoxDelegate();

        // The real host offers the about box to a designer; there is none here to offer it to.
        protected void SetAboutBoxDelegate(AboutBoxDelegate d)
        {
        }

        [AttributeUsage(AttributeTargets.Class, Inherited = false)]
        public sealed class ClsidAttribute : Attribute
        {
            public ClsidAttribute(string clsid)
            {
                Value = clsid;
            }

            public string Value { get; }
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
                : base(kind + " of " + name + " needs the ActiveX control to be created and attached first.")
            {
            }
        }

        /// <summary>
        /// Connects an event sink to the control. The stand-in control raises no events, so once
        /// the two ends are checked there is nothing to hold or to disconnect.
        /// </summary>
        public class ConnectionPointCookie
        {
            public ConnectionPointCookie(object source, object sink, Type eventInterface)
            {
                if (source == null || !eventInterface.IsInstanceOfType(sink))
                {
                    throw new ArgumentException("No connection point for " + eventInterface.Name + ".");
                }
            }

            public void Disconnect()
            {
            }
        }
    }
}
