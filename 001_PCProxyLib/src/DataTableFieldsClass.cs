/*
 * Wraps a creatable COM object that receives a DataTable through SetTable and then exposes calls
 * named MoveFirst, MoveNext and IsEOF, plus reads of a field by integer position. All the work
 * happens in the COM object. Sorting and filtering each take a field position plus int flags
 * instead of bools.
 */
namespace PCProxyLib {
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;
    
    
    [ComImport()]
    [Guid("533403E2-6E21-4615-9E28-43F4E97E977B")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class DataTableFieldsClass : IDataTableFields, DataTableFields {
        
        /// <summary>
        /// The table is passed as an interface pointer, so this object refers to the same COM table
        /// the caller holds rather than to a copy.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1)]
        public virtual extern void SetTable([In] [MarshalAs(UnmanagedType.Interface)] DataTable pTable);
        
        /// <summary>
        /// lNumeric and lAscending are plain 32-bit ints, not bools. How a nonzero value is read is
        /// decided on the COM side.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(2)]
        public virtual extern void SortField([In()] int lPos, [In()] int lNumeric, [In()] int lAscending);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(3)]
        public virtual extern void MoveFirst();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(4)]
        public virtual extern int IsEOF();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(5)]
        public virtual extern int GetNumberOfFields();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(6)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetField([In()] int lPos);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(7)]
        public virtual extern void MoveNext();
        
        /// <summary>
        /// lPos picks the field, bValue is marshaled as a BSTR, and lInverse is passed as a raw int
        /// flag.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(8)]
        public virtual extern void FilterBy([In()] int lPos, [In] [MarshalAs(UnmanagedType.BStr)] string bValue, [In()] int lInverse);
    }
}
