/*
 * Declares managed COM interop types for a dispatch-based component: a creatable class whose
 * extern members forward by DispId to the COM object, the dispatch interfaces it exposes, and an
 * outgoing interface with two callbacks that each carry a double. Event delivery runs through
 * _DDGCDRipStandardEvents_EventProvider. The provider receives the object's connection point
 * container and finds a connection point on the first handler registration. It then advises one
 * _DDGCDRipStandardEvents_SinkHelper per managed handler, and the COM side calls that helper's
 * TimeLeft or PercentDone, which forwards the value to the stored delegate. The provider's helper
 * list and connection point are shared state, guarded by a lock on the provider and cleared
 * together when the last sink is removed, at finalization or on Dispose.
 */
namespace DGCDRIPSTANDARDLib {
    /// <summary>
    /// Sink object handed to the connection point. ClassInterfaceType.None means COM sees only the
    /// implemented event interface, with no generated class interface. Each instance gets one
    /// delegate from the provider, since each add_ method sets only its own field, plus the cookie
    /// that Advise returned.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    internal sealed class _DDGCDRipStandardEvents_SinkHelper : _DDGCDRipStandardEvents {
        public _DDGCDRipStandardEvents_TimeLeftEventHandler m_TimeLeftDelegate;
        public _DDGCDRipStandardEvents_PercentDoneEventHandler m_PercentDoneDelegate;
        /// <summary>
        /// Cookie from Advise; the remove_ methods and the finalizer pass it to Unadvise to detach
        /// exactly this sink.
        /// </summary>
        public int m_dwCookie;
        /// <summary>
        /// Called by the COM source on every advised sink. A helper created for a PercentDone
        /// handler has a null TimeLeft field and ignores this call, so every sink receives every
        /// event but only the matching one forwards it.
        /// </summary>
        public void TimeLeft(double a) {
            if (m_TimeLeftDelegate != null) {
                m_TimeLeftDelegate.Invoke(a);
                return;
            }
        }
        /// <summary>
        /// Same null check as TimeLeft; helpers registered for TimeLeft handlers drop PercentDone
        /// calls.
        /// </summary>
        public void PercentDone(double a) {
            if (m_PercentDoneDelegate != null) {
                m_PercentDoneDelegate.Invoke(a);
                return;
            }
        }
        internal _DDGCDRipStandardEvents_SinkHelper() {
            m_dwCookie = 0;
            m_TimeLeftDelegate = null;
            m_PercentDoneDelegate = null;
        }
    }
    internal sealed partial class _DDGCDRipStandardEvents_EventProvider : _DDGCDRipStandardEvents_Event, System.IDisposable {
        /// <summary>
        /// Cast from the object passed to the constructor and used only by Init to look up the
        /// connection point.
        /// </summary>
        System.Runtime.InteropServices.UCOMIConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// One helper per registered handler of either kind, in registration order. It is null
        /// whenever m_ConnectionPoint is null, because Init sets both and removal and finalization
        /// clear both.
        /// </summary>
        System.Collections.ArrayList m_aEventSinkHelpers;
        System.Runtime.InteropServices.UCOMIConnectionPoint m_ConnectionPoint;
        /// <summary>
        /// Runs lazily under the lock from the add_ methods. It builds a Guid from the 16 bytes
        /// below, asks the container for the connection point with that interface id, and starts an
        /// empty helper list. If FindConnectionPoint throws, m_ConnectionPoint stays null and the
        /// next add_ call tries again.
        /// </summary>
        void Init() {
            System.Runtime.InteropServices.UCOMIConnectionPoint connectionPoint = null;
            System.Guid iid;
            byte[] iidBytes = new byte[16];
            iidBytes[0] = 197;
            iidBytes[1] = 27;
            iidBytes[2] = 101;
            iidBytes[3] = 32;
            iidBytes[4] = 238;
            iidBytes[5] = 86;
            iidBytes[6] = 213;
            iidBytes[7] = 17;
            iidBytes[8] = 168;
            iidBytes[9] = 68;
            iidBytes[10] = 68;
            iidBytes[11] = 69;
            iidBytes[12] = 83;
            iidBytes[13] = 84;
            iidBytes[14] = 0;
            iidBytes[15] = 0;
            // The Guid(byte[]) constructor requires an array of exactly 16 bytes.
            iid = new System.Guid(iidBytes);
            m_ConnectionPointContainer.FindConnectionPoint(ref iid, out connectionPoint);
            m_ConnectionPoint = connectionPoint;
            // Creating a fresh list here loses nothing, since Init only runs while the connection
            // point is null, and the list is null in that state too.
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        /// <summary>
        /// Registers one handler: under the lock it initializes the connection point if needed,
        /// advises a fresh helper and records it. Advise runs before the helper is listed, so if
        /// Advise throws, the list is unchanged. An event raised between Advise and the delegate
        /// assignment would find a null field and be dropped. Adding the same handler twice advises
        /// two helpers, so it runs twice per event and needs two removes.
        /// </summary>
        public void add_TimeLeft(_DDGCDRipStandardEvents_TimeLeftEventHandler handler) {
            // Locking on the provider instance serializes add, remove and the finalizer for this
            // object.
            System.Threading.Monitor.Enter(this);
            try {
                if (m_ConnectionPoint == null) {
                    Init();
                }
                _DDGCDRipStandardEvents_SinkHelper helper = new _DDGCDRipStandardEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_TimeLeftDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            } finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Scans helpers in order and detaches only the first whose TimeLeft delegate equals the
        /// handler. Delegate.Equals compares target and method, so a newly built delegate for the
        /// same method and target still matches. A handler that was never added leaves everything
        /// unchanged.
        /// </summary>
        public void remove_TimeLeft(_DDGCDRipStandardEvents_TimeLeftEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                // Before the first add, and after the last handler was removed, the list is null
                // and there is nothing to remove.
                if (m_aEventSinkHelpers == null) {
                    return;
                }
                // count covers all helpers, TimeLeft and PercentDone alike. Example: with one of
                // each, removing the TimeLeft handler sees count 2 and keeps the connection point.
                // Removing the PercentDone handler afterwards sees count 1 and clears both fields.
                int count = m_aEventSinkHelpers.Count;
                int i = 0;
                if (0 < count) {
                    {
                        do {
                            _DDGCDRipStandardEvents_SinkHelper helper = (_DDGCDRipStandardEvents_SinkHelper)m_aEventSinkHelpers[i];
                            if (helper.m_TimeLeftDelegate != null && helper.m_TimeLeftDelegate.Equals(handler)) {
                                // Each match breaks out right after RemoveAt, so the shifted
                                // indexes and the stale count are never read again. Removing
                                // before Unadvise means that if Unadvise throws, the helper is
                                // already out of the list.
                                m_aEventSinkHelpers.RemoveAt(i);
                                m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                // count was taken before RemoveAt, so when it was above one
                                // other sinks remain and the connection point stays live.
                                if (1 < count) {
                                    break;
                                }
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                                break;
                            }
                            i = checked(i + 1);
                        } while (i < count);
                    }
                }
            } finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Same steps as add_TimeLeft, but the handler goes into the helper's PercentDone field, so
        /// this sink forwards only PercentDone calls.
        /// </summary>
        public void add_PercentDone(_DDGCDRipStandardEvents_PercentDoneEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if (m_ConnectionPoint == null) {
                    Init();
                }
                _DDGCDRipStandardEvents_SinkHelper helper = new _DDGCDRipStandardEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_PercentDoneDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            } finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Mirror of remove_TimeLeft that matches on the PercentDone field and detaches one sink,
        /// the first one found in registration order.
        /// </summary>
        public void remove_PercentDone(_DDGCDRipStandardEvents_PercentDoneEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                // After the last handler is removed the list is null until the next add runs Init,
                // and removing then does nothing.
                if (m_aEventSinkHelpers == null) {
                    return;
                }
                // Snapshot taken before any removal, used both as the loop bound and for the
                // last-sink test below.
                int count = m_aEventSinkHelpers.Count;
                int i = 0;
                if (0 < count) {
                    {
                        do {
                            _DDGCDRipStandardEvents_SinkHelper helper = (_DDGCDRipStandardEvents_SinkHelper)m_aEventSinkHelpers[i];
                            if (helper.m_PercentDoneDelegate != null && helper.m_PercentDoneDelegate.Equals(handler)) {
                                m_aEventSinkHelpers.RemoveAt(i);
                                m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                // count is the size before removal; only when it was one does the
                                // provider drop the connection point and list so a later add
                                // starts over with Init.
                                if (1 < count) {
                                    break;
                                }
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                                break;
                            }
                            i = checked(i + 1);
                        } while (i < count);
                    }
                }
            } finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// The cast throws InvalidCastException when the object does not implement the connection
        /// point container interface. No connection point is looked up until the first add.
        /// </summary>
        public _DDGCDRipStandardEvents_EventProvider(object container) {
            m_ConnectionPointContainer = (System.Runtime.InteropServices.UCOMIConnectionPointContainer)container;
        }
        /// <summary>
        /// The finalizer unadvises the sinks still listed and drops the connection point.
        /// </summary>
        ~_DDGCDRipStandardEvents_EventProvider() {
            // Because Dispose invokes this body directly, it also runs on a live provider.
            // Afterwards both fields are null, so a later add starts over with Init.
            System.Threading.Monitor.Enter(this);
            try {
                if (m_aEventSinkHelpers != null) {
                    foreach (_DDGCDRipStandardEvents_SinkHelper helper in m_aEventSinkHelpers) {
                        // If one Unadvise throws, the remaining cookies are skipped and the fields
                        // keep their values, but the finally block still releases the lock.
                        m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                    }
                    m_aEventSinkHelpers = null;
                }
                m_ConnectionPoint = null;
            } finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Runs the finalizer body through reflection: GetMethod finds the non-public instance
        /// Finalize method that the C# destructor defines, and Invoke calls it on this object.
        /// SuppressFinalize then stops the runtime from running it a second time. Exceptions thrown
        /// by the body arrive wrapped in TargetInvocationException.
        /// </summary>
        public void Dispose() {
            GetType().GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
            System.GC.SuppressFinalize(this);
        }
    }
    /// <summary>
    /// ComImport class for the COM object, created through the Guid given here. TypeLibType marks
    /// it as creatable, licensed and a control. ComSourceInterfaces names the outgoing interface
    /// whose callbacks the sink helper implements.
    /// </summary>
    [System.Runtime.InteropServices.Guid("20651BC6-56EE-11D5-A844-444553540000")]
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate | System.Runtime.InteropServices.TypeLibTypeFlags.FLicensed | System.Runtime.InteropServices.TypeLibTypeFlags.FControl)]
    [System.Runtime.InteropServices.ComSourceInterfaces("DGCDRIPSTANDARDLib._DDGCDRipStandardEvents\0\0")]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class DGCDRipStandardClass : _DDGCDRipStandard, DGCDRipStandard, _DDGCDRipStandardEvents_Event {
        /// <summary>
        /// Members are extern with InternalCall, so the runtime forwards each call to the COM
        /// object. Binding through the dispatch interface goes by DispId, so these ids must match
        /// the ones on _DDGCDRipStandard. strBuf is read-only and marshals a BSTR into a string.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1)]
        public virtual extern string strBuf {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
        }

        [System.Runtime.InteropServices.DispId(2)]
        public virtual extern int TotalTracks {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }

        [System.Runtime.InteropServices.DispId(7)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        public virtual extern int GetDriveCount();

        [System.Runtime.InteropServices.DispId(8)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        public virtual extern void OpenTray(int DeviceID);

        [System.Runtime.InteropServices.DispId(9)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        public virtual extern void CloseTray(int DeviceID);

        [System.Runtime.InteropServices.DispId(10)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        public virtual extern int GetDriveID(int DeviceIndex);

        [System.Runtime.InteropServices.DispId(11)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        public virtual extern int GetVendorID(int DeviceID);

        [System.Runtime.InteropServices.DispId(12)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        public virtual extern int GetProductID(int DeviceID);

        [System.Runtime.InteropServices.DispId(13)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        public virtual extern int GetFirmwareRev(int DeviceID);

        [System.Runtime.InteropServices.DispId(14)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        public virtual extern int GetDeviceType(int DeviceID);

        [System.Runtime.InteropServices.DispId(15)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        public virtual extern int DeviceReady(int DeviceID);

        /// <summary>
        /// The file name is marshaled as a BSTR; the other three arguments pass as 32-bit ints, and
        /// the int result is returned to the caller.
        /// </summary>
        [System.Runtime.InteropServices.DispId(16)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        public virtual extern int RipWave(int DeviceID,
            [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string outfilname, int track, int cbAddress);

        [System.Runtime.InteropServices.DispId(17)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        public virtual extern int Status(int track, int Sector, int Sectors);

        [System.Runtime.InteropServices.DispId(18)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        public virtual extern void AbortJob();

        [System.Runtime.InteropServices.DispId(19)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        public virtual extern int CDInfo(int DeviceID);

        /// <summary>
        /// -552 is the standard dispatch id reserved for a control's about box.
        /// </summary>
        [System.Runtime.InteropServices.DispId(-552)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        public virtual extern void AboutBox();
    }
    /// <summary>
    /// Dispatch-only interface: InterfaceIsIDispatch sends every call through IDispatch by DispId,
    /// so only the ids affect binding, not member names or declaration order. FHidden marks it as
    /// not meant to be shown by type browsers.
    /// </summary>
    [System.Runtime.InteropServices.Guid("20651BC4-56EE-11D5-A844-444553540000")]
    [System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.ComImport()]
    public interface _DDGCDRipStandard {
        /// <summary>
        /// Same DispIds and signatures as the matching members on DGCDRipStandardClass, which
        /// implements this interface.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1)]
        string strBuf {
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
        }

        [System.Runtime.InteropServices.DispId(2)]
        int TotalTracks {
            get;
        }

        [System.Runtime.InteropServices.DispId(7)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        int GetDriveCount();

        [System.Runtime.InteropServices.DispId(8)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        void OpenTray(int DeviceID);

        [System.Runtime.InteropServices.DispId(9)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        void CloseTray(int DeviceID);

        [System.Runtime.InteropServices.DispId(10)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        int GetDriveID(int DeviceIndex);

        [System.Runtime.InteropServices.DispId(11)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        int GetVendorID(int DeviceID);

        [System.Runtime.InteropServices.DispId(12)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        int GetProductID(int DeviceID);

        [System.Runtime.InteropServices.DispId(13)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        int GetFirmwareRev(int DeviceID);

        [System.Runtime.InteropServices.DispId(14)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        int GetDeviceType(int DeviceID);

        [System.Runtime.InteropServices.DispId(15)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        int DeviceReady(int DeviceID);

        [System.Runtime.InteropServices.DispId(16)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        int RipWave(int DeviceID,
            [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string outfilname, int track, int cbAddress);

        [System.Runtime.InteropServices.DispId(17)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        int Status(int track, int Sector, int Sectors);

        [System.Runtime.InteropServices.DispId(18)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        void AbortJob();

        [System.Runtime.InteropServices.DispId(19)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        int CDInfo(int DeviceID);

        [System.Runtime.InteropServices.DispId(-552)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        void AboutBox();
    }
    /// <summary>
    /// Outgoing dispatch interface that the COM object calls on each advised sink. PercentDone is
    /// DispId 1 and TimeLeft is DispId 2. The sink helper declares them in the opposite order,
    /// which does not matter because dispatch goes by id.
    /// </summary>
    [System.Runtime.InteropServices.Guid("20651BC5-56EE-11D5-A844-444553540000")]
    [System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface _DDGCDRipStandardEvents {
        [System.Runtime.InteropServices.DispId(1)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        void PercentDone(double nPercent);

        [System.Runtime.InteropServices.DispId(2)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        void TimeLeft(double nTime);
    }
    /// <summary>
    /// Shares its Guid with _DDGCDRipStandard. The CoClass attribute lets C# code write new
    /// DGCDRipStandard() and get a DGCDRipStandardClass instance.
    /// </summary>
    [System.Runtime.InteropServices.Guid("20651BC4-56EE-11D5-A844-444553540000")]
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.CoClass(typeof(DGCDRipStandardClass))]
    public interface DGCDRipStandard : _DDGCDRipStandard, _DDGCDRipStandardEvents_Event {
    }
    /// <summary>
    /// ComEventInterface pairs the outgoing interface with the provider type, telling the runtime
    /// which class handles event hookup for objects of this interface.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    [System.Runtime.InteropServices.ComEventInterface(typeof(_DDGCDRipStandardEvents), typeof(_DDGCDRipStandardEvents_EventProvider))]
    public interface _DDGCDRipStandardEvents_Event {
    }
    /// <summary>
    /// Managed-only handler types, hidden from COM; each receives the double passed to the matching
    /// callback through the sink helper.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _DDGCDRipStandardEvents_PercentDoneEventHandler(double nPercent);
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _DDGCDRipStandardEvents_TimeLeftEventHandler(double nTime);
}
