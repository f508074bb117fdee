/*
 * Wraps a COM component that converts an input file to an output file through Normalize and
 * reports progress through a PercentDone event. Calls from .NET go straight to the COM object
 * through the extern members of DGPNormClass. Events come back the other way: each handler added
 * to the event provider gets its own sink object, which is registered with the component's
 * connection point and forwards each PercentDone call to that handler. The provider connects to
 * the connection point on the first add and disconnects when the last handler is removed, or when
 * it is disposed or finalized.
 */
namespace DGPNORMLib
{
    
    
    /// <summary>
    ///Dieser Typ liefert eine EventSink-Hilfsklasse für die _DDGPNormEvents-Ereignisse.
    ///</summary>
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    internal sealed class _DDGPNormEvents_SinkHelper : _DDGPNormEvents
    {
        
        /// <summary>
        /// The handler this sink forwards to. While it is null, incoming PercentDone calls are
        /// dropped.
        /// </summary>
        public _DDGPNormEvents_PercentDoneEventHandler m_PercentDoneDelegate;
        
        /// <summary>
        /// Holds the cookie that Advise returned for this sink. remove_PercentDone and the
        /// finalizer pass it to Unadvise, so it must stay as set.
        /// </summary>
        public int m_dwCookie;
        
        /// <summary>
        ///Die PercentDone-Ereignismethode
        ///</summary>
        public void PercentDone(double nPercent)
        {
            // Checked on each call because the sink can be advised before this field is set, and
            // the constructor leaves it null.
            if ((m_PercentDoneDelegate != null))
            {
                m_PercentDoneDelegate(nPercent);
            }
        }
        
        /// <summary>
        ///Der Standardkonstruktor.
        ///</summary>
        internal _DDGPNormEvents_SinkHelper()
        {
            m_dwCookie = 0;
            m_PercentDoneDelegate = null;
        }
    }
    
    /// <summary>
    ///Dieser Typ gibt eine EventProvider-Klasse an.
    ///</summary>
    internal sealed class _DDGPNormEvents_EventProvider : _DDGPNormEvents_Event, System.IDisposable
    {
        
