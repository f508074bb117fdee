/*
 * Wraps a COM control that offers a file normalize operation and a progress event, for hosting in
 * Windows Forms. Once AttachInterfaces has cast the underlying control to _DDGPNorm and stored it
 * in ocx, AboutBox and Normalize forward to it; until then they throw
 * InvalidActiveXStateException. CreateSink connects a multicaster to the control's event
 * interface, and DetachSink disconnects it. Each PercentDone callback from the control is raised
 * as the wrapper's PercentDone event.
 */
namespace AxDGPNORMLib
{
    [System.Windows.Forms.AxHost.ClsidAttribute("{6701f566-8c33-11d5-a844-0080ae000001}")]
    [System.ComponentModel.DefaultEventAttribute("PercentDone")]
    [System.ComponentModel.DesignTimeVisibleAttribute(true)]
    public class AxDGPNorm : ActiveXStandIn.AxHostStandIn
    {
        /// <summary>
        /// Stays null until AttachInterfaces succeeds, and each forwarding method checks it first.
        /// </summary>
        private DGPNORMLib._DDGPNorm ocx;
        private AxDGPNormEventMulticaster eventMulticaster;
        /// <summary>
        /// Created in CreateSink and released in DetachSink. If CreateSink failed, this is null,
        /// and the exception from Disconnect is caught.
        /// </summary>
        private ActiveXStandIn.AxHostStandIn.ConnectionPointCookie cookie;
        public AxDGPNorm() : 
                base("6701f566-8c33-11d5-a844-0080ae000001")
        {
            // Hands AboutBox to the base class as its about-box handler.
            this.SetAboutBoxDelegate(new System.Windows.Forms.AxHost.AboutBoxDelegate(AboutBox));
        }
        public event _DDGPNormEvents_PercentDoneEventHandler PercentDone;
        public virtual void AboutBox()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AboutBox", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.AboutBox();
        }
        /// <summary>
        /// The arguments pass to the control as they are, with no check on the range of percent.
        /// </summary>
        public virtual void Normalize(string infile, string outfile, int percent)
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Normalize", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.Normalize(infile, outfile, percent);
        }
        protected override void CreateSink()
        {
            try
            {
                // Any failure here is swallowed, so the wrapper is still created but never raises
                // PercentDone.
                this.eventMulticaster = new AxDGPNormEventMulticaster(this);
                this.cookie = new ActiveXStandIn.AxHostStandIn.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(DGPNORMLib._DDGPNormEvents));
            }
            catch (System.Exception)
            {
            }
        }
        protected override void DetachSink()
        {
            try
            {
                this.cookie.Disconnect();
            }
            catch (System.Exception)
            {
            }
        }
        protected override void AttachInterfaces()
        {
            try
            {
                // If the cast fails, ocx stays null and later calls throw
                // InvalidActiveXStateException.
                this.ocx = ((DGPNORMLib._DDGPNorm)(this.GetOcx()));
            }
            catch (System.Exception)
            {
            }
        }
        internal void RaiseOnPercentDone(object sender, _DDGPNormEvents_PercentDoneEvent e)
        {
            // With no subscribers, the progress value is dropped.
            if ((PercentDone != null))
            {
                PercentDone(sender, e);
            }
        }
    }
    public class _DDGPNormEvents_PercentDoneEvent
    {
        public double nPercent;
        public _DDGPNormEvents_PercentDoneEvent(double nPercent)
        {
            this.nPercent = nPercent;
        }
    }
    public class AxDGPNormEventMulticaster : DGPNORMLib._DDGPNormEvents
    {
        private AxDGPNorm parent;
        public AxDGPNormEventMulticaster(AxDGPNorm parent)
        {
            this.parent = parent;
        }
        public virtual void PercentDone(double nPercent)
        {
            _DDGPNormEvents_PercentDoneEvent e =
                new _DDGPNormEvents_PercentDoneEvent(nPercent);
            // The sender is the wrapper rather than the multicaster, so handlers see the control
            // they subscribed to.
            this.parent.RaiseOnPercentDone(parent, e);
        }
    }
    public delegate void _DDGPNormEvents_PercentDoneEventHandler(object sender, _DDGPNormEvents_PercentDoneEvent e);
}
