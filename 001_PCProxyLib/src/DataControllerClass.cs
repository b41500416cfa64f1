/*
 * Exposes a creatable COM controller to managed code. Every member is extern, so the runtime
 * forwards each call to the COM object through the interfaces the class implements and marshals
 * the arguments and results. Some members return further COM objects: GetTable maps a _Tables
 * value to a DataTable, and GetContainer maps a _Container value to a DataTableHolder, so later
 * reads and writes go through those wrappers. Many members return or take a plain int where a bool
 * might be expected, so callers must compare the value themselves.
 */
namespace PCProxyLib {
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;
    
    
    /// <summary>
    /// The Guid is the class identifier the runtime uses when this type is created with new, and
    /// FCanCreate marks it as creatable. ClassInterfaceType.None exposes no class interface of its
    /// own, so members are reached only through IDataController and DataController.
    /// </summary>
    [ComImport()]
    [Guid("6EEBC7FF-67DA-4B90-9251-C2C5696E4B48")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class DataControllerClass : IDataController, DataController {
        
        /// <summary>
        /// The result is marshaled as an interface pointer, so the caller gets a runtime-callable
        /// wrapper around a COM object, not managed data. The _Tables argument crosses as its
        /// underlying integer value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern DataTable GetTable([In] _Tables aTableType);
        
        /// <summary>
        /// Takes no arguments. Its only output is the returned BSTR, converted to a .NET string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(2)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string Load();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(3)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string Save();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(4)]
        public virtual extern void Clear();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(5)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern DataTableHolder GetContainer([In] _Container aContainerType);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(6)]
        public virtual extern void StopProcess();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(7)]
        public virtual extern void SetLog([In] [MarshalAs(UnmanagedType.BStr)] string bDirectory, [In()] _LogType aType);
        
        /// <summary>
        /// Two results come back. The _LogType is the return value, and the path arrives through
        /// the out parameter. The marshaler converts the BSTR that the COM side writes and releases
        /// it, so pPath is an ordinary string after the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(8)]
        public virtual extern _LogType GetLog([Out()] [MarshalAs(UnmanagedType.BStr)] out string pPath);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(9)]
        public virtual extern int DoesSupportSSL();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(10)]
        public virtual extern int IsRedirector();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(11)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string SaveOffline();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(12)]
        public virtual extern int GetSeed();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(13)]
        public virtual extern void Initialize([In] [MarshalAs(UnmanagedType.BStr)] string bSeed);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(14)]
        public virtual extern int DoesSupportParentalControl();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(15)]
        public virtual extern int DoesSupportMiniFW();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(16)]
        public virtual extern void SetEnable([In()] int lEnabled);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(17)]
        public virtual extern int IsEnabled();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(18)]
        public virtual extern int DoesSupportDNSAnon();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(19)]
        public virtual extern void UpdateLSPNow();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(20)]
        public virtual extern int DoesSupportWatchdog();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(21)]
        public virtual extern int DoesSupportSSH();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(22)]
        public virtual extern void SetEmulation([In] [MarshalAs(UnmanagedType.BStr)] string bGUID);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(23)]
        public virtual extern int DoesSupportUDP();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(24)]
        public virtual extern int IsServer();
        
        /// <summary>
        /// The DispIds 26, 27 and 25 are declared out of numeric order here. Late-bound callers
        /// reach members by DispId, not by position in this class, so each value must match the ID
        /// the COM object publishes.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(26)]
        public virtual extern int DoesSupportUDPSniffer();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(27)]
        public virtual extern int GetUniqueNumber();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(25)]
        public virtual extern int DoesSupportAccept();
        
        /// <summary>
        /// The caller's IParentalControl object is handed to the COM side as an interface pointer.
        /// A managed implementation is wrapped so that native code can call back into it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(28)]
        public virtual extern void SetParentalInterface([In] [MarshalAs(UnmanagedType.Interface)] IParentalControl pInt);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(29)]
        public virtual extern void BroadcastChange([In()] int lChange);
        
        /// <summary>
        /// This method returns void, so its result travels through the ref parameter. C# requires
        /// pDriver to be assigned before the call, and the value is sent in as well as read back.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(30)]
        public virtual extern void DoesSupportNATDriver(ref int pDriver);
        
        /// <summary>
        /// bOptionalIndex is marshaled as a BSTR. Passing null sends a null BSTR rather than an
        /// empty string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(31)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetOnlineClients([In] [MarshalAs(UnmanagedType.BStr)] string bOptionalIndex);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(32)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string SaveRemote([In()] int lReplyTimeout);
        
        /// <summary>
        /// The ref string is marked both In and Out. The current value is sent as a BSTR, and
        /// whatever BSTR the COM side leaves there replaces pGUID after the call. The member name
        /// must match the interface member it implements.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(33)]
        public virtual extern void GetInstaceID([In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string pGUID);
    }
}
