// Stand-in for the Windows ActiveX container, System.Windows.Forms.AxHost, which Mono cannot
// host (no COM). It is compiled into AxBSFileClientSDK and AxbsFileServerSDK only, where it takes
// the place of the framework's AxHost (warning CS0436). It holds what those two and
// CFrmMain.Designer.vb use of AxHost and does
// the container's part: it creates the control once, from the public class in an assembly of the
// program's folder whose [Guid] is the CLSID, hands it out through a late-binding proxy the way
// COM's IDispatch would, and advises event sinks on the control's connection points.
using System.ComponentModel;
using System.IO;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Runtime.Remoting;
using System.Runtime.Remoting.Messaging;
using System.Runtime.Remoting.Proxies;

namespace System.Windows.Forms
{
    public abstract class AxHost : Control, ISupportInitialize
    {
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

        public class InvalidActiveXStateException : Exception
        {
            public InvalidActiveXStateException(string name, ActiveXInvokeKind kind)
                : base(kind + " of " + name + " needs the control to be created first.")
            {
            }
        }

        public delegate void AboutBoxDelegate();

        /// <summary>
        /// Persisted control state. No stored state is restored here.
        /// </summary>
        public class State
        {
        }

        /// <summary>
        /// Advises a sink on the source's connection point for the event interface, as COM does,
        /// and unadvises it on Disconnect.
        /// </summary>
        public class ConnectionPointCookie
        {
            private UCOMIConnectionPoint connectionPoint;
            private int cookie;

            public ConnectionPointCookie(object source, object sink, Type eventInterface)
            {
                if (!eventInterface.IsInstanceOfType(sink))
                {
                    throw new InvalidCastException("The sink does not implement " + eventInterface.Name + ".");
                }
                Guid iid = eventInterface.GUID;
                ((UCOMIConnectionPointContainer)source).FindConnectionPoint(ref iid, out connectionPoint);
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

        /// <summary>
        /// Hands each call made through any interface on to the control's public member of the
        /// same name, as a call through IDispatch would reach it.
        /// </summary>
        private sealed class LateBoundProxy : RealProxy, IRemotingTypeInfo
        {
            private readonly object target;

            public LateBoundProxy(object target)
                : base(typeof(MarshalByRefObject))
            {
                this.target = target;
            }

            public string TypeName
            {
                get { return target.GetType().FullName; }
                set { }
            }

            public bool CanCastTo(Type fromType, object o)
            {
                return true;
            }

            public override IMessage Invoke(IMessage msg)
            {
                IMethodCallMessage call = (IMethodCallMessage)msg;
                object[] args = call.Args;
                MethodInfo method = target.GetType().GetMethod(call.MethodName, BindingFlags.Public | BindingFlags.Instance, null, (Type[])call.MethodSignature, null);
                if (method == null)
                {
                    return new ReturnMessage(new MissingMethodException(target.GetType().FullName, call.MethodName), call);
                }
                try
                {
                    object ret = method.Invoke(target, args);
                    return new ReturnMessage(ret, args, args.Length, call.LogicalCallContext, call);
                }
                catch (TargetInvocationException e)
                {
                    return new ReturnMessage(e.InnerException, call);
                }
            }
        }

        private readonly Guid clsid;
        private object instance;
        private AboutBoxDelegate aboutBoxDelegate;
        private ContainerControl containingControl;
        private State ocxState;

        protected AxHost(string clsid)
        {
            this.clsid = new Guid(clsid);
        }

        public ContainerControl ContainingControl
        {
            get { return containingControl; }
            set { containingControl = value; }
        }

        public State OcxState
        {
            get { return ocxState; }
            set { ocxState = value; }
        }

        public new virtual bool Enabled
        {
            get { return base.Enabled; }
            set { base.Enabled = value; }
        }

        protected void SetAboutBoxDelegate(AboutBoxDelegate d)
        {
            aboutBoxDelegate = d;
        }

        protected bool PropsValid()
        {
            return instance != null;
        }

        public object GetOcx()
        {
            if (instance == null)
            {
                return null;
            }
            return new LateBoundProxy(instance).GetTransparentProxy();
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

        void ISupportInitialize.BeginInit()
        {
        }

        void ISupportInitialize.EndInit()
        {
            CreateInstance();
        }

        protected override void OnHandleCreated(EventArgs e)
        {
            base.OnHandleCreated(e);
            CreateInstance();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && instance != null)
            {
                DetachSink();
                IDisposable control = instance as IDisposable;
                instance = null;
                if (control != null)
                {
                    control.Dispose();
                }
            }
            base.Dispose(disposing);
        }

        private void CreateInstance()
        {
            if (instance != null)
            {
                return;
            }
            instance = Activator.CreateInstance(FindClass());
            // The stand-in controls draw nothing: like an ActiveX control that is invisible at run
            // time, the control's window is not shown.
            Visible = false;
            AttachInterfaces();
            CreateSink();
        }

        /// <summary>
        /// Finds the control's class as CreateObject finds a class here: the public class, in an
        /// assembly of the program's folder, whose Guid attribute is the CLSID.
        /// </summary>
        private Type FindClass()
        {
            string folder = AppDomain.CurrentDomain.BaseDirectory;
            foreach (string file in Directory.GetFiles(folder))
            {
                if (!file.EndsWith(".dll", StringComparison.OrdinalIgnoreCase) && !file.EndsWith(".exe", StringComparison.OrdinalIgnoreCase))
                {
                    continue;
                }
                Type[] types;
                try
                {
                    types = Assembly.LoadFrom(file).GetExportedTypes();
                }
                catch (Exception)
                {
                    continue;
                }
                foreach (Type t in types)
                {
                    if (t.IsClass && Attribute.IsDefined(t, typeof(GuidAttribute)) && t.GUID == clsid)
                    {
                        return t;
                    }
                }
            }
            throw new COMException("Class not registered: {" + clsid + "}", unchecked((int)0x80040154));
        }
    }
}
