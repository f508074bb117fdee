// Stand-in for ActiveX hosting. There is no COM here, and Mono's AxHost has no ActiveX support, so this
// base sits between System.Windows.Forms.AxHost and the wrappers: at EndInit it makes the stand-in
// component whose Guid is the wrapper's CLSID, then runs the wrapper's own AttachInterfaces and
// CreateSink. It creates no native window.
namespace ActiveXStandIn
{
    using System;
    using System.ComponentModel;
    using System.Linq;
    using System.Windows.Forms;

    public class AxHostStandIn : AxHost, ISupportInitialize
    {
        private readonly Guid clsid;
        private object ocx;

        protected AxHostStandIn(string clsid) : base(clsid)
        {
            this.clsid = new Guid(clsid);
        }

        public new ContainerControl ContainingControl { get; set; }

        void ISupportInitialize.BeginInit()
        {
        }

        void ISupportInitialize.EndInit()
        {
            Type component = typeof(AxHostStandIn).Assembly.GetTypes().Single(t => t.GUID == clsid);
            ocx = Activator.CreateInstance(component);
            AttachInterfaces();
            CreateSink();
        }

        public new object GetOcx()
        {
            return ocx;
        }

        protected override void CreateHandle()
        {
        }

        /// <summary>
        /// A wrapper without events keeps these, which do nothing, as on Windows.
        /// </summary>
        protected override void CreateSink()
        {
        }

        protected override void DetachSink()
        {
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && ocx != null)
            {
                DetachSink();
                ocx = null;
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Connects a wrapper's event multicaster to the component, which then raises its events
        /// through that sink interface.
        /// </summary>
        public new class ConnectionPointCookie
        {
            private readonly StandInComponent source;
            private readonly object sink;

            public ConnectionPointCookie(object source, object sink, Type eventInterface)
            {
                this.source = (StandInComponent)source;
                this.sink = sink;
                this.source.Connect(sink);
            }

            public void Disconnect()
            {
                source.Disconnect(sink);
            }
        }
    }
}
