/*
 * Exposes a COM control class to .NET with no managed bodies: each member is an extern call that
 * the runtime routes to the underlying COM object, with strings marshalled as BSTRs. A get_ and
 * set_ pair sharing one DispId forms a single dispatch property, while members without SpecialName
 * are plain methods. The class declares no fields, so any shared state or required call order
 * lives in the COM object, not here.
 */
namespace FREEDBControl
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// ClassInterfaceType.None means no class interface is generated, so callers reach the members
    /// through the implemented interfaces; the ComSourceInterfaces string is a null-separated list
    /// ending in a double null, here naming one event source interface.
    /// </summary>
    [ComImport, ComSourceInterfaces("FREEDBControl.__uFREEDB\0\0"), Guid("65491D72-FB4A-47CC-91BE-9C354E69BF28"), ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FControl)]
    public class uFREEDBClass : _uFREEDB, uFREEDB, __uFREEDB_Event
    {
        /// <summary>
        /// Indexed read accessor: idx is passed by reference with In and Out, so callers must
        /// supply a variable, and the COM side may change its value on return.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(1745027129)]
        public virtual extern short get_GetTrackTime([In, Out] ref short idx);
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(1745027128)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string get_GetServer([In, Out] ref short idx);
        /// <summary>
        /// MediaTOC is input only and passed by value as a BSTR, so it is never written back; the
        /// two accessors that follow take it the same way.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1745027127), SpecialName]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string get_CalMediaID([In, MarshalAs(UnmanagedType.BStr)] string MediaTOC);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1745027126), SpecialName]
        public virtual extern int get_CalAlbumlength([In, MarshalAs(UnmanagedType.BStr)] string MediaTOC);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1745027125), SpecialName]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string get_CalTracklength([In, MarshalAs(UnmanagedType.BStr)] string MediaTOC);
        /// <summary>
        /// Shares DispId 1745027119 with set_AppName below, so both act as one dispatch property;
        /// the same pairing repeats for AppVersion, CDDBServer, CDDBInterface, CDDBMode,
        /// CDDBLanguage, EmailAddress and CDDBFilePath.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(1745027119)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string get_AppName();
        /// <summary>
        /// The new value goes by reference with In and Out, so the caller's variable may hold a
        /// different string after the call; every setter here follows this pattern.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1745027119), SpecialName]
        public virtual extern void set_AppName([In, Out, MarshalAs(UnmanagedType.BStr)] ref string p0);
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(1745027118)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string get_AppVersion();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1745027118), SpecialName]
        public virtual extern void set_AppVersion([In, Out, MarshalAs(UnmanagedType.BStr)] ref string p0);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1745027117), SpecialName]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string get_CDDBServer();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1745027117), SpecialName]
        public virtual extern void set_CDDBServer([In, Out, MarshalAs(UnmanagedType.BStr)] ref string p0);
        /// <summary>
        /// These accessors carry the uCDDBIfc, uCDDBMode and uCDDBLang types as they are rather
        /// than strings, so no BSTR marshalling applies.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1745027116), SpecialName]
        public virtual extern uCDDBIfc get_CDDBInterface();
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(1745027116)]
        public virtual extern void set_CDDBInterface([In, Out] ref uCDDBIfc p0);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1745027115), SpecialName]
        public virtual extern uCDDBMode get_CDDBMode();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1745027115), SpecialName]
        public virtual extern void set_CDDBMode([In, Out] ref uCDDBMode p0);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1745027114), SpecialName]
        public virtual extern uCDDBLang get_CDDBLanguage();
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(1745027114)]
        public virtual extern void set_CDDBLanguage([In, Out] ref uCDDBLang p0);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1745027113), SpecialName]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string get_EmailAddress();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1745027113), SpecialName]
        public virtual extern void set_EmailAddress([In, Out, MarshalAs(UnmanagedType.BStr)] ref string p0);
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(1745027112)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string get_CDDBFilePath();
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(1745027112)]
        public virtual extern void set_CDDBFilePath([In, Out, MarshalAs(UnmanagedType.BStr)] ref string p0);
        /// <summary>
        /// Seconds is a 16-bit short passed by reference, so only values from -32768 to 32767 fit,
        /// and the variable may be changed on return.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809412)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string SecondsToTimeString([In, Out] ref short Seconds);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809413)]
        public virtual extern short GetServerSites();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809414)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetMediaTOC([In, MarshalAs(UnmanagedType.BStr)] string DriveLetter);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809415)]
        public virtual extern uCDDBMatchCode LookupMediaByToc([In, MarshalAs(UnmanagedType.BStr)] string MediaTOC);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809416)]
        public virtual extern uCDDBMatchCode ReviseMediaEntry([In, MarshalAs(UnmanagedType.BStr)] string MediaTOC);
        /// <summary>
        /// Unlike the short parameters elsewhere, ErrNo is a 32-bit int passed by value and input
        /// only.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809425)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string ErrDesc([In] int ErrNo);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809426)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetMediaInfo([In, MarshalAs(UnmanagedType.BStr)] string DriveLetter);
        /// <summary>
        /// Takes idx by reference in the same way as get_GetTrackTime, so a literal cannot be
        /// passed directly.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1745027155), SpecialName]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string get_GetTrackNotes([In, Out] ref short idx);
        /// <summary>
        /// Takes no arguments; the returned BSTR is converted to a managed string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809428)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetCdRoms();
    }
}
