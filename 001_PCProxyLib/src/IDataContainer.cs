/*
 * Declares the dual COM interface that DataContainerClass implements. Because it is dual and
 * dispatchable, callers can reach it either through its vtable, where member declaration order
 * must match the COM definition, or late-bound through IDispatch by DispId, where each of the
 * three DispIds must match.
 */
namespace PCProxyLib {
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;
    
    
    [ComImport()]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [Guid("23C5311E-016D-4999-BCB1-499898429D6C")]
    public interface IDataContainer {
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1)]
        int GetSize();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(2)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string RequestString(int lPosition, int lSize);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(3)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string RequestBase64(int lPosition, int lSize);
    }
}
