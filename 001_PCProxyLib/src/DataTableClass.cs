/*
 * Wraps a creatable COM table object in which entries are added, erased, checked and transferred
 * in bulk, all on the COM side. Every member is extern and forwarded by the runtime through the
 * implemented interfaces. Entries are either BSTR strings or 32-bit ints. Some are keyed by a
 * string index, and a separate set of additional data is keyed by string as well. The existence
 * checks return int rather than bool, so callers must interpret the value themselves.
 */
namespace PCProxyLib {
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;
    
    
    [ComImport()]
    [Guid("3E28F712-0D6C-4EE3-AC8C-8F060F5D7C33")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class DataTableClass : IDataTable, DataTable {
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1)]
        public virtual extern void AddString([In] [MarshalAs(UnmanagedType.BStr)] string bString);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(2)]
        public virtual extern void Commit();
        
        /// <summary>
        /// The string is marshaled as a BSTR only for the call. The int result carries the answer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(3)]
        public virtual extern int DoesStringExists([In] [MarshalAs(UnmanagedType.BStr)] string bString);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(4)]
        public virtual extern void AddLong([In()] int lData);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(5)]
        public virtual extern void EraseString([In] [MarshalAs(UnmanagedType.BStr)] string bString);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(6)]
        public virtual extern void EraseLong([In()] int lData);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(7)]
        public virtual extern int DoesLongExists([In()] int lData);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(8)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetString([In] [MarshalAs(UnmanagedType.BStr)] string bString);
        
        /// <summary>
        /// Takes a string key and returns an int. No out parameter or status comes back, so the
        /// returned value is the only signal to the caller.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(9)]
        public virtual extern int GetLong([In] [MarshalAs(UnmanagedType.BStr)] string bString);
        
        /// <summary>
        /// Many entries travel in a single BSTR. The layout of that string is defined by the COM
        /// object, not by this declaration, so BulkGet and BulkErase exchange data in whatever
        /// format the COM side expects.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(10)]
        public virtual extern void BulkAdd([In] [MarshalAs(UnmanagedType.BStr)] string bData);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(11)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string BulkGet();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(12)]
        public virtual extern void Clear();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(13)]
        public virtual extern void BulkErase([In] [MarshalAs(UnmanagedType.BStr)] string bData);
        
        /// <summary>
        /// Both parameters are strings, with the index first and the value second. A call with the
        /// arguments swapped still compiles but passes the values the wrong way round.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(14)]
        public virtual extern void AddStringIdx([In] [MarshalAs(UnmanagedType.BStr)] string bIndex, [In] [MarshalAs(UnmanagedType.BStr)] string bStr);
        
        /// <summary>
        /// Takes the same string index as AddStringIdx, but with a 32-bit integer value instead of
        /// a string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(15)]
        public virtual extern void AddLongIdx([In] [MarshalAs(UnmanagedType.BStr)] string bIndex, [In()] int lData);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(16)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string BulkGetAdditional();
        
        /// <summary>
        /// Stores a string under a string index, apart from AddStringIdx. GetAdditionalData reads
        /// it back by the same bIndex, and BulkGetAdditional returns this data in bulk.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(17)]
        public virtual extern void AddAdditionalData([In] [MarshalAs(UnmanagedType.BStr)] string bIndex, [In] [MarshalAs(UnmanagedType.BStr)] string bStr);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(18)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetAdditionalData([In] [MarshalAs(UnmanagedType.BStr)] string bIndex);
    }
}
