/*
 * Declares a creatable COM class whose three members run inside the COM object itself. Each extern
 * call is forwarded by the runtime through the interfaces the class implements, and the BStr
 * results come back as .NET strings.
 */
namespace PCProxyLib {
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;
    
    
    [ComImport()]
    [Guid("6CE321DA-DC11-45C6-A0FC-4E8A7D978ABC")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class DataContainerClass : IDataContainer, DataContainer {
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1)]
        public virtual extern int GetSize();
        
        /// <summary>
        /// lPosition and lSize go across as plain 32-bit integers. The returned BSTR is converted
        /// to a managed string, and a null BSTR arrives as null.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(2)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string RequestString(int lPosition, int lSize);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(3)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string RequestBase64(int lPosition, int lSize);
    }
}
