// Declarations of the native half of this mixed-mode module (its C++ types, functions and
// globals), which is not in this project. Layouts are opaque: Module1 reaches fields by offset.
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Security;

namespace std
{
    /// <summary>
    /// Empty structs act only as pointer targets in the extern signatures; with no fields, sizeof
    /// gives 1 byte in C#, so p + 1 on such a pointer moves one byte, not one native object.
    /// </summary>
    internal struct char_allocator { }
    internal struct string_allocator { }
    internal struct basic_string { }
    internal struct aa { }
    internal struct ab { }
    internal struct ad { }
    internal struct ae { }
    internal struct ba { }
    internal struct bb
    {
        internal struct iterator { }
        internal struct const_iterator { }
    }
    internal struct string_vector_iterator { }
    internal struct bg { }
    internal struct bh { }
    internal struct string_vector { }
    internal struct char_vector { }
    internal struct bk { }
    internal struct bl { }
    internal struct bm { }
    internal struct bn { }
    internal struct bp { }
    internal struct bq
    {
        internal struct _Node { }
    }
    internal struct br { }
    internal struct bu { }
    internal struct ostringstream { }
    internal struct stringstream { }
    internal struct eq { }
    internal struct es { }
    internal struct et
    {
        internal struct _Node { }
    }
    internal struct eu { }
    internal struct exception { }
    internal struct ios_base { }
    internal struct logic_error { }
    internal struct x { }
}

namespace CrtImplementationDetails
{
    /// <summary>
    /// The nested enum declares no values, so any State value reaching managed code must be cast
    /// from an integer.
    /// </summary>
    internal struct Progress
    {
        internal enum State { }
    }
    internal struct LanguageSupport { }
    internal class ThisModule { }
}

/// <summary>
/// Like the std types, these carry no fields and only give the extern signatures a typed pointer,
/// which prevents passing a header pointer where a helper pointer is expected.
/// </summary>
internal struct CHTTPHeader { }
internal struct CHTTPHelper { }
internal struct _OutgoingDataManipulations { }
internal struct MessageHandle { }
internal enum __enative_startup_state { }
internal struct _RTL_CRITICAL_SECTION { }
internal struct _SECURITY_ATTRIBUTES { }
internal struct HKEY__ { }
internal struct HWND__ { }
internal struct tm { }
internal struct _iobuf { }
internal struct _s__ThrowInfo { }
internal struct _OSVERSIONINFOA { }
internal struct _ACL { }
internal struct _EXCEPTION_POINTERS { }

internal partial class Module1
{
    /// <summary>
    /// U1 marshals the return as a single byte; the default four-byte BOOL would also read three
    /// bytes the native function never set. SetLastError makes the runtime keep the thread's last
    /// error after the call for Marshal.GetLastWin32Error.
    /// </summary>
    [return: MarshalAs(UnmanagedType.U1)]
    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe bool aad(CHTTPHeader* param0);

    /// <summary>
    /// The byte goes by address, so it must stay in place until the call returns, for example as a
    /// local or fixed variable.
    /// </summary>
    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe void AppendByte(std.char_vector* param0, sbyte* param1);

    /// <summary>
    /// The result is a raw native pointer; the signature gives no owner or lifetime, so it lives no
    /// longer than the object passed in.
    /// </summary>
    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe std.basic_string* FindOrInsert(std.bh* param0, std.basic_string* param1);

    /// <summary>
    /// Cdecl means the caller removes the two pointer arguments from the stack after the call.
    /// </summary>
    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe uint adx(CHTTPHelper* param0, std.bh* param1);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern void acf();

    /// <summary>
    /// Because std.basic_string is empty here, indexing the result by element steps one byte;
    /// string slots must be reached by native offsets.
    /// </summary>
    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe std.basic_string* AllocateStrings(std.string_allocator* param0, uint param1);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern void acu();

    /// <summary>
    /// The iterator changes in place through the pointer, so callers pass the address of their own
    /// copy.
    /// </summary>
    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe void IncrementIterator(std.bb.const_iterator* param0);

    /// <summary>
    /// Same in-place contract as IncrementIterator, moving the other way.
    /// </summary>
    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe void DecrementIterator(std.bb.const_iterator* param0);

    /// <summary>
    /// Same one-byte bool marshalling as aad.
    /// </summary>
    [return: MarshalAs(UnmanagedType.U1)]
    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern bool agf();

    [return: MarshalAs(UnmanagedType.U1)]
    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern bool agg();

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern void InitializeDefaultAppDomain();

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe void agw(CrtImplementationDetails.LanguageSupport* param0);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern void agz();

    /// <summary>
    /// SetStateObject, FetchStateObject and ClearStateObject take no handle, so all three act on
    /// one slot held on the native side.
    /// </summary>
    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern void SetStateObject(object param0);

    /// <summary>
    /// The result is boxed, so callers must cast it before reading the value inside.
    /// </summary>
    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern ValueType FetchStateObject();

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern void ClearStateObject();

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern void _exit_callback();

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern void _app_exit_callback();

    /// <summary>
    /// FixedAddressValueType keeps this static at one address for the AppDomain's lifetime, so
    /// native code may hold a pointer to it across garbage collections.
    /// </summary>
    [FixedAddressValueType]
    internal static bool yt;

    [FixedAddressValueType]
    internal static bool yv;

    [FixedAddressValueType]
    internal static bool yz;

    /// <summary>
    /// An int counter in fixed storage that native code can update through its address.
    /// </summary>
    [FixedAddressValueType]
    internal static int LoadedModuleCount;

    /// <summary>
    /// Unsigned, so a decrement past zero wraps to uint.MaxValue instead of going negative.
    /// </summary>
    [FixedAddressValueType]
    internal static uint __exit_list_size;

    /// <summary>
    /// Points at slots holding parameterless function pointers; each pointer step moves one slot of
    /// 4 or 8 bytes, depending on the process bitness.
    /// </summary>
    [FixedAddressValueType]
    internal static unsafe delegate*<void>* __onexitbegin_m;

    [FixedAddressValueType]
    internal static unsafe delegate*<void>* __onexitend_m;

    /// <summary>
    /// Raw uint with no enum type, so callers compare it against numeric constants.
    /// </summary>
    [FixedAddressValueType]
    internal static uint __native_dllmain_reason;

    [FixedAddressValueType]
    internal static uint __native_vcclrit_reason;

    /// <summary>
    /// The enum declares no members, so this field's values are integers cast in.
    /// </summary>
    [FixedAddressValueType]
    internal static __enative_startup_state __native_startup_state;
}
