/*
 * Wraps a COM encoder object as a hostable control: properties and methods forward to the
 * interface held in ocx, and its callbacks come back as ordinary .NET events. AttachInterfaces
 * fetches ocx through GetOcx, and until that succeeds every property accessor and method throws
 * InvalidActiveXStateException naming the member and whether it was a get, set or call. CreateSink
 * registers an AxOggEncEventMulticaster with the object's connection point for the events
 * interface and keeps the cookie, so DetachSink can disconnect it later. Callbacks that reach the
 * multicaster are packed into event-argument objects and handed to RaiseOnTimeLeft or
 * RaiseOnPercentDone, which run the handlers added to TimeLeft or PercentDone.
 */
namespace AxOGGENCLib
{
    using System;
    using System.Runtime.InteropServices;
    using System.ComponentModel;
    using System.Drawing.Design;
    using System.Windows.Forms;
    using System.Runtime.CompilerServices;
    using AxHost = ActiveXStandIn.AxHostStandIn;

    /// <summary>
    /// PercentDone is marked as the designer's default event, and the class id here matches the one
    /// the constructor passes to the base.
    /// </summary>
    [System.ComponentModel.DefaultEventAttribute("PercentDone")]
    [System.Windows.Forms.AxHost.ClsidAttribute("{6a6a2506-6f47-11d5-a845-444553540000}")]
    [DesignTimeVisible(true)]
    public class AxOggEnc : AxHost
    {
        /// <summary>
        /// Stays null until AttachInterfaces casts the result of GetOcx. Each public member checks
        /// it first, so using the control before attachment fails with InvalidActiveXStateException
        /// rather than a null dereference.
        /// </summary>
        private OGGENCLib._DOggEnc ocx;
        /// <summary>
        /// Receives callbacks from the COM object and is kept here for as long as the connection is
        /// live.
        /// </summary>
        private AxOggEncEventMulticaster eventMulticaster;
        /// <summary>
        /// Set only by CreateSink and used only by DetachSink to end the connection.
        /// </summary>
        private AxHost.ConnectionPointCookie cookie;
        /// <summary>
        /// Combined delegate of every TimeLeft subscriber, or null when there are none.
        /// </summary>
        private _DOggEncEvents_TimeLeftEventHandler timeLeftHandlers;
        private _DOggEncEvents_PercentDoneEventHandler percentDoneHandlers;

        /// <summary>
        /// The about-box delegate routes the host's about request to AboutBox, which itself needs
        /// ocx attached.
        /// </summary>
        public AxOggEnc() : base("6a6a2506-6f47-11d5-a845-444553540000") {
            SetAboutBoxDelegate(new AboutBoxDelegate(AboutBox));
        }

