/*
 * Exposes a component as a Windows Forms control: each property and method checks that the
 * component has been attached, forwards the call to it, and otherwise throws
 * InvalidActiveXStateException. At EndInit the base class creates the component and calls
 * AttachInterfaces, which stores it in ocx. It then calls CreateSink, which registers an
 * AxDGCDRipStandardEventMulticaster with the component through a ConnectionPointCookie. The
 * component's PercentDone calls on that multicaster come back as this control's PercentDone event,
 * with the control as sender. Disposing the control runs DetachSink to unregister the multicaster.
 */
namespace AxDGCDRIPSTANDARDLib
{
    [System.Windows.Forms.AxHost.ClsidAttribute("{20651bc6-56ee-11d5-a844-444553540000}")]
    [System.ComponentModel.DefaultEventAttribute("PercentDone")]
    [System.ComponentModel.DesignTimeVisibleAttribute(true)]
    public class AxDGCDRipStandard : ActiveXStandIn.AxHostStandIn
    {
        /// <summary>
        /// Only AttachInterfaces assigns this field, and it stays null when the cast there fails.
        /// </summary>
        private DGCDRIPSTANDARDLib._DDGCDRipStandard ocx;
        /// <summary>
        /// Receives the component's event calls, and holds this control as parent so that
        /// PercentDone can be raised here.
        /// </summary>
        private AxDGCDRipStandardEventMulticaster eventMulticaster;
        /// <summary>
        /// This stays null if CreateSink fails; DetachSink then calls Disconnect on a null cookie
        /// and swallows the exception.
        /// </summary>
        private ActiveXStandIn.AxHostStandIn.ConnectionPointCookie cookie;
        /// <summary>
        /// This is the same CLSID as the ClsidAttribute, without braces. The base parses it into
        /// the Guid that EndInit matches against the component types to pick the one it creates.
        /// </summary>
        public AxDGCDRipStandard() : 
                base("20651bc6-56ee-11d5-a844-444553540000")
        {
        }
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        public virtual string strBuf
        {
            get
            {
                // Checking ocx first makes an early call fail with an InvalidActiveXStateException
                // that names the member and PropertyGet, instead of a NullReferenceException. Each
                // forwarding member below repeats this check.
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("strBuf", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.strBuf;
            }
        }
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        public virtual int TotalTracks
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TotalTracks", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.TotalTracks;
            }
        }
        public event _DDGCDRipStandardEvents_PercentDoneEventHandler PercentDone;
        public virtual int GetDriveCount()
        {
            // Methods pass MethodInvoke rather than PropertyGet as the invoke kind in the same
            // check.
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetDriveCount", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetDriveCount();
        }
        public virtual void OpenTray(int DeviceID)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("OpenTray", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.OpenTray(DeviceID);
        }
        public virtual void CloseTray(int DeviceID)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CloseTray", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.CloseTray(DeviceID);
        }
        public virtual int GetDriveID(int DeviceIndex)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetDriveID", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetDriveID(DeviceIndex);
        }
        public virtual int GetVendorID(int DeviceID)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetVendorID", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetVendorID(DeviceID);
        }
        public virtual int GetProductID(int DeviceID)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetProductID", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetProductID(DeviceID);
        }
        public virtual int GetFirmwareRev(int DeviceID)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetFirmwareRev", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetFirmwareRev(DeviceID);
        }
        public virtual int RipWave(int DeviceID, string outfilname, int track, int cbAddress)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("RipWave", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.RipWave(DeviceID, outfilname, track, cbAddress);
        }
        public virtual void AbortJob()
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AbortJob", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.AbortJob();
        }
        public virtual int CDInfo(int DeviceID)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CDInfo", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.CDInfo(DeviceID);
        }
        /// <summary>
        /// This must run after AttachInterfaces, as EndInit orders it, because the cookie registers
        /// with ocx. An exception here, such as one from a component the cookie cannot register
        /// with, is swallowed: the other members stay usable, but PercentDone is never raised.
        /// </summary>
        protected override void CreateSink()
        {
            try
            {
                this.eventMulticaster = new AxDGCDRipStandardEventMulticaster(this);
                this.cookie = new ActiveXStandIn.AxHostStandIn.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(DGCDRIPSTANDARDLib._DDGCDRipStandardEvents));
            }
            catch (System.Exception)
            {
            }
        }
        /// <summary>
        /// Swallowing exceptions keeps disposal going when CreateSink never made a cookie.
        /// </summary>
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
        /// <summary>
        /// GetOcx resolves to the base's hiding GetOcx, which returns the object EndInit created.
        /// If the cast to _DDGCDRipStandard fails, the exception is swallowed and ocx stays null,
        /// so later calls throw InvalidActiveXStateException.
        /// </summary>
        protected override void AttachInterfaces()
        {
            try
            {
                this.ocx = ((DGCDRIPSTANDARDLib._DDGCDRipStandard)(this.GetOcx()));
            }
            catch (System.Exception)
            {
            }
        }
        internal void RaiseOnPercentDone(object sender, _DDGCDRipStandardEvents_PercentDoneEvent e)
        {
            // With no handler attached the event field is null, so progress reports are dropped
            // instead of invoking a null delegate.
            if ((PercentDone != null))
            {
                PercentDone(sender, e);
            }
        }
    }
    public class _DDGCDRipStandardEvents_PercentDoneEvent
    {
        public double nPercent;
        public _DDGCDRipStandardEvents_PercentDoneEvent(double nPercent)
        {
            this.nPercent = nPercent;
        }
    }
    /// <summary>
    /// The cookie registers an instance of this class with the component, which calls these methods
    /// on it to report progress.
    /// </summary>
    public class AxDGCDRipStandardEventMulticaster : DGCDRIPSTANDARDLib._DDGCDRipStandardEvents
    {
        private AxDGCDRipStandard parent;
        public AxDGCDRipStandardEventMulticaster(AxDGCDRipStandard parent)
        {
            this.parent = parent;
        }
        public virtual void PercentDone(double nPercent)
        {
            _DDGCDRipStandardEvents_PercentDoneEvent e =
                new _DDGCDRipStandardEvents_PercentDoneEvent(nPercent);
            // Passes the parent control as sender, not this multicaster, so handlers see the
            // control they subscribed on.
            this.parent.RaiseOnPercentDone(parent, e);
        }
        /// <summary>
        /// The event interface has TimeLeft too; no window handles it, so the wrapper raises none.
        /// </summary>
        public virtual void TimeLeft(double nTime)
        {
        }
    }
    /// <summary>
    /// Handlers get the wrapper control as sender and read the progress value from e.nPercent.
    /// </summary>
    public delegate void _DDGCDRipStandardEvents_PercentDoneEventHandler(object sender, _DDGCDRipStandardEvents_PercentDoneEvent e);
}
