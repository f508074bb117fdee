/*
 * Declares the COM interop surface of an encoder component: a class that forwards Compress,
 * AboutBox and Stop to the native object, and an event layer that turns the component's TimeLeft
 * and PercentDone callbacks into .NET events. The event provider is built around the object's
 * connection point container. The first handler added looks up the connection point. Each added
 * handler gets its own sink helper, which is advised to the component, and the cookie it returns
 * is kept for the later Unadvise. The connection point and the helper list are shared by both
 * events and are only touched while holding a Monitor lock on the provider. Dispose unadvises
 * whatever is still listed.
 */
namespace MAENCLib
{
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Threading;

    /// <summary>
    /// The runtime supplies the method bodies and routes them to the native object by DispId.
    /// ComSourceInterfaces names _DMAEncEvents as the outgoing interface whose events this class
    /// exposes.
    /// </summary>
    [ComImport, ClassInterface((short) 0), TypeLibType((short) 0x26), Guid("0D3F8C46-853F-11D5-A844-0080AE000001"), ComSourceInterfaces("MAENCLib._DMAEncEvents\0\0")]
    public class MAEncClass : _DMAEnc, MAEnc, _DMAEncEvents_Event
    {
        /// <summary>
        /// Both paths are marshaled as BSTRs, and mode is passed through as a plain int with no
        /// checking here.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(1)]
        public virtual extern void Compress([MarshalAs(UnmanagedType.BStr)] string infile, [MarshalAs(UnmanagedType.BStr)] string outfile, int mode);
        /// <summary>
        /// DispId -552 is the standard dispatch id for an about box.
        /// </summary>
        [DispId(-552), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void AboutBox();
        [DispId(2), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Stop();
    }

    /// <summary>
    /// InterfaceType 2 is InterfaceIsIDispatch, so calls go through IDispatch by DispId rather than
    /// through a vtable.
    /// </summary>
    [ComImport, TypeLibType((short) 0x1010), Guid("0D3F8C44-853F-11D5-A844-0080AE000001"), InterfaceType((short) 2)]
    public interface _DMAEnc
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(1)]
        void Compress([MarshalAs(UnmanagedType.BStr)] string infile, [MarshalAs(UnmanagedType.BStr)] string outfile, int mode);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(-552)]
        void AboutBox();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(2)]
        void Stop();
    }

    /// <summary>
    /// The component calls this interface to report progress, and each sink helper implements it.
    /// </summary>
    [ComImport, TypeLibType((short) 0x1000), Guid("0D3F8C45-853F-11D5-A844-0080AE000001"), InterfaceType((short) 2)]
    public interface _DMAEncEvents
    {
        [DispId(1), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void TimeLeft(double nTime);
        [DispId(2), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void PercentDone(double nPercent);
    }

    /// <summary>
    /// This interface has the same Guid as _DMAEnc, and its CoClass points at MAEncClass, so
    /// writing new MAEnc() in C# creates an MAEncClass.
    /// </summary>
    [ComImport, Guid("0D3F8C44-853F-11D5-A844-0080AE000001"), CoClass(typeof(MAEncClass))]
    public interface MAEnc : _DMAEnc, _DMAEncEvents_Event
    {
    }

    /// <summary>
    /// ComEventInterface tells the runtime to implement this interface's events with
    /// _DMAEncEvents_EventProvider.
    /// </summary>
    [ComVisible(false), ComEventInterface(typeof(_DMAEncEvents), typeof(_DMAEncEvents_EventProvider))]
    public interface _DMAEncEvents_Event
    {
    }

    [ComVisible(false)]
    public delegate void _DMAEncEvents_PercentDoneEventHandler(double nPercent);

    [ComVisible(false)]
    public delegate void _DMAEncEvents_TimeLeftEventHandler(double nTime);

    [ClassInterface((short) 0)]
    internal sealed class _DMAEncEvents_SinkHelper : _DMAEncEvents
    {
        /// <summary>
        /// Holds the cookie from Advise, which remove and Cleanup need for Unadvise. It stays 0
        /// until the helper is advised.
        /// </summary>
        public int m_dwCookie;
        /// <summary>
        /// Each helper is created for one subscription, so only one of these two delegates is ever
        /// set and the other stays null.
        /// </summary>
        public _DMAEncEvents_PercentDoneEventHandler m_PercentDoneDelegate;
        public _DMAEncEvents_TimeLeftEventHandler m_TimeLeftDelegate;

        internal _DMAEncEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_PercentDoneDelegate = null;
            this.m_TimeLeftDelegate = null;
        }

        /// <summary>
        /// Invoked by the component. If no delegate is set, including a callback that arrives
        /// before the delegate is assigned, the call is dropped.
        /// </summary>
        public void PercentDone(double a)
        {
            if (this.m_PercentDoneDelegate != null)
            {
                this.m_PercentDoneDelegate(a);
            }
        }

        public void TimeLeft(double a)
        {
            if (this.m_TimeLeftDelegate != null)
            {
                this.m_TimeLeftDelegate(a);
            }
        }
    }

    internal sealed partial class _DMAEncEvents_EventProvider : _DMAEncEvents_Event, IDisposable
    {
        /// <summary>
        /// The object passed to the constructor, used only to look up the connection point.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Every advised helper for both events is kept here. It is null before the first add and
        /// after the last removal.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        private IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// A container that is not an IConnectionPointContainer makes this cast throw. No
        /// connection point is looked up until a handler is added.
        /// </summary>
        public _DMAEncEvents_EventProvider(object container)
        {
            this.m_ConnectionPointContainer = (IConnectionPointContainer) container;
        }

        public event _DMAEncEvents_PercentDoneEventHandler PercentDone
        {
            add
            {
                // The lock is taken on the provider itself, so adds, removes and Cleanup cannot
                // interleave on the shared list.
                Monitor.Enter(this);
                try
                {
                    // The connection point is looked up again after the last removal or Cleanup
                    // has set it to null.
                    if (this.m_ConnectionPoint == null)
                    {
                        this.Init();
                    }
                    _DMAEncEvents_SinkHelper helper = new _DMAEncEvents_SinkHelper();
                    int pdwCookie = 0;
                    // Advise happens before the delegate is stored, so progress calls that arrive
                    // in between reach a helper whose delegate is still null.
                    this.m_ConnectionPoint.Advise(helper, out pdwCookie);
                    helper.m_dwCookie = pdwCookie;
                    helper.m_PercentDoneDelegate = value;
                    // Adding the same handler twice advises two helpers, and the handler then runs
                    // twice per callback.
                    this.m_aEventSinkHelpers.Add(helper);
                }
                finally
                {
                    Monitor.Exit(this);
                }
            }
            remove
            {
                Monitor.Enter(this);
                try
                {
                    // The list is null before the first add and after the last remove, and
                    // removing then does nothing. Sinks for both events share one list, so entries
                    // for the other event are skipped by the null check below.
                    if (this.m_aEventSinkHelpers == null)
                    {
                        return;
                    }
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        _DMAEncEvents_SinkHelper helper = (_DMAEncEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                        // Delegates are compared with Equals, and the first matching helper in
                        // list order is the one removed.
                        if ((helper.m_PercentDoneDelegate == null) || !helper.m_PercentDoneDelegate.Equals(value))
                        {
                            continue;
                        }
                        this.m_aEventSinkHelpers.RemoveAt(i);
                        this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                        // count was read before RemoveAt. With one listed helper, count is 1, the
                        // list is now empty, and both fields are reset so that the next add runs
                        // Init again.
                        if (count <= 1)
                        {
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                        }
                        // Only one subscription is removed per call, even if the handler was added
                        // more than once.
                        break;
                    }
                }
                finally
                {
                    Monitor.Exit(this);
                }
            }
        }

        public event _DMAEncEvents_TimeLeftEventHandler TimeLeft
        {
            add
            {
                Monitor.Enter(this);
                try
                {
                    if (this.m_ConnectionPoint == null)
                    {
                        this.Init();
                    }
                    _DMAEncEvents_SinkHelper helper = new _DMAEncEvents_SinkHelper();
                    int pdwCookie = 0;
                    this.m_ConnectionPoint.Advise(helper, out pdwCookie);
                    helper.m_dwCookie = pdwCookie;
                    helper.m_TimeLeftDelegate = value;
                    this.m_aEventSinkHelpers.Add(helper);
                }
                finally
                {
                    Monitor.Exit(this);
                }
            }
            remove
            {
                Monitor.Enter(this);
                try
                {
                    // Works the same way as the PercentDone remove, but matches on the TimeLeft
                    // delegate.
                    if (this.m_aEventSinkHelpers == null)
                    {
                        return;
                    }
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        _DMAEncEvents_SinkHelper helper = (_DMAEncEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((helper.m_TimeLeftDelegate == null) || !helper.m_TimeLeftDelegate.Equals(value))
                        {
                            continue;
                        }
                        this.m_aEventSinkHelpers.RemoveAt(i);
                        this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                        if (count <= 1)
                        {
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                }
                finally
                {
                    Monitor.Exit(this);
                }
            }
        }

        public void Dispose()
        {
            this.Cleanup();
            GC.SuppressFinalize(this);
        }

        /// <summary>
        /// Unadvises the sinks still listed and drops the connection point.
        /// </summary>
        private void Cleanup()
        {
            Monitor.Enter(this);
            try
            {
                // Skipped when no handler was ever added or all of them were removed.
                if (this.m_aEventSinkHelpers != null)
                {
                    foreach (_DMAEncEvents_SinkHelper helper in this.m_aEventSinkHelpers)
                    {
                        this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                    }
                    this.m_aEventSinkHelpers = null;
                }
                this.m_ConnectionPoint = null;
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        private void Init()
        {
            IConnectionPoint ppCP = null;
            // Interface id of the outgoing interface requested from the container.
            Guid riid = new Guid(new byte[] { 
        0x45, 140, 0x3f, 13, 0x3f, 0x85, 0xd5, 0x11, 0xa8, 0x44, 0, 0x80, 0xae, 0, 0, 1
     });
            this.m_ConnectionPointContainer.FindConnectionPoint(ref riid, out ppCP);
            this.m_ConnectionPoint = (IConnectionPoint) ppCP;
            // A new, empty list is created together with the connection point, so the add that
            // called Init can store its helper.
            this.m_aEventSinkHelpers = new ArrayList();
        }
    }
}
