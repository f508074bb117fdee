/*
 * Exposes a COM component for CD table-of-contents reads, disc lookups and server settings to
 * .NET, and relays its ProtocolError callback as a .NET event. The dual interface _uFREEDB carries
 * the calls, the enums carry the values they pass, and uFREEDB joins that interface with the event
 * interface __uFREEDB_Event. Adding a ProtocolError handler goes through __uFREEDB_EventProvider:
 * it finds the connection point once, advises a new __uFREEDB_SinkHelper for each handler and
 * keeps that helper's cookie. Removing a handler, finalizing or Dispose unadvises through those
 * cookies, and after the last removal the provider goes back to its starting state.
 */
namespace FREEDBControl {

	using System;
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;
	using System.Runtime.InteropServices.ComTypes;

	/// <summary>
	/// Members named get_X and set_X that share a DispId are the two halves of one COM property X.
	/// The setters take their value by ref, so callers must pass a variable rather than a literal.
	/// </summary>
	[ComImport, InterfaceType(ComInterfaceType.InterfaceIsDual), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable), Guid("80306255-b21b-4bb7-8a24-c97f8515f15b")]
	[ComConversionLoss()]
	public interface _uFREEDB {
		/// <summary>
		/// An indexed property: the by-ref idx selects the entry whose value is returned.
		/// </summary>
		[DispId(1745027129), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		short get_GetTrackTime([In, Out] ref short idx);
		[DispId(1745027128), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string get_GetServer([In, Out] ref short idx);
		[DispId(1745027127), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string get_CalMediaID([In, MarshalAs(UnmanagedType.BStr)] string MediaTOC);
		[DispId(1745027126), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		int get_CalAlbumlength([In, MarshalAs(UnmanagedType.BStr)] string MediaTOC);
		[DispId(1745027125), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string get_CalTracklength([In, MarshalAs(UnmanagedType.BStr)] string MediaTOC);
		[DispId(1745027119), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string get_AppName();
		/// <summary>
		/// Same DispId as get_AppName, so both work on the AppName property; the later pairs follow
		/// the same pattern.
		/// </summary>
		[DispId(1745027119), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		void set_AppName([In, Out, MarshalAs(UnmanagedType.BStr)] ref string p0);
		[DispId(1745027118), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string get_AppVersion();
		[DispId(1745027118), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		void set_AppVersion([In, Out, MarshalAs(UnmanagedType.BStr)] ref string p0);
		[DispId(1745027117), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string get_CDDBServer();
		[DispId(1745027117), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		void set_CDDBServer([In, Out, MarshalAs(UnmanagedType.BStr)] ref string p0);
		[DispId(1745027116), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		uCDDBIfc get_CDDBInterface();
		[DispId(1745027116), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		void set_CDDBInterface([In, Out] ref uCDDBIfc p0);
		[DispId(1745027115), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		uCDDBMode get_CDDBMode();
		[DispId(1745027115), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		void set_CDDBMode([In, Out] ref uCDDBMode p0);
		[DispId(1745027114), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		uCDDBLang get_CDDBLanguage();
		[DispId(1745027114), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		void set_CDDBLanguage([In, Out] ref uCDDBLang p0);
		[DispId(1745027113), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string get_EmailAddress();
		[DispId(1745027113), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		void set_EmailAddress([In, Out, MarshalAs(UnmanagedType.BStr)] ref string p0);
		[DispId(1745027112), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string get_CDDBFilePath();
		[DispId(1745027112), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		void set_CDDBFilePath([In, Out, MarshalAs(UnmanagedType.BStr)] ref string p0);
		/// <summary>
		/// From here on, members without a get_/set_ prefix are called as plain COM methods rather
		/// than properties.
		/// </summary>
		[DispId(1610809412), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string SecondsToTimeString([In, Out] ref short Seconds);
		[DispId(1610809413), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		short GetServerSites();
		[DispId(1610809414), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string GetMediaTOC([In, MarshalAs(UnmanagedType.BStr)] string DriveLetter);
		/// <summary>
		/// The result says whether the TOC matched no entry, several entries or exactly one (see
		/// uCDDBMatchCode).
		/// </summary>
		[DispId(1610809415), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		uCDDBMatchCode LookupMediaByToc([In, MarshalAs(UnmanagedType.BStr)] string MediaTOC);
		[DispId(1610809416), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		uCDDBMatchCode ReviseMediaEntry([In, MarshalAs(UnmanagedType.BStr)] string MediaTOC);
		[DispId(1610809425), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string ErrDesc([In] int ErrNo);
		[DispId(1610809426), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string GetMediaInfo([In, MarshalAs(UnmanagedType.BStr)] string DriveLetter);
		[DispId(1745027155), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string get_GetTrackNotes([In, Out] ref short idx);
		[DispId(1610809428), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string GetCdRoms();
	}

	/// <summary>
	/// These enums cross the COM boundary as plain integers, so each numeric value must stay as
	/// written; renumbering a member would change what the component receives.
	/// </summary>
	[GuidAttribute("a4f8070c-471d-4894-a60b-86467eed62e3")]
	public enum uCDDBLang {
		ENGLISH = 0,
		GERMAN = 1,
		FRENCH = 2
	}

	[GuidAttribute("2a17c68c-15b7-49bd-bbac-75e1e87c11ce")]
	public enum uCDDBMode {
		TEST = 0,
		SUBMIT = 1
	}

	[GuidAttribute("bf6b0929-cacc-40dd-aaec-fe23dcc97450")]
	public enum uCDDBIfc {
		AUTO = 0,
		SPTI = 1,
		ASPI = 2,
		MCI = 3
	}

	[GuidAttribute("27991b4d-a39e-42d0-95a2-e54d679088db")]
	public enum uCDDBMatchCode {
		MATCH_NONE = 0,
		MATCH_MULTIPLE = 1,
		MATCH_EXACT = 2
	}

	/// <summary>
	/// Outgoing IDispatch interface that the component calls into; sink helpers implement it to
	/// receive ProtocolError with its error number and message.
	/// </summary>
	[ComImport, Guid("b02d851c-8853-4458-8bfa-80f2481aaf3c"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	public interface __uFREEDB {
		[DispId(0x00000001), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		void ProtocolError([In] int Number, [In, MarshalAs(UnmanagedType.BStr)] string Message);
	}

	/// <summary>
	/// One helper exists per registered handler. It receives the COM callback and forwards it to
	/// the stored delegate, and m_dwCookie keeps the value that Unadvise needs later.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None)]
	internal sealed class __uFREEDB_SinkHelper : __uFREEDB {
		public int m_dwCookie;
		public __uFREEDB_ProtocolErrorEventHandler m_ProtocolErrorDelegate;

		internal __uFREEDB_SinkHelper() {
			m_dwCookie = 0;
			m_ProtocolErrorDelegate = null;
		}

		public void ProtocolError(int number, string message) {
			// add_ProtocolError calls Advise before it sets the delegate, so a callback can arrive
			// while the delegate is still null; that callback is dropped.
			if (m_ProtocolErrorDelegate != null)
				m_ProtocolErrorDelegate(number, message);
		}
	}

	/// <summary>
	/// Because of CoClass, writing new uFREEDB() in C# creates a uFREEDBClass instance and returns
	/// it typed as this interface.
	/// </summary>
	[ComImport, Guid("80306255-b21b-4bb7-8a24-c97f8515f15b"), CoClass(typeof(uFREEDBClass))]
	public interface uFREEDB : _uFREEDB, __uFREEDB_Event {
	}

	/// <summary>
	/// ComEventInterface tells the runtime to route event add/remove on this interface to
	/// __uFREEDB_EventProvider.
	/// </summary>
	[ComVisible(false), ComEventInterface(typeof(__uFREEDB), typeof(__uFREEDB_EventProvider))]
	public interface __uFREEDB_Event {
	}

	[ComVisible(false)]
	public delegate void __uFREEDB_ProtocolErrorEventHandler([In] int Number, [In, MarshalAs(UnmanagedType.BStr)] string Message);

	internal sealed class __uFREEDB_EventProvider : __uFREEDB_Event, IDisposable {
		IConnectionPoint m_ConnectionPoint;
		IConnectionPointContainer m_ConnectionPointContainer;
		System.Collections.ArrayList m_aEventSinkHelpers;

		/// <summary>
		/// Asks the container for the connection point named by the Guid built from these bytes,
		/// and starts an empty helper list. It runs on the first add and again after the last
		/// remove has cleared both fields.
		/// </summary>
		private void Init() {
			IConnectionPoint cp = null;
			Guid g = new Guid(new byte[] {0x1c, 0x85, 0x2d, 0xb0, 0x53, 0x88, 0x58, 0x44, 0x8b, 0xfa, 0x80, 0xf2, 0x48, 0x1a, 0xaf, 0x3c});
			m_ConnectionPointContainer.FindConnectionPoint(ref g, out cp);
			m_ConnectionPoint = cp;
			m_aEventSinkHelpers = new System.Collections.ArrayList();
		}

		public void add_ProtocolError(__uFREEDB_ProtocolErrorEventHandler handler) {
			// The lock keeps add, remove and the finalizer from changing the connection point and
			// the list at the same time.
			lock(this) {
				if (m_ConnectionPoint == null)
					Init();

				__uFREEDB_SinkHelper helper = new __uFREEDB_SinkHelper();
				int cookie = 0;

				// Advise registers the helper with the component; the cookie it returns is the
				// only way to unregister that helper later.
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_ProtocolErrorDelegate = handler;
				m_aEventSinkHelpers.Add(helper);
			}
		}

		public void remove_ProtocolError(__uFREEDB_ProtocolErrorEventHandler handler) {
			int index = 0;
			lock(this) {
				// The list is null before the first add and after the last remove.
				if (m_aEventSinkHelpers == null) {
					return;
				}
				// Count is read once, before the loop. The loop breaks right after RemoveAt, so
				// the shrinking list never meets the old count.
				int count = m_aEventSinkHelpers.Count;
				if (0 < count) {
					do {
						__uFREEDB_SinkHelper helper = (__uFREEDB_SinkHelper) m_aEventSinkHelpers[index];
						// Delegate equality compares target and method. Only the first matching
						// helper is removed, so a handler added twice needs two removes.
						if ((helper.m_ProtocolErrorDelegate != null) && helper.m_ProtocolErrorDelegate.Equals(handler)) {
							m_aEventSinkHelpers.RemoveAt(index);
							m_ConnectionPoint.Unadvise(helper.m_dwCookie);
							// A count of 1 means the removed helper was the last one. Nulling both
							// fields makes the next add call Init again; for example, one add
							// followed by one remove leaves both fields null.
							if (count <= 1) {
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
						 ++index;
					} while (index < count);
				}
			}
		}

		/// <summary>
		/// The cast queries the object for IConnectionPointContainer and throws
		/// InvalidCastException if the object does not support it.
		/// </summary>
		public __uFREEDB_EventProvider(object connectionPointContainer) {
			m_ConnectionPointContainer = (IConnectionPointContainer) connectionPointContainer;
		}

		/// <summary>
		/// Unadvises the sinks still listed and drops the connection point. Dispose runs it.
		/// </summary>
		~__uFREEDB_EventProvider() {
			lock(this) {
				if (m_aEventSinkHelpers != null) {
					// Each helper still listed is unregistered with its own cookie before the list
					// is dropped.
					foreach (__uFREEDB_SinkHelper helper in m_aEventSinkHelpers) {
						m_ConnectionPoint.Unadvise(helper.m_dwCookie);
					}
					m_aEventSinkHelpers = null;
				}
				m_ConnectionPoint = null;
			}
		}

		public void Dispose() {
			// Calling object.Finalize through reflection dispatches to this class's finalizer, so
			// the cleanup runs now. SuppressFinalize then stops the garbage collector from running
			// it a second time.
			typeof(object).GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
			GC.SuppressFinalize(this);
		}
	}
}