        /// <summary>
        /// Hidden from designer serialization, so the value is not written into designer code and
        /// exists only in the COM object at run time. The same guard-then-forward pattern repeats
        /// for every property through bitrate, each with its own dispatch id from 1 to 8.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1)]
        public virtual System.String openfilename {
            get { if (ocx is null) throw new AxHost.InvalidActiveXStateException(name: "openfilename", kind: AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.openfilename; }
            set { if (ocx is null) throw new AxHost.InvalidActiveXStateException(name: "openfilename", kind: AxHost.ActiveXInvokeKind.PropertySet);
                ocx.openfilename = value; }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(2)]
        public virtual System.String savefilename {
            get { if (ocx is null) throw new AxHost.InvalidActiveXStateException(name: "savefilename", kind: AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.savefilename; }
            set { if (ocx is null) throw new AxHost.InvalidActiveXStateException(name: "savefilename", kind: AxHost.ActiveXInvokeKind.PropertySet);
                ocx.savefilename = value; }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(3)]
        public virtual System.String Album {
            get { if (ocx is null) throw new AxHost.InvalidActiveXStateException(name: "Album", kind: AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.Album; }
            set { if (ocx is null) throw new AxHost.InvalidActiveXStateException(name: "Album", kind: AxHost.ActiveXInvokeKind.PropertySet);
                ocx.Album = value; }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(4)]
        public virtual System.String Artist {
            get { if (ocx is null) throw new AxHost.InvalidActiveXStateException(name: "Artist", kind: AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.Artist; }
            set { if (ocx is null) throw new AxHost.InvalidActiveXStateException(name: "Artist", kind: AxHost.ActiveXInvokeKind.PropertySet);
                ocx.Artist = value; }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(5)]
        public virtual System.String Title {
            get { if (ocx is null) throw new AxHost.InvalidActiveXStateException(name: "Title", kind: AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.Title; }
            set { if (ocx is null) throw new AxHost.InvalidActiveXStateException(name: "Title", kind: AxHost.ActiveXInvokeKind.PropertySet);
                ocx.Title = value; }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(6)]
        public virtual System.String Comment {
            get { if (ocx is null) throw new AxHost.InvalidActiveXStateException(name: "Comment", kind: AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.Comment; }
            set { if (ocx is null) throw new AxHost.InvalidActiveXStateException(name: "Comment", kind: AxHost.ActiveXInvokeKind.PropertySet);
                ocx.Comment = value; }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(7)]
        public virtual System.Int32 tracknumber {
            get { if (ocx is null) throw new AxHost.InvalidActiveXStateException(name: "tracknumber", kind: AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.tracknumber; }
            set { if (ocx is null) throw new AxHost.InvalidActiveXStateException(name: "tracknumber", kind: AxHost.ActiveXInvokeKind.PropertySet);
                ocx.tracknumber = value; }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(8)]
        public virtual System.Int32 bitrate {
            get { if (ocx is null) throw new AxHost.InvalidActiveXStateException(name: "bitrate", kind: AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.bitrate; }
            set { if (ocx is null) throw new AxHost.InvalidActiveXStateException(name: "bitrate", kind: AxHost.ActiveXInvokeKind.PropertySet);
                ocx.bitrate = value; }
        }

        /// <summary>
        /// Add and remove are synchronized, so both lock on this instance and concurrent
        /// subscriptions cannot lose a handler from the combined delegate.
        /// </summary>
        public event _DOggEncEvents_TimeLeftEventHandler TimeLeft {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { timeLeftHandlers += value; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { timeLeftHandlers -= value; }
        }

        public event _DOggEncEvents_PercentDoneEventHandler PercentDone {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { percentDoneHandlers += value; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { percentDoneHandlers -= value; }
        }

        /// <summary>
        /// Like Stop and Encode, this only checks attachment and forwards the call; any result or
        /// error comes from the COM object.
        /// </summary>
        public virtual void AboutBox() {
            if (ocx is null) throw new AxHost.InvalidActiveXStateException(name: "AboutBox", kind: AxHost.ActiveXInvokeKind.MethodInvoke);
            ocx.AboutBox();
        }

        public virtual void Stop() {
            if (ocx is null) throw new AxHost.InvalidActiveXStateException(name: "Stop", kind: AxHost.ActiveXInvokeKind.MethodInvoke);
            ocx.Stop();
        }

        public virtual void Encode() {
            if (ocx is null) throw new AxHost.InvalidActiveXStateException(name: "Encode", kind: AxHost.ActiveXInvokeKind.MethodInvoke);
            ocx.Encode();
        }

        /// <summary>
        /// Uses ocx, so it relies on AttachInterfaces having run first. Any exception is absorbed,
        /// which leaves the events silent without telling the caller.
        /// </summary>
        protected override void CreateSink() {
            try {
                eventMulticaster = new AxOggEncEventMulticaster(this);
                cookie = new AxHost.ConnectionPointCookie(ocx, eventMulticaster, typeof(OGGENCLib._DOggEncEvents));
            } catch (Exception ) {
            }
        }

        /// <summary>
        /// If CreateSink never stored a cookie, the Disconnect call throws and the empty catch
        /// absorbs it.
        /// </summary>
        protected override void DetachSink() {
            try {
                cookie.Disconnect();
            } catch (Exception ) {
            }
        }

        /// <summary>
        /// If GetOcx or the cast fails, the exception is swallowed and ocx keeps its earlier value,
        /// so later member calls throw InvalidActiveXStateException.
        /// </summary>
        protected override void AttachInterfaces() {
            try {
                ocx = (OGGENCLib._DOggEnc)GetOcx();
            } catch (Exception ) {
            }
        }

        /// <summary>
        /// The handler field is read once through the null-conditional call, so with no subscribers
        /// nothing runs.
        /// </summary>
        internal void RaiseOnTimeLeft(object sender, _DOggEncEvents_TimeLeftEvent e) {
            timeLeftHandlers?.Invoke(sender, e);
        }

        internal void RaiseOnPercentDone(object sender, _DOggEncEvents_PercentDoneEvent e) {
            percentDoneHandlers?.Invoke(sender, e);
        }
    }

    /// <summary>
    /// Carries the single TimeLeft value from the COM callback in a public field.
    /// </summary>
    public class _DOggEncEvents_TimeLeftEvent {
        public double nTime;

        public _DOggEncEvents_TimeLeftEvent(double nTime) {
            this.nTime = nTime;
        }
    }

    /// <summary>
    /// Carries the single PercentDone value from the COM callback in a public field.
    /// </summary>
    public class _DOggEncEvents_PercentDoneEvent {
        public int nPercent;

        public _DOggEncEvents_PercentDoneEvent(int nPercent) {
            this.nPercent = nPercent;
        }
    }

    /// <summary>
    /// Implements the COM events interface and turns each callback into a .NET event on the owning
    /// control.
    /// </summary>
    public class AxOggEncEventMulticaster : OGGENCLib._DOggEncEvents 
    {
        private AxOggEnc parent;

        public AxOggEncEventMulticaster(AxOggEnc parent) {
            this.parent = parent;
        }

        /// <summary>
        /// Passes the parent control as sender, so handlers see the control rather than this
        /// multicaster.
        /// </summary>
        public virtual void TimeLeft(double nTime) {
            _DOggEncEvents_TimeLeftEvent e = new _DOggEncEvents_TimeLeftEvent(nTime);
            parent.RaiseOnTimeLeft(parent, e);
        }

        public virtual void PercentDone(int nPercent) {
            _DOggEncEvents_PercentDoneEvent e = new _DOggEncEvents_PercentDoneEvent(nPercent);
            parent.RaiseOnPercentDone(parent, e);
        }
    }

    /// <summary>
    /// The delegate shapes used by the control's two events, each taking a sender and its
    /// event-argument object.
    /// </summary>
    public delegate void _DOggEncEvents_TimeLeftEventHandler(object sender, _DOggEncEvents_TimeLeftEvent e);

    public delegate void _DOggEncEvents_PercentDoneEventHandler(object sender, _DOggEncEvents_PercentDoneEvent e);
}