        /// <summary>
        /// Holds the COM object passed to the constructor. Only Init uses it, to look up the
        /// connection point.
        /// </summary>
        private System.Runtime.InteropServices.UCOMIConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        /// One sink per added handler, in the order they were added. remove_PercentDone searches it
        /// from the front.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        
        /// <summary>
        /// A null value marks the provider as disconnected, and add_PercentDone uses that to decide
        /// whether to call Init.
        /// </summary>
        private System.Runtime.InteropServices.UCOMIConnectionPoint m_ConnectionPoint;
        #region _DDGPNormEvents_Event Member

        
        private void Init()
        {
            System.Runtime.InteropServices.UCOMIConnectionPoint connectionPoint = null;
            // This interface id is passed to FindConnectionPoint and selects which of the
            // container's connection points the sinks are advised on.
            System.Guid iid = new System.Guid(new byte[] {
                        101, 
                        245, 
                        1, 
                        103, 
                        51, 
                        140, 
                        213, 
                        17, 
                        168, 
                        68, 
                        0, 
                        128, 
                        174, 
                        0, 
                        0, 
                        1});
            m_ConnectionPointContainer.FindConnectionPoint(ref iid, out connectionPoint);
            m_ConnectionPoint = connectionPoint;
            // The list is created fresh here, so a reconnect after the last handler was removed
            // starts with no leftover sinks.
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        
        /// <summary>
        ///Die PercentDone-Ereignismethode
        ///</summary>
        public void add_PercentDone(_DDGPNormEvents_PercentDoneEventHandler pDelegate)
        {
            // Locking the provider keeps add, remove and the finalizer from changing the list and
            // the connection point at the same time.
            lock(this)
            {
                if ((null == m_ConnectionPoint))
                {
                    Init();
                }
                // Each call makes a new sink, so adding the same delegate twice gives two sinks,
                // and that handler then runs twice per event.
                _DDGPNormEvents_SinkHelper _sinkHelper = new _DDGPNormEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(_sinkHelper, out cookie);
                _sinkHelper.m_dwCookie = cookie;
                _sinkHelper.m_PercentDoneDelegate = pDelegate;
                m_aEventSinkHelpers.Add(_sinkHelper);
            }
        }
        
        /// <summary>
        ///Die PercentDone-Ereignismethode
        ///</summary>
        public void remove_PercentDone(_DDGPNormEvents_PercentDoneEventHandler pDelegate)
        {
            lock(this)
            {
                // Removing a delegate that was never added changes nothing. The list is null
                // before the first add and after its last sink goes, and the count is never zero
                // while it exists.
                if ((m_aEventSinkHelpers == null))
                {
                    return;
                }
                int count = m_aEventSinkHelpers.Count;
                int index = 0;
                if ((0 < count))
                {
                    do 
                    {
                        _DDGPNormEvents_SinkHelper _sinkHelper = ((_DDGPNormEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                        if (((null != _sinkHelper.m_PercentDoneDelegate) 
                                    && _sinkHelper.m_PercentDoneDelegate.Equals(pDelegate)))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            // The sink leaves the list before Unadvise is called with its stored
                            // cookie. Only this first match is removed, so a delegate added twice
                            // needs two removals.
                            m_ConnectionPoint.Unadvise(_sinkHelper.m_dwCookie);
                            // The count was read before RemoveAt. With 3 sinks, removing one
                            // leaves 2 and the connection stays open. With 1 sink, the fields
                            // below are nulled, so the next add calls Init again.
                            if ((1 < count))
                            {
                                break;
                            }
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                            break;
                        }
                        index = (index + 1);
                    }
                    while ((index < count));
                }
            }
        }
        #endregion

        
        /// <summary>
        /// Only stores the container. Nothing connects until the first handler is added.
        /// </summary>
        public _DDGPNormEvents_EventProvider(object container)
        {
            m_ConnectionPointContainer = ((System.Runtime.InteropServices.UCOMIConnectionPointContainer)(container));
        }
        
        /// <summary>
        /// Unadvises the sinks still listed and drops the connection point. Dispose runs it.
        /// </summary>
        ~_DDGPNormEvents_EventProvider()
        {
            lock(this)
            {
                if ((m_aEventSinkHelpers != null))
                {
                    // Unadvises every sink still in the list with its own cookie. The list is
                    // non-null only after Init, so the connection point is set here.
                    foreach (_DDGPNormEvents_SinkHelper _sinkHelper in m_aEventSinkHelpers)
                    {
                        m_ConnectionPoint.Unadvise(_sinkHelper.m_dwCookie);
                    }
                    m_aEventSinkHelpers = null;
                }
                m_ConnectionPoint = null;
            }
        }
        
        public void Dispose()
        {
            // Runs the finalizer body through reflection, which unadvises the remaining sinks.
            // SuppressFinalize then stops the garbage collector from running that body a second
            // time.
            typeof(object).GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
            System.GC.SuppressFinalize(this);
        }
    }
    
    /// <summary>
    /// The class the runtime creates for the COM component. Its extern members have no managed
    /// body, so each call goes to the COM object. ComSourceInterfaces names the event interface in
    /// its null-separated list format.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.GuidAttribute("6701F566-8C33-11D5-A844-0080AE000001")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(38)))]
    [System.Runtime.InteropServices.ComSourceInterfacesAttribute("DGPNORMLib._DDGPNormEvents\0\0")]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class DGPNormClass : _DDGPNorm, DGPNorm, _DDGPNormEvents_Event
    {
        
        /// <summary>
        /// The two paths are marshaled as BSTR strings and percent is passed as a plain int. Any
        /// progress comes back through the PercentDone event, not through a return value.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void Normalize([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string infile, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string outfile, int percent);
        
        [System.Runtime.InteropServices.DispIdAttribute(-552)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void AboutBox();
    }
    
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(((short)(2)))]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((System.Int16)(4112)))]
    [System.Runtime.InteropServices.GuidAttribute("6701F564-8C33-11D5-A844-0080AE000001")]
    public interface _DDGPNorm
    {
        
        /// <summary>
        /// The DispId values must match those of DGPNormClass, because calls through this interface
        /// are matched to the component by dispatch id.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void Normalize([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string infile, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string outfile, int percent);
        
        [System.Runtime.InteropServices.DispIdAttribute(-552)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void AboutBox();
    }
    
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(((short)(2)))]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((System.Int16)(4096)))]
    [System.Runtime.InteropServices.GuidAttribute("6701F565-8C33-11D5-A844-0080AE000001")]
    public interface _DDGPNormEvents
    {
        
        /// <summary>
        /// Outgoing calls from the component arrive at the sink helper's implementation of this
        /// method.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void PercentDone(double nPercent);
    }
    
    /// <summary>
    /// The CoClass attribute lets code write new DGPNorm() and receive a DGPNormClass instance.
    /// This interface shares its interface id with _DDGPNorm.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.GuidAttribute("6701F564-8C33-11D5-A844-0080AE000001")]
    [System.Runtime.InteropServices.CoClassAttribute(typeof(DGPNormClass))]
    public interface DGPNorm : _DDGPNorm, _DDGPNormEvents_Event
    {
    }
    
    /// <summary>
    /// ComEventInterface names _DDGPNormEvents as the source interface and
    /// _DDGPNormEvents_EventProvider as the class that carries out adding and removing handlers for
    /// it.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    [System.Runtime.InteropServices.ComEventInterfaceAttribute(typeof(_DDGPNormEvents), typeof(_DDGPNormEvents_EventProvider))]
    public interface _DDGPNormEvents_Event
    {
    }
    
    /// <summary>
    ///Dieser Typ vertritt den PercentDone-Ereignishandler.
    ///</summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _DDGPNormEvents_PercentDoneEventHandler(double nPercent);
}
