/*
 * Wraps a creatable COM holder that names both tables and further holders. GetTable and
 * GetTableCreateSet return DataTable wrappers, and GetTableHolder returns another DataTableHolder,
 * so callers can walk a nested structure one level per call. The lists of names come back as
 * single BSTRs. DoesItemExists reports the kind of a named item as an _ItemType value.
 */
namespace PCProxyLib {
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;
    
    
    [ComImport()]
    [Guid("DD67706E-819E-4EBD-BF8D-6D6147CC7A49")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class DataTableHolderClass : IDataTableHolder, DataTableHolder {
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1)]
        public virtual extern void Clear();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(2)]
        public virtual extern void Commit();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(3)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetTableList();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(4)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetTableHolderList();
        
        /// <summary>
        /// The DispIds in this class are not in declaration order (9 here, 11 further on).
        /// Late-bound callers use these numbers, so each must match the ID the COM object
        /// publishes.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(9)]
        public virtual extern _ItemType DoesItemExists([In] [MarshalAs(UnmanagedType.BStr)] string bItemName);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(5)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern DataTable GetTable([In] [MarshalAs(UnmanagedType.BStr)] string bTableName);
        
        /// <summary>
        /// Takes the same name argument as GetTable and returns the same interface type, but it is
        /// a distinct COM member with DispId 11.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(11)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern DataTable GetTableCreateSet([In] [MarshalAs(UnmanagedType.BStr)] string bTableName);
        
        /// <summary>
        /// Returns another holder of the same type, which is what allows nested levels to be
        /// reached one name at a time.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(6)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern DataTableHolder GetTableHolder([In] [MarshalAs(UnmanagedType.BStr)] string bTableHolderName);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(7)]
        public virtual extern void RemoveBranch([In] [MarshalAs(UnmanagedType.BStr)] string bBranchName);
        
        /// <summary>
        /// Returns nothing directly. Two ints come back through out parameters, and the caller does
        /// not need to initialise them before the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(8)]
        public virtual extern void GetBranchStatus([In] [MarshalAs(UnmanagedType.BStr)] string bBranch, [Out()] out int lDataTable, [Out()] out int lDataTableHolder);
    }
}
