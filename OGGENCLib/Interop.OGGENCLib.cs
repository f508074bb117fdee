/*
 * Wraps a COM encoder control for .NET. OggEncClass forwards property reads and writes, plus the
 * Encode, Stop and AboutBox calls, to the COM object through the _DOggEnc dispatch interface.
 * Event subscription goes through _DOggEncEvents_EventProvider instead. Each add_ call finds the
 * connection point if none is held, creates a fresh _DOggEncEvents_SinkHelper holding one
 * delegate, Advises it and keeps the returned cookie. The COM object then calls TimeLeft or
 * PercentDone on every advised sink. Each sink forwards only to the delegate it holds, and the
 * remove methods, the finalizer and Dispose Unadvise sinks with their stored cookies.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;


namespace OGGENCLib
{
    /// <summary>
    /// Summary description for _DOggEncEvents_SinkHelper.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    internal sealed class _DOggEncEvents_SinkHelper : _DOggEncEvents
    {
        //IConnectionPoint cookie
        public int m_dwCookie;

        //Delegates
        public _DOggEncEvents_TimeLeftEventHandler m_TimeLeftDelegate;
        /// <summary>
        /// The provider sets only one of these two delegates per sink, so the other stays null and
        /// its callback does nothing on that sink.
        /// </summary>
        public _DOggEncEvents_PercentDoneEventHandler m_PercentDoneDelegate;

        /// <summary>
        /// The COM source calls this on every advised sink, including sinks created for
        /// PercentDone, whose TimeLeft delegate is null; the null check makes those calls a no-op
        /// instead of throwing.
        /// </summary>
        public void TimeLeft(
            System.Double nTime)
        {
            if(null != m_TimeLeftDelegate)
                m_TimeLeftDelegate(nTime);
        }

        /// <summary>
        /// Same pattern as TimeLeft: only sinks created by add_PercentDone hold a delegate here, so
        /// other sinks ignore the call.
        /// </summary>
        public void PercentDone(
            int nPercent)
        {
            if(null != m_PercentDoneDelegate)
                m_PercentDoneDelegate(nPercent);
        }

        /// <summary>
        /// Default constructor
        /// </summary>
        internal _DOggEncEvents_SinkHelper()
        {
            // Stays zero until the provider stores the cookie returned by Advise, which Unadvise
            // needs to detach this sink.
            m_dwCookie = 0;

            //Init delegate pointers
            m_TimeLeftDelegate = null;
            m_PercentDoneDelegate = null;
        }

    };

    /// <summary>
    /// Summary description for _DOggEncEvents_EventProvider.
    /// </summary>
    internal sealed partial class _DOggEncEvents_EventProvider : _DOggEncEvents_Event, IDisposable
    {
        //IConnectionPointContainer object
        private System.Runtime.InteropServices.UCOMIConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Holds the advised sinks for both events together, in subscription order. It is null
        /// until the first add and is set back to null when the last sink is removed.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;

        //IConnectionPoint object
        private System.Runtime.InteropServices.UCOMIConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Looks up the event connection point on the COM object and starts an empty sink list.
        /// Callers run it only while m_ConnectionPoint is null, that is on the first subscription
        /// and again after the last one has been removed.
        /// </summary>
        private void Init()
        {
            System.Runtime.InteropServices.UCOMIConnectionPoint pCP = null;
            Guid IID_Events = new Guid(new Byte[] {0xc5, 0x68, 0xfc, 0xd0, 0x4f, 0x6f, 0xd5, 0x11, 0xa8, 0x45, 0x44, 0x45, 0x53, 0x54, 0, 0});

            // The lookup is not a PreserveSig call, so if the container has no matching connection
            // point it throws; m_ConnectionPoint then stays null and the next add tries Init
            // again.
            m_ConnectionPointContainer.FindConnectionPoint(ref IID_Events, out pCP);

            m_ConnectionPoint = (System.Runtime.InteropServices.UCOMIConnectionPoint)pCP;
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        public void add_TimeLeft(_DOggEncEvents_TimeLeftEventHandler handler)
        {
            // Locking on the provider keeps concurrent adds, removes and the finalizer from seeing
            // a half-updated list or connection point.
            lock(this)
            {
                // Each event has it's own _SinkHelper so create
                // a new one and insert it into ArrayList.
                if(null == m_ConnectionPoint)
                    this.Init();

                _DOggEncEvents_SinkHelper pSink = new _DOggEncEvents_SinkHelper();
                int dwCookie = 0;

                // Advise registers the sink with the COM object and returns the cookie; only that
                // cookie can later detach this exact sink.
                m_ConnectionPoint.Advise(pSink, out dwCookie);
                pSink.m_dwCookie = dwCookie;

                // Store the delegate pointer in the helper
                pSink.m_TimeLeftDelegate = handler;
                m_aEventSinkHelpers.Add(pSink);
            }
        }

        /// <summary>
        /// Detaches the first sink whose TimeLeft delegate equals handler and removes it from the
        /// list. A handler that was never added, or a call made before any add, changes nothing.
        /// </summary>
        public void remove_TimeLeft(_DOggEncEvents_TimeLeftEventHandler handler)
        {
            lock(this)
            {
                if(null == m_aEventSinkHelpers)
                    return;

                // For this event search the ArrayList for the 
                // correct _SinkHelper object and remove it
                int nCount = m_aEventSinkHelpers.Count;

                for(int n=0; n<nCount; n++)
                {
                    _DOggEncEvents_SinkHelper pSink = (_DOggEncEvents_SinkHelper)m_aEventSinkHelpers[n];

                    // Delegate equality compares target and method, so a newly built delegate for
                    // the same method on the same object still matches. If one handler was added
                    // twice, each call removes only one copy.
                    if(null != pSink.m_TimeLeftDelegate && pSink.m_TimeLeftDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(n);
                        m_ConnectionPoint.Unadvise(pSink.m_dwCookie);

                        // nCount was read before RemoveAt, so 1 means the list is now empty. The
                        // connection point and list are then released, and the next add runs Init
                        // again. Example: with two sinks listed, nCount is 2, so both references
                        // are kept.
                        if(1 >= nCount)
                        {
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }

                        // Leaving the loop is required here, because RemoveAt shifted the later
                        // items down and the old nCount would now index past the end.
                        break;
                    }
                }
            }
        }

        public void add_PercentDone(_DOggEncEvents_PercentDoneEventHandler handler)
        {
            lock(this)
            {
                // Each event has it's own _SinkHelper so create
                // a new one and insert it into ArrayList.
                if(null == m_ConnectionPoint)
                    this.Init();

                _DOggEncEvents_SinkHelper pSink = new _DOggEncEvents_SinkHelper();
                int dwCookie = 0;

                m_ConnectionPoint.Advise(pSink, out dwCookie);
                pSink.m_dwCookie = dwCookie;

                // Store the delegate pointer in the helper
                pSink.m_PercentDoneDelegate = handler;
                m_aEventSinkHelpers.Add(pSink);
            }
        }

        /// <summary>
        /// Mirrors remove_TimeLeft but matches on the PercentDone delegate. Because both events
        /// share one list, TimeLeft sinks also count toward nCount, so the connection point is kept
        /// while any sink of either kind remains.
        /// </summary>
        public void remove_PercentDone(_DOggEncEvents_PercentDoneEventHandler handler)
        {
            lock(this)
            {
                if(null == m_aEventSinkHelpers)
                    return;

                // For this event search the ArrayList for the 
                // correct _SinkHelper object and remove it
                int nCount = m_aEventSinkHelpers.Count;

                for(int n=0; n<nCount; n++)
                {
                    _DOggEncEvents_SinkHelper pSink = (_DOggEncEvents_SinkHelper)m_aEventSinkHelpers[n];

                    if(null != pSink.m_PercentDoneDelegate && pSink.m_PercentDoneDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(n);
                        m_ConnectionPoint.Unadvise(pSink.m_dwCookie);

                        if(1 >= nCount)
                        {
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }

                        break;
                    }
                }
            }
        }

        /// <summary>
        /// Default constructor
        /// </summary>
        public _DOggEncEvents_EventProvider(
            System.Object container)
        {
            // The cast needs the COM object to implement IConnectionPointContainer. No connection
            // point is looked up here; that waits for the first subscription.
            m_ConnectionPointContainer = (System.Runtime.InteropServices.UCOMIConnectionPointContainer)container;
        }

        /// <summary>
        /// Unadvises the sinks still listed and drops the connection point.
        /// </summary>
        ~_DOggEncEvents_EventProvider()
        {
            lock(this)
            {
                // The list is null when no sink was ever added or the last one has already been
                // removed, and in that case there is nothing to unadvise.
                if(null != m_aEventSinkHelpers)
                {
                    foreach(_DOggEncEvents_SinkHelper pSink in m_aEventSinkHelpers)
                        m_ConnectionPoint.Unadvise(pSink.m_dwCookie);
                    // Clearing the list makes any later run of this cleanup skip the loop, so
                    // cookies are never unadvised twice.
                    m_aEventSinkHelpers = null;
                }
                m_ConnectionPoint = null;
            }
        }

        /// <summary>
        /// Reflection calls Finalize, which runs the destructor above for cleanup, then
        /// SuppressFinalize stops the collector from running it again.
        /// </summary>
        public void Dispose()
        {
            //Cleanup is handled by destructor
            typeof(object).GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
            System.GC.SuppressFinalize(this);
        }
    };
    //
    //
    // Component: OggEncClass
    // (Standard CoClass Wrapper)
    //
    //

    /// <summary>
    ///	OggEncClass
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FControl | TypeLibTypeFlags.FLicensed | TypeLibTypeFlags.FCanCreate), ComSourceInterfaces(typeof(_DOggEncEvents)), Guid("6A6A2506-6F47-11D5-A845-444553540000"), ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    public class OggEncClass : _DOggEnc, OggEnc, _DOggEncEvents_Event
    {
        //---------------------------------------------------------
        // interface _DOggEnc Properties
        //---------------------------------------------------------
         [DispId(1)]
         public virtual extern System.String openfilename
         {
             // InternalCall with MethodCodeType.Runtime means the accessor has no managed body.
             // The runtime routes the call to the COM object, using DispId 1 to pick the member.
             [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
             get;
             [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
             set;
         }

         [DispId(2)]
         public virtual extern System.String savefilename
         {
             [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
             get;
             [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
             set;
         }

         [DispId(3)]
         public virtual extern System.String Album
         {
             [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
             get;
             [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
             set;
         }

         [DispId(4)]
         public virtual extern System.String Artist
         {
             [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
             get;
             [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
             set;
         }

         [DispId(5)]
         public virtual extern System.String Title
         {
             [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
             get;
             [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
             set;
         }

         [DispId(6)]
         public virtual extern System.String Comment
         {
             [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
             get;
             [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
             set;
         }

         [DispId(7)]
         public virtual extern System.Int32 tracknumber
         {
             [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
             get;
             [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
             set;
         }

         [DispId(8)]
         public virtual extern System.Int32 bitrate
         {
             [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
             get;
             [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
             set;
         }

        //---------------------------------------------------------
        // interface _DOggEnc Methods
        //---------------------------------------------------------
         [DispId(9)]
         [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
         public virtual extern  void Encode();
        
         [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
         [DispId(10)]
         public virtual extern  void Stop();
        
         /// <summary>
         /// DispId -552 is the standard COM dispatch ID for a control's AboutBox method.
         /// </summary>
         [DispId(-552)]
         [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
         public virtual extern  void AboutBox();
    }

    // interface _DOggEnc inherited from TLB 
    [ComImport, Guid("D0FC68C4-6F4F-11D5-A845-444553540000"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
    public interface _DOggEnc
    {
        //---------------------------------------------------------
        // interface _DOggEnc Properties
        //---------------------------------------------------------
         [DispId(1)]
         System.String openfilename
         {
             get;
             set;
         }

         [DispId(2)]
         System.String savefilename
         {
             get;
             set;
         }

         [DispId(3)]
         System.String Album
         {
             get;
             set;
         }

         [DispId(4)]
         System.String Artist
         {
             get;
             set;
         }

         [DispId(5)]
         System.String Title
         {
             get;
             set;
         }

         [DispId(6)]
         System.String Comment
         {
             get;
             set;
         }

         [DispId(7)]
         System.Int32 tracknumber
         {
             get;
             set;
         }

         [DispId(8)]
         System.Int32 bitrate
         {
             get;
             set;
         }

        //---------------------------------------------------------
        // interface _DOggEnc Methods
        //---------------------------------------------------------
         [DispId(9)]
         [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
         void Encode();
        
         [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
         [DispId(10)]
         void Stop();
        
         [DispId(-552)]
         [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
         void AboutBox();
    }

    // interface _DOggEncEvents inherited from TLB 
    [TypeLibType(TypeLibTypeFlags.FDispatchable), Guid("D0FC68C5-6F4F-11D5-A845-444553540000"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [ComImport]
    public interface _DOggEncEvents
    {
        //---------------------------------------------------------
        // Interface _DOggEncEvents Events
        //---------------------------------------------------------
         [DispId(1)]
         [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
         void PercentDone(
            [In] System.Int32 nPercent);

        /// <summary>
        /// The COM source selects the callback by dispatch ID, not by declaration order: ID 1
        /// reaches PercentDone and ID 2 reaches TimeLeft on each sink.
        /// </summary>
        [DispId(2)]
         [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void TimeLeft(
            [In] System.Double nTime);
    }

    /// <summary>
    /// This interface shares _DOggEnc's GUID, and the CoClass attribute lets C# code write new
    /// OggEnc() to create an OggEncClass instance.
    /// </summary>
    [ComImport, Guid("D0FC68C4-6F4F-11D5-A845-444553540000"), CoClass(typeof(OggEncClass))]
    public interface OggEnc : _DOggEnc, _DOggEncEvents_Event
    {
    }

    /// <summary>
    /// ComEventInterface ties this interface to the source interface _DOggEncEvents and to
    /// _DOggEncEvents_EventProvider, whose add_ and remove_ methods perform the actual subscription
    /// bookkeeping.
    /// </summary>
    [ComVisible(false), ComEventInterface(typeof(_DOggEncEvents), typeof(_DOggEncEvents_EventProvider))]
    public interface _DOggEncEvents_Event
    {
    }

    /// <summary>
    /// The signature matches _DOggEncEvents.PercentDone, so a sink can pass its argument through
    /// unchanged.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DOggEncEvents_PercentDoneEventHandler(
        [In] System.Int32 nPercent );

    /// <summary>
    /// The signature matches _DOggEncEvents.TimeLeft, so the double from the COM source reaches the
    /// handler as is.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DOggEncEvents_TimeLeftEventHandler(
        [In] System.Double nTime );
}
