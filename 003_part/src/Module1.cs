using System;
using System.Diagnostics;
using System.Runtime.CompilerServices;
using System.Runtime.ConstrainedExecution;
using System.Runtime.InteropServices;
using System.Security;
using System.Threading;

internal partial class Module1
{
    [FixedAddressValueType]
    internal static int ExitGuard;

    [FixedAddressValueType]
    internal static CrtImplementationDetails.Progress.State StartupProgress;

    [FixedAddressValueType]
    internal static bool IsInitialized;

    [FixedAddressValueType]
    internal static CrtImplementationDetails.Progress.State ShutdownProgress;

    [FixedAddressValueType]
    internal static int ExitRegistered;

    [FixedAddressValueType]
    internal static CrtImplementationDetails.Progress.State DomainProgress;

    [FixedAddressValueType]
    internal static CrtImplementationDetails.Progress.State ThreadProgress;

    [FixedAddressValueType]
    internal static uint __exit_list_size_app_domain;

    [FixedAddressValueType]
    internal static unsafe delegate*<void>* __onexitbegin_app_domain;

    [FixedAddressValueType]
    internal static unsafe delegate*<void>* __onexitend_app_domain;

    [FixedAddressValueType]
    internal static unsafe void* StateHandle;

    [FixedAddressValueType]
    internal static int LockDepth;

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe std.basic_string* ConstructString(std.basic_string* param0);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe std.basic_string* ConstructString(std.basic_string* param0, std.basic_string* param1);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe void DestroyString(std.basic_string* param0);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe std.basic_string* AppendString(std.basic_string* param0, sbyte* param1);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe void ClearString(std.basic_string* param0);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe sbyte* c_str(std.basic_string* param0);

    [DllImport("KERNEL32.dll", SetLastError = true, CallingConvention = CallingConvention.StdCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern uint GetCurrentProcessId();

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern int __CxxQueryExceptionSize();

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe int __CxxDetectRethrow(void* param0);

    [DllImport("KERNEL32.dll", SetLastError = true, CallingConvention = CallingConvention.StdCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe int CloseHandle(void* param0);

    [DllImport("Advapi32.dll", SetLastError = true, CallingConvention = CallingConvention.StdCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe int ConvertStringSecurityDescriptorToSecurityDescriptorA(sbyte* StringSecurityDescriptor, uint StringSDRevision, void** SecurityDescriptor, uint* SecurityDescriptorSize);

    [DllImport("KERNEL32.dll", SetLastError = true, CallingConvention = CallingConvention.StdCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe void* CreateFileMappingA(void* hFile, _SECURITY_ATTRIBUTES* lpAttributes, uint flProtect, uint dwMaximumSizeHigh, uint dwMaximumSizeLow, sbyte* lpName);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe void __CxxUnregisterExceptionObject(void* pExcept, int inFrameHandler);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe void delete(void* param0);

    [DllImport("KERNEL32.dll", SetLastError = true, CallingConvention = CallingConvention.StdCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern uint GetLastError();

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe int __CxxExceptionFilter(void* ppExcept, void* pType, int adjectives, void* unk);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe void ReleaseMemory(void* param0);

    [DllImport("KERNEL32.dll", SetLastError = true, CallingConvention = CallingConvention.StdCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe int SetSecurityDescriptorDacl(void* pSecurityDescriptor, int bDaclPresent, _ACL* pDacl, int bDaclDefaulted);

    [DllImport("KERNEL32.dll", SetLastError = true, CallingConvention = CallingConvention.StdCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe void* CreateEventA(_SECURITY_ATTRIBUTES* lpEventAttributes, int bManualReset, int bInitialState, sbyte* lpName);

    [DllImport("Advapi32.dll", SetLastError = true, CallingConvention = CallingConvention.StdCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe int InitializeSecurityDescriptor(void* pSecurityDescriptor, uint dwRevision);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe int __CxxRegisterExceptionObject(void* pExcept, void* pRN);

    [DllImport("KERNEL32.dll", SetLastError = true, CallingConvention = CallingConvention.StdCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe int SetEvent(void* hEvent);

    [DllImport("KERNEL32.dll", SetLastError = true, CallingConvention = CallingConvention.StdCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe uint WaitForSingleObject(void* hHandle, uint dwMilliseconds);

    [DllImport("KERNEL32.dll", SetLastError = true, CallingConvention = CallingConvention.StdCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe void* MapViewOfFile(void* hFileMappingObject, uint dwDesiredAccess, uint dwFileOffsetHigh, uint dwFileOffsetLow, uint dwNumberOfBytesToMap);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe std.exception* ConstructException(std.exception* param0, std.exception* param1);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe void DestroyException(std.exception* param0);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern int toupper(int param0);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe int atoi(sbyte* param0);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe int _strnicmp(sbyte* param0, sbyte* param1, uint param2);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe std.basic_string* ConstructString(std.basic_string* param0, sbyte* param1);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe std.basic_string* AssignString(std.basic_string* param0, std.basic_string* param1);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe std.basic_string* AssignString(std.basic_string* param0, sbyte* param1);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe std.basic_string* AssignString(std.basic_string* param0, sbyte param1);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe std.basic_string* AddToString(std.basic_string* param0, std.basic_string* param1);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe std.basic_string* AddToString(std.basic_string* param0, sbyte* param1);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe std.basic_string* AddToString(std.basic_string* param0, sbyte param1);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe std.ae* BeginIterator(std.basic_string* param0, std.ae* param1);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe std.ae* EndIterator(std.basic_string* param0, std.ae* param1);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe sbyte* CharAt(std.basic_string* param0, uint param1);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe uint GetLength(std.basic_string* param0);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    [return: MarshalAs(UnmanagedType.U1)]
    public static extern unsafe bool IsStringEmpty(std.basic_string* param0);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe std.char_allocator* ConstructAllocator(std.char_allocator* param0);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe sbyte* GetData(std.basic_string* param0);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe void Deallocate(std.char_allocator* param0, sbyte* param1, uint param2);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe sbyte* Allocate(std.char_allocator* param0, uint param1);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe uint MaxSize(std.char_allocator* param0);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe void MoveString(std.basic_string* param0, std.basic_string* param1);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe void* @new(uint param0);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.StdCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe void _CxxThrowException(void* param0, _s__ThrowInfo* param1);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern void _invalid_parameter_noinfo();

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe sbyte* strstr(sbyte* param0, sbyte* param1);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    [return: MarshalAs(UnmanagedType.U1)]
    public static extern unsafe bool CompareStrings(std.basic_string* param0, std.basic_string* param1);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe std.basic_string* ConcatStrings(std.basic_string* param0, std.basic_string* param1, sbyte param2);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe std.exception* ConstructException(std.exception* param0, sbyte** param1);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe std.exception* ConstructException(std.exception* param0);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    [return: MarshalAs(UnmanagedType.U1)]
    public static extern unsafe bool StringEquals(std.basic_string* param0, sbyte* param1);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe int memmove_s(void* param0, uint param1, void* param2, uint param3);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe void* AllocateMemory(uint param0);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe uint GetSize(std.basic_string* param0);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe uint FindInString(std.basic_string* param0, sbyte* param1, uint param2);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe std.basic_string* CopySubstring(std.basic_string* param0, std.basic_string* param1, uint param2, uint param3);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe long _time64(long* param0);

    [DllImport("KERNEL32.dll", SetLastError = true, CallingConvention = CallingConvention.StdCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe void DeleteCriticalSection(_RTL_CRITICAL_SECTION* lpCriticalSection);

    [DllImport("KERNEL32.dll", SetLastError = true, CallingConvention = CallingConvention.StdCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe void EnterCriticalSection(_RTL_CRITICAL_SECTION* lpCriticalSection);

    [DllImport("Advapi32.dll", SetLastError = true, CallingConvention = CallingConvention.StdCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe int RegCreateKeyExA(HKEY__* hKey, sbyte* lpSubKey, uint Reserved, sbyte* lpClass, uint dwOptions, uint samDesired, _SECURITY_ATTRIBUTES* lpSecurityAttributes, HKEY__** phkResult, uint* lpdwDisposition);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe sbyte* strtok(sbyte* param0, sbyte* param1);

    [DllImport("KERNEL32.dll", SetLastError = true, CallingConvention = CallingConvention.StdCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe void LeaveCriticalSection(_RTL_CRITICAL_SECTION* lpCriticalSection);

    [DllImport("KERNEL32.dll", SetLastError = true, CallingConvention = CallingConvention.StdCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe void InitializeCriticalSection(_RTL_CRITICAL_SECTION* lpCriticalSection);

    [DllImport("Advapi32.dll", SetLastError = true, CallingConvention = CallingConvention.StdCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe int RegQueryValueExA(HKEY__* hKey, sbyte* lpValueName, uint* lpReserved, uint* lpType, byte* lpData, uint* lpcbData);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe std.basic_string* ReplaceRange(std.basic_string* param0, uint param1, uint param2, sbyte* param3);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe std.ad* ConstructAllocatorFrom(std.ad* param0, std.char_allocator* param1);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe std.basic_string* AppendString(std.basic_string* param0, uint param1, sbyte param2);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe void TidyString(std.basic_string* param0, [MarshalAs(UnmanagedType.U1)] bool param1, uint param2);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe void EraseFrom(std.basic_string* param0, uint param1);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe int ReplacePicture(uint* param0, sbyte** param1);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe int RedirectToeNativ(std.basic_string* param0, uint* param1, sbyte** param2, int param3);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.StdCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe int ResetEvent(void* param0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe int RedirectTo(std.basic_string* param0, uint* param1, sbyte** param2, int param3);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe std.basic_string* ConcatStrings(std.basic_string* param0, std.basic_string* param1, sbyte* param2);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe std.basic_string* ConcatStrings(std.basic_string* param0, std.basic_string* param1, std.basic_string* param2);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe void DestroyStream(std.stringstream* param0);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe std.basic_string* AppendString(std.basic_string* param0, std.basic_string* param1);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe std.basic_string* ReplaceRange(std.basic_string* param0, uint param1, uint param2, sbyte* param3, uint param4);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe uint FindInString(std.basic_string* param0, std.basic_string* param1, uint param2);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe std.ab* ConstructStreamHelper(std.ab* param0, int param1);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe std.stringstream* ConstructStream(std.stringstream* param0, int param1, int param2);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe std.basic_string* GetStreamString(std.stringstream* param0, std.basic_string* param1);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe int SetStreamFlags(std.ios_base* param0, int param1, int param2);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe void DestroyOutputStream(std.ostringstream* param0);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe std.basic_string* ReplaceRange(std.basic_string* param0, uint param1, uint param2, std.basic_string* param3);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe std.x* BeginIterator(std.basic_string* param0, std.x* param1);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe std.x* EndIterator(std.basic_string* param0, std.x* param1);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe uint FindLast(std.basic_string* param0, sbyte* param1, uint param2);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe int CompareRange(std.basic_string* param0, uint param1, uint param2, sbyte* param3);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe std.aa* ConstructFromInt(std.aa* param0, int* param1);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe std.ostringstream* ConstructOutputStream(std.ostringstream* param0, std.basic_string* param1, int param2, int param3);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.StdCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe int SHGetFolderPathA(HWND__* param0, int param1, void* param2, uint param3, sbyte* param4);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe int fclose(_iobuf* param0);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.StdCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe int GetVersionExA(_OSVERSIONINFOA* param0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    public static extern void InitEnvironment();

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern int tolower(int param0);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe int fopen_s(_iobuf** param0, sbyte* param1, sbyte* param2);

    [DllImport("KERNEL32.dll", SetLastError = true, CallingConvention = CallingConvention.StdCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe uint FormatMessageA(uint dwFlags, void* lpSource, uint dwMessageId, uint dwLanguageId, sbyte* lpBuffer, uint nSize, sbyte** Arguments);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe int _localtime64_s(tm* _Tm, long* _Time);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe std.basic_string* ConcatStrings(std.basic_string* param0, sbyte* param1, std.basic_string* param2);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe void* _getFiberPtrId();

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern void _amsg_exit(int param0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    public static extern void __security_init_cookie();

    [DllImport("KERNEL32.dll", SetLastError = true, CallingConvention = CallingConvention.StdCall)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern void Sleep(uint dwMilliseconds);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern void ThrowModuleLoadException(string param0, Exception param1);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern void ThrowModuleLoadException(string param0);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern void ThrowModuleUninitialized();

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern void ThrowNestedLoadException(Exception param0, Exception param1);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern void RegisterUnloadHandler(EventHandler param0);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern void _cexit();

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe int __FrameUnwindFilter(_EXCEPTION_POINTERS* param0);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern void terminate();

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe void* _encode_pointer(void* param0);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe void* _decode_pointer(void* param0);

    [DllImport("__Internal", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe void* _encoded_null();


    internal static unsafe sbyte* GetLogicErrorMessage(std.logic_error* e)
    {
        // The message string sits 12 bytes into the logic_error object. The returned pointer
        // belongs to that object.
        return c_str((std.basic_string*)((byte*)e + 12));
    }

    internal static unsafe uint S2DWORD(std.basic_string* rString)
    {
        // atoi reads leading decimal digits and gives 0 when there are none. A negative result
        // becomes a large unsigned value, so "-1" gives 4294967295.
        return unchecked((uint)atoi(c_str(rString)));
    }

    internal static unsafe void delete(void* e, void* s)
    {
    }

    [return: MarshalAs(UnmanagedType.U1)]
    internal static unsafe bool AppendHeaderBody(CHTTPHeader* e, sbyte* pData, uint ulSize)
    {
        uint val;
        std.char_vector* body;
        // Body bytes are appended one at a time, and only while the flag at offset 28 is clear.
        // Once it is set, nothing is appended and false is returned. aad decides the result after
        // appending.
        if (*((byte*)e + 28) == 0)
        {
            val = 0U;
            // A zero ulSize appends nothing but still reaches aad.
            if ((val < ulSize))
            {
                body = (std.char_vector*)((byte*)e + 4);
                do
                {
                    AppendByte(body, pData + val);
                    val += 1U;
                } while ((val < ulSize));
            }
            return aad(e);
        }
        return false;
    }

    internal static sbyte ToLowerAscii(sbyte cChar)
    {
        // Casting to byte turns characters below 'A' into large values. So the single test "<= 25"
        // accepts exactly 'A' (65) through 'Z' (90). For example, 'C' (67) gives 2, which is in
        // range, and becomes 'c' (99). Bytes outside this range are returned unchanged.
        if ((unchecked((byte)(cChar - 65)) <= 25U))
        {
            return (sbyte)(cChar + 32);
        }
        return cChar;
    }

    internal static unsafe ushort GetStatusCode(CHTTPHeader* e)
    {
        // The status code is read as a 16-bit value at offset 144 of the header.
        return *(ushort*)((byte*)e + 144);
    }

    [return: MarshalAs(UnmanagedType.U1)]
    internal static unsafe bool HasValue(CHTTPHeader* e)
    {
        // Returns true when the string at offset 148 is not empty.
        return !IsStringEmpty((std.basic_string*)((byte*)e + 148));
    }

    internal static unsafe std.basic_string* GetNameField(CHTTPHeader* e)
    {
        return (std.basic_string*)((byte*)e + 176);
    }

    internal static unsafe std.basic_string* GetValueField(CHTTPHeader* e)
    {
        return (std.basic_string*)((byte*)e + 204);
    }

    internal static unsafe std.bk* GetBufferBegin(std.char_vector* e, std.bk* s)
    {
        sbyte* first = *(sbyte**)((byte*)e + 12);
        *(int*)s = 0;
        // An iterator is only built when first does not lie past last. Otherwise
        // _invalid_parameter_noinfo reports the broken buffer. The iterator stores the owner word
        // and the pointer.
        if (!((uint)first <= *(uint*)((byte*)e + 16)))
        {
            _invalid_parameter_noinfo();
        }
        *(int*)s = *(int*)e;
        *(sbyte**)((byte*)s + 4) = first;
        return s;
    }

    internal static unsafe std.bk* GetBufferEnd(std.char_vector* e, std.bk* s)
    {
        sbyte* last = *(sbyte**)((byte*)e + 16);
        *(int*)s = 0;
        // This check is the mirror of the one in GetBufferBegin: an inverted range is reported
        // before the end iterator is produced.
        if (!(*(uint*)((byte*)e + 12) <= (uint)last))
        {
            _invalid_parameter_noinfo();
        }
        *(int*)s = *(int*)e;
        *(sbyte**)((byte*)s + 4) = last;
        return s;
    }

    internal static unsafe void PopLastByte(std.char_vector* e)
    {
        uint last = *(uint*)((byte*)e + 16);
        // Removes one byte only when the buffer is not empty, so popping an empty buffer leaves it
        // unchanged.
        if ((last - *(uint*)((byte*)e + 12)) != 0U)
        {
            *(uint*)((byte*)e + 16) = last - 1U;
        }
    }

    [return: MarshalAs(UnmanagedType.U1)]
    internal static unsafe bool IteratorsDiffer(std.ba* e, std.ba* _Right)
    {
        uint owner = *(uint*)e;
        // The iterators can only be compared when both belong to the same non-null owner. A zero
        // owner or two different owners is reported as an invalid parameter before the pointers
        // are compared.
        if (owner == 0U || owner != *(uint*)_Right)
        {
            _invalid_parameter_noinfo();
        }
        return *(int*)((byte*)e + 4) != *(int*)((byte*)_Right + 4);
    }

    internal static unsafe void DeleteStored(std.bm* e)
    {
        delete(*(void**)e);
    }

    internal static unsafe void DeleteStored(std.bn* e)
    {
        delete(*(void**)e);
    }

    internal static unsafe void DeleteStored(std.bp* e)
    {
        delete(*(void**)e);
    }

    internal static unsafe std.ba* GetBufferBegin(std.char_vector* e, std.ba* s)
    {
        sbyte* first = *(sbyte**)((byte*)e + 12);
        *(int*)s = 0;
        // This is the same range check as in the other GetBufferBegin overload, producing the
        // other iterator type.
        if (!((uint)first <= *(uint*)((byte*)e + 16)))
        {
            _invalid_parameter_noinfo();
        }
        *(int*)s = *(int*)e;
        *(sbyte**)((byte*)s + 4) = first;
        return s;
    }

    internal static unsafe std.ba* GetBufferEnd(std.char_vector* e, std.ba* s)
    {
        sbyte* last = *(sbyte**)((byte*)e + 16);
        *(int*)s = 0;
        // This is the same range check as in the other GetBufferEnd overload.
        if (!(*(uint*)((byte*)e + 12) <= (uint)last))
        {
            _invalid_parameter_noinfo();
        }
        *(int*)s = *(int*)e;
        *(sbyte**)((byte*)s + 4) = last;
        return s;
    }

    [return: MarshalAs(UnmanagedType.U1)]
    internal static unsafe bool AllocateBuffer(std.char_vector* e, uint _Capacity)
    {
        *(int*)((byte*)e + 12) = 0;
        *(int*)((byte*)e + 16) = 0;
        *(int*)((byte*)e + 20) = 0;
        if ((_Capacity == 0))
        {
            return false;
        }
        std.char_allocator* allocator = (std.char_allocator*)((byte*)e + 8);
        // Capacities above the allocator's MaxSize go to acf before Allocate is reached.
        if (MaxSize(allocator) < _Capacity)
        {
            acf();
        }
        sbyte* buffer = Allocate(allocator, _Capacity);
        *(sbyte**)((byte*)e + 12) = buffer;
        *(sbyte**)((byte*)e + 16) = buffer;
        *(sbyte**)((byte*)e + 20) = buffer + _Capacity;
        return true;
    }

    internal static unsafe void ReleaseBuffer(std.char_vector* e)
    {
        uint first = *(uint*)((byte*)e + 12);
        // Deallocation uses the full capacity (end minus first), not the used length, because that
        // is the size that was allocated. A null buffer skips deallocation, and the pointers are
        // still reset afterwards.
        if (first != 0U)
        {
            Deallocate((std.char_allocator*)((byte*)e + 8), (sbyte*)first, *(uint*)((byte*)e + 20) - first);
        }
        *(int*)((byte*)e + 12) = 0;
        *(int*)((byte*)e + 16) = 0;
        *(int*)((byte*)e + 20) = 0;
    }

    internal static unsafe sbyte* FillBytes(std.char_vector* e, sbyte* _Ptr, uint _Count, sbyte* _Val)
    {
        sbyte* dest = _Ptr;
        uint count = _Count;
        if ((0 < _Count))
        {
            do
            {
                *dest = *_Val;
                count -= 1;
                dest += 1;
            } while ((count > 0));
        }
        // Always returns the position past the filled area, even when _Count is zero.
        return _Ptr + _Count;
    }

    internal static unsafe void DeleteStored(std.br* e)
    {
        delete(*(void**)e);
    }

    internal static unsafe std.basic_string* GetNodeValue(std.bq._Node* _Pnode)
    {
        return (std.basic_string*)((byte*)_Pnode + 12);
    }

    internal static unsafe std.bb.iterator* GetHeadIterator(std.bb* e, std.bb.iterator* s)
    {
        *(int*)((byte*)s + 4) = *(int*)((byte*)e + 24);
        *(int*)s = *(int*)e;
        return s;
    }

    internal static unsafe std.bq._Node** GetHeadRightSlot(std.bb* e)
    {
        // The head node sits at offset 24. Its parent slot is at offset 4 and its right slot at
        // offset 8.
        return (std.bq._Node**)(*(byte**)((byte*)e + 24) + 8);
    }

    internal static unsafe std.bq._Node** GetHeadParentSlot(std.bb* e)
    {
        return (std.bq._Node**)(*(byte**)((byte*)e + 24) + 4);
    }

    [return: MarshalAs(UnmanagedType.U1)]
    internal static unsafe bool AreEqual(std.bg* e, std.basic_string* _Left, std.basic_string* _Right)
    {
        return CompareStrings(_Left, _Right);
    }

    [return: MarshalAs(UnmanagedType.U1)]
    internal static unsafe bool AllocateEntries(std.string_vector* e, uint _Capacity)
    {
        *(int*)((byte*)e + 12) = 0;
        *(int*)((byte*)e + 16) = 0;
        *(int*)((byte*)e + 20) = 0;
        if ((_Capacity == 0))
        {
            return false;
        }
        // 153391689 entries times 28 bytes is 4294967292, the largest count whose byte size still
        // fits in 32 bits. A larger capacity goes to acu instead of overflowing the size
        // computation.
        if ((153391689U < _Capacity))
        {
            acu();
        }
        std.basic_string* entries = AllocateStrings((std.string_allocator*)((byte*)e + 8), _Capacity);
        *(std.basic_string**)((byte*)e + 12) = entries;
        *(std.basic_string**)((byte*)e + 16) = entries;
        *(byte**)((byte*)e + 20) = (byte*)entries + _Capacity * 28U;
        return true;
    }

    internal static unsafe void ReleaseEntries(std.string_vector* e)
    {
        // Each used entry (first up to last) is destroyed before the block is freed. The slots
        // between last and the capacity end were never constructed.
        byte* first = *(byte**)((byte*)e + 12);
        if (first != null)
        {
            byte* last = *(byte**)((byte*)e + 16);
            byte* current = first;
            if (current != last)
            {
                do
                {
                    DestroyString((std.basic_string*)current);
                    current += 28;
                } while (current != last);
            }
            delete(*(void**)((byte*)e + 12));
        }
        *(int*)((byte*)e + 12) = 0;
        *(int*)((byte*)e + 16) = 0;
        *(int*)((byte*)e + 20) = 0;
    }

    [return: MarshalAs(UnmanagedType.U1)]
    internal static unsafe bool IteratorsEqual(std.bb.const_iterator* e, std.bb.const_iterator* _Right)
    {
        uint owner = *(uint*)e;
        // This follows the same ownership rule as IteratorsDiffer. Equality compares only the node
        // pointer at offset 4.
        if (owner == 0U || owner != *(uint*)_Right)
        {
            _invalid_parameter_noinfo();
        }
        return *(int*)((byte*)e + 4) == *(int*)((byte*)_Right + 4);
    }

    internal static unsafe std.bq._Node* GetIteratorNode(std.bb.const_iterator* e)
    {
        return *(std.bq._Node**)((byte*)e + 4);
    }

    internal static unsafe sbyte* GetNodeIsNil(std.bq._Node* _Pnode)
    {
        // Tree nodes of this type keep the colour at offset 68 and the nil flag at offset 69,
        // after the 12-byte link area and the stored value.
        return (sbyte*)_Pnode + 69;
    }

    internal static unsafe std.bq._Node** GetLeftSlot(std.bq._Node* _Pnode)
    {
        return (std.bq._Node**)_Pnode;
    }

    internal static unsafe std.bq._Node** GetParentSlot(std.bq._Node* _Pnode)
    {
        return (std.bq._Node**)((byte*)_Pnode + 4);
    }

    internal static unsafe std.bq._Node** GetRightSlot(std.bq._Node* _Pnode)
    {
        return (std.bq._Node**)((byte*)_Pnode + 8);
    }

    internal static unsafe std.basic_string* AsString(std.bl* _Val)
    {
        return (std.basic_string*)_Val;
    }

    internal static unsafe void DeallocateNode(std.bu* e, std.bq._Node* _Ptr, uint count)
    {
        delete((void*)_Ptr);
    }

    internal static unsafe void DeallocateValues(std.string_allocator* e, std.basic_string* _Ptr, uint count)
    {
        delete((void*)_Ptr);
    }

    internal static unsafe void DestroyRange(std.string_vector* e, std.basic_string* _First, std.basic_string* _Last)
    {
        byte* current = (byte*)_First;
        if (_First != _Last)
        {
            do
            {
                DestroyString((std.basic_string*)current);
                current += 28;
            } while (current != (byte*)_Last);
        }
    }

    internal static unsafe std.bb.const_iterator* AdvanceIterator(std.bb.const_iterator* e)
    {
        IncrementIterator(e);
        return e;
    }

    internal static unsafe std.bb.const_iterator* RetreatIterator(std.bb.const_iterator* e)
    {
        DecrementIterator(e);
        return e;
    }

    internal static unsafe sbyte* GetNodeColor(std.bq._Node* _Pnode)
    {
        return (sbyte*)_Pnode + 68;
    }

    internal static unsafe sbyte* MoveRangeToBuffer(std.char_vector* e, sbyte* _First, sbyte* _Last, sbyte* _Ptr)
    {
        // Returns the position just past the copied bytes. An empty range copies nothing and
        // returns _Ptr.
        uint size = (uint)(_Last - _First);
        sbyte* result = _Ptr + size;
        if ((size > 0))
        {
            // memmove_s is given size as the destination size, so it never checks against the real
            // remaining capacity.
            memmove_s(_Ptr, size, _First, size);
        }
        return result;
    }

    /// <summary>
    /// Copies [_First, _Last) so that it ends at _Dest and returns the new start. memmove_s is used
    /// so overlapping ranges are handled.
    /// </summary>
    internal static unsafe sbyte* MoveRangeBackward(sbyte* _First, sbyte* _Last, sbyte* _Dest)
    {
        int count = (int)(_Last - _First);
        sbyte* result = _Dest - count;
        if ((0 < count))
        {
            memmove_s(result, unchecked((uint)count), _First, unchecked((uint)count));
        }
        return result;
    }

    internal static unsafe std.basic_string* MoveElementsBackward(std.basic_string* _First, std.basic_string* _Last, std.basic_string* _Dest)
    {
        // Returns the new start of the moved range, which lies one element count below _Dest. The
        // count is rounded to whole 28-byte entries. For example, three entries (84 bytes) ending
        // at _Dest start 84 bytes below it.
        std.basic_string* result = (std.basic_string*)((byte*)_Dest - ((byte*)_Last - (byte*)_First) / 28 * 28);
        byte* current = (byte*)_Last;
        if ((_First != _Last))
        {
            // Elements are moved from the last one backwards. Source and destination may overlap
            // when the destination lies higher, and walking backwards keeps unread entries from
            // being overwritten.
            long offset = (byte*)_Dest - (byte*)_Last;
            do
            {
                current -= 28;
                MoveString((std.basic_string*)(current + offset), (std.basic_string*)current);
            } while ((current != (byte*)_First));
        }
        return result;
    }

    internal static unsafe void SwapBytes(sbyte* _Left, sbyte* _Right)
    {
        sbyte tmp;
        if ((_Left != _Right))
        {
            tmp = *_Left;
            *_Left = *_Right;
            *_Right = tmp;
        }
    }

    /// <summary>
    /// The string is constructed in place only when _Ptr is not null. If construction throws, the
    /// finally block runs the placement delete, which does nothing here.
    /// </summary>
    internal static unsafe void ConstructValue(std.string_allocator* e, std.basic_string* _Ptr, std.basic_string* _Val)
    {
        std.basic_string* target = _Ptr;
        void* place = (void*)_Ptr;
        bool constructed = false;
        try
        {
            if (_Ptr != null)
            {
                ConstructString(_Ptr, _Val);
            }
            constructed = true;
        }
        finally
        {
            if (!constructed)
            {
                delete((void*)target, place);
            }
        }
    }

    internal static unsafe void SetField(CHTTPHelper* e, std.basic_string* rField, std.basic_string* rData)
    {
        // Inserts the field if it is missing (through FindOrInsert) and then overwrites its value
        // with rData.
        AssignString(FindOrInsert((std.bh*)((byte*)e + 68), rField), rData);
    }

    /// <summary>
    /// The manipulation record takes the two override flags and three pairs of data from the
    /// helper, each a count followed by the result of adx on the matching map. The leading byte is
    /// set to 1 only after every field is written.
    /// </summary>
    internal static unsafe _OutgoingDataManipulations* BuildManipulations(CHTTPHelper* e, _OutgoingDataManipulations* s, [MarshalAs(UnmanagedType.U1)] bool bOverideProxy, [MarshalAs(UnmanagedType.U1)] bool bOveridGlobal)
    {
        *(bool*)((byte*)s + 1) = bOverideProxy;
        *(bool*)((byte*)s + 2) = bOveridGlobal;
        *(int*)((byte*)s + 4) = *(int*)((byte*)e + 32);
        *(int*)((byte*)s + 8) = (int)adx(e, (std.bh*)((byte*)e + 4));
        *(int*)((byte*)s + 12) = *(int*)((byte*)e + 96);
        *(int*)((byte*)s + 16) = (int)adx(e, (std.bh*)((byte*)e + 68));
        *(int*)((byte*)s + 20) = *(int*)((byte*)e + 64);
        *(int*)((byte*)s + 24) = (int)adx(e, (std.bh*)((byte*)e + 36));
        *(sbyte*)s = 1;
        return s;
    }

    internal static unsafe long GetCurrentTime64(long* _Time)
    {
        return _time64(_Time);
    }

    internal static unsafe std.string_vector_iterator* GetEntriesBegin(std.string_vector* e, std.string_vector_iterator* s)
    {
        std.basic_string* first = *(std.basic_string**)((byte*)e + 12);
        *(int*)s = 0;
        // The entry array has the same invariant as the byte buffer: first must not lie past last.
        if (!((uint)first <= *(uint*)((byte*)e + 16)))
        {
            _invalid_parameter_noinfo();
        }
        *(int*)s = *(int*)e;
        *(std.basic_string**)((byte*)s + 4) = first;
        return s;
    }

    internal static unsafe std.string_vector_iterator* GetEntriesEnd(std.string_vector* e, std.string_vector_iterator* s)
    {
        std.basic_string* last = *(std.basic_string**)((byte*)e + 16);
        *(int*)s = 0;
        // The entry array end iterator is only produced when first does not lie past last.
        if (!(*(uint*)((byte*)e + 12) <= (uint)last))
        {
            _invalid_parameter_noinfo();
        }
        *(int*)s = *(int*)e;
        *(std.basic_string**)((byte*)s + 4) = last;
        return s;
    }

    internal static unsafe void MarshalString(string s, std.basic_string* os)
    {
        sbyte* retVal;
        // StringToHGlobalAnsi converts using the system ANSI code page, so characters with no
        // mapping are replaced. A null string gives a null pointer.
        IntPtr ansiCopy = Marshal.StringToHGlobalAnsi(s);
        retVal = (sbyte*)ansiCopy.ToPointer();
        AssignString(os, retVal);
        // The temporary ANSI copy is freed after AssignString has copied it into the native
        // string, so the native string must not keep this pointer.
        Marshal.FreeHGlobal(new IntPtr((void*)retVal));
    }

    internal static unsafe void DeleteStored(std.es* e)
    {
        delete(*(void**)e);
    }

    internal static unsafe std.et._Node** GetLeftSlot(std.et._Node* _Pnode)
    {
        return (std.et._Node**)_Pnode;
    }

    internal static unsafe std.et._Node** GetParentSlot(std.et._Node* _Pnode)
    {
        return (std.et._Node**)((byte*)_Pnode + 4);
    }

    internal static unsafe std.et._Node** GetRightSlot(std.et._Node* _Pnode)
    {
        return (std.et._Node**)((byte*)_Pnode + 8);
    }

    internal static unsafe void DeallocateNode(std.eu* e, std.et._Node* _Ptr, uint count)
    {
        delete((void*)_Ptr);
    }

    internal static unsafe sbyte* GetNodeIsNil(std.et._Node* _Pnode)
    {
        // Nodes of this type are smaller, with the colour at offset 40 and the nil flag at offset
        // 41.
        return (sbyte*)_Pnode + 41;
    }

    internal static unsafe std.et._Node** GetHeadParentSlot(std.eq* e)
    {
        return (std.et._Node**)(*(byte**)((byte*)e + 24) + 4);
    }

    internal static unsafe sbyte* GetNodeColor(std.et._Node* _Pnode)
    {
        return (sbyte*)_Pnode + 40;
    }

    internal static unsafe void EraseSubtree(std.eq* e, std.et._Node* _Rootnode)
    {
        std.et._Node* node = _Rootnode;
        // Frees a subtree. Each node's right subtree is erased recursively and then the loop moves
        // to the left child, which keeps the recursion depth to the right spine. Nil nodes, with
        // the flag at offset 41 set, end the walk.
        if (*((sbyte*)_Rootnode + 41) == 0)
        {
            do
            {
                EraseSubtree(e, *(std.et._Node**)((byte*)node + 8));
                node = *(std.et._Node**)node;
                DestroyString((std.basic_string*)((byte*)_Rootnode + 12));
                delete((void*)_Rootnode);
                _Rootnode = node;
            } while (*((sbyte*)node + 41) == 0);
        }
    }

    internal static unsafe void DestroyNodeValue(std.eu* e, std.et._Node* _Ptr)
    {
        DestroyString((std.basic_string*)((byte*)_Ptr + 12));
    }

    internal static unsafe uint FormatMessage(uint dwFlags, void* lpSource, uint dwMessageId, uint dwLanguageId, sbyte* lpBuffer, uint nSize, sbyte** Arguments)
    {
        return FormatMessageA(dwFlags, lpSource, dwMessageId, dwLanguageId, lpBuffer, nSize, Arguments);
    }

    internal static unsafe std.ios_base* InitStreamState(std.ios_base* _Iosbase)
    {
        // Sets the stream format flags selected by mask 3584 to the value 2048.
        SetStreamFlags(_Iosbase, 2048, 3584);
        return _Iosbase;
    }

    internal static unsafe int ConvertLocalTime(tm* _Tm, long* _Time)
    {
        return _localtime64_s(_Tm, _Time);
    }

    internal static unsafe long GetTime64(long* _Time)
    {
        return _time64(_Time);
    }

    [return: MarshalAs(UnmanagedType.U1)]
    internal static unsafe bool ci_equal(sbyte ch1, sbyte ch2)
    {
        // Compares the characters case-insensitively. Each one goes through toupper as an unsigned
        // byte, so values above 127 are not passed as negative ints.
        return toupper((byte)ch1) == toupper((byte)ch2);
    }

    /// <summary>
    /// Matches a name against a pattern in which '%' (code 37) stands for any run of characters,
    /// including none. Returns 1 on a match and 0 otherwise. Other characters must match exactly,
    /// case included. For example, "ab%d" matches "abxxd" and "abd" but not "abx".
    /// </summary>
    internal static unsafe int wildcmp(sbyte* wild, sbyte* @string)
    {
        sbyte* mp = null;
        sbyte* cp = null;
        // Matches the literal prefix before the first '%'. A mismatch here fails at once because
        // there is no earlier '%' to fall back to.
        while (*@string != 0 && *wild != 37)
        {
            if (*wild != *@string)
            {
                return 0;
            }
            wild++;
            @string++;
        }
        while (*@string != 0)
        {
            // On a '%' the code remembers where the pattern resumes (mp) and the next text
            // position to retry from (cp). If the '%' ends the pattern, the rest of the text
            // matches trivially.
            if (*wild == 37)
            {
                wild++;
                if (*wild == 0)
                {
                    return 1;
                }
                mp = wild;
                cp = @string + 1;
            }
            else if (*wild == *@string)
            {
                wild++;
                @string++;
            }
            else
            {
                // On a mismatch after a '%', the pattern restarts just past that '%' and the text
                // restarts one character further on. This lets the '%' absorb one more character
                // per retry.
                wild = mp;
                @string = cp;
                cp++;
            }
        }
        // Once the text is used up, only trailing '%' characters may remain for the match to
        // succeed.
        while (*wild == 37)
        {
            wild++;
        }
        return (*wild == 0) ? 1 : 0;
    }

    [return: MarshalAs(UnmanagedType.U1)]
    internal static bool IsShutdownPending()
    {
        // A reason of uint.MaxValue counts as pending, and so does a second reason that is set.
        // Otherwise any DllMain reason other than 0 or 1 counts as shutdown.
        if (__native_dllmain_reason == uint.MaxValue)
        {
            return true;
        }
        if (__native_vcclrit_reason != uint.MaxValue)
        {
            return true;
        }
        return __native_dllmain_reason != 1U && __native_dllmain_reason != 0U;
    }

    internal static unsafe int KeepAliveCookie(void* cookie)
    {
        // Returns 0 in every case. The GC.KeepAlive call holds no reference that outlives it.
        GC.KeepAlive((object)int.MaxValue);
        return 0;
    }

    [return: MarshalAs(UnmanagedType.U1)]
    internal static bool ShouldRunExitCallbacks()
    {
        bool result;
        // Exit callbacks run only in one of two situations. Either agf holds and yt is clear, or
        // agg holds, yv is clear and native startup has not begun.
        if ((agf() && !yt) || (agg() && !yv && (int)__native_startup_state == 0))
        {
            result = true;
        }
        else
        {
            result = false;
        }
        return result;
    }

    internal static void ResetExitRegistered()
    {
        ExitRegistered = 0;
    }

    internal static void ResetExitGuard()
    {
        ExitGuard = 0;
    }

    internal static void ResetIsInitialized()
    {
        IsInitialized = false;
    }

    internal static void ResetDomainProgress()
    {
        DomainProgress = (CrtImplementationDetails.Progress.State)0;
    }

    internal static void ResetShutdownProgress()
    {
        ShutdownProgress = (CrtImplementationDetails.Progress.State)0;
    }

    internal static void ResetThreadProgress()
    {
        ThreadProgress = (CrtImplementationDetails.Progress.State)0;
    }

    internal static void ResetStartupProgress()
    {
        StartupProgress = (CrtImplementationDetails.Progress.State)0;
    }

    internal static unsafe void OnInitializeFailed(CrtImplementationDetails.LanguageSupport* e)
    {
        // The message is stored before InitializeDefaultAppDomain runs, so a failure in it reports
        // which stage broke.
        SetHandleMessage((MessageHandle*)e, "The C++ module failed to load while attempting to initialize the default appdomain.\n");
        InitializeDefaultAppDomain();
    }

    [DebuggerStepThrough]
    internal static unsafe void RegisterUnloadEvents(CrtImplementationDetails.LanguageSupport* e)
    {
        // The message is set before registration so a failure to register is reported with this
        // text.
        SetHandleMessage((MessageHandle*)e, "The C++ module failed to load during registration for the unload events.\n");
        RegisterUnloadHandler(new EventHandler(OnAppExit));
    }

    internal static void RunAppExitCallback()
    {
        _app_exit_callback();
    }

    internal static unsafe int RunExitCleanup(void* cookie)
    {
        // The exit callbacks run before the flags are cleared. _cexit runs only when yz is set,
        // after which the native startup state returns to 0 and yz is cleared so it will not run
        // again.
        _exit_callback();
        yt = false;
        if (yz)
        {
            _cexit();
            __native_startup_state = (__enative_startup_state)0;
            yz = false;
        }
        yv = false;
        return 0;
    }

    [ReliabilityContract(Consistency.WillNotCorruptState, Cer.Success)]
    [PrePrepareMethod]
    internal static void OnAppExit(object source, EventArgs arguments)
    {
        // Runs at most once per registration. The Interlocked.Exchange on ExitGuard lets only the
        // first caller through, even when several unload events fire. agz runs only when this
        // decrement of LoadedModuleCount brings it to zero.
        if (((ExitRegistered != 0) && (Interlocked.Exchange(ref ExitGuard, 1) == 0)))
        {
            bool success;
            // The decrement happens before the callbacks run, so a failure inside them cannot
            // leave LoadedModuleCount raised.
            success = (Interlocked.Decrement(ref LoadedModuleCount) == 0);
            RunAppExitCallback();
            if (success)
            {
                agz();
            }
        }
    }

    [DebuggerStepThrough]
    [ReliabilityContract(Consistency.WillNotCorruptState, Cer.Success)]
    internal unsafe static void OnRegistrationFailed(CrtImplementationDetails.LanguageSupport* e, Exception innerException)
    {
        bool success;
        try
        {
            // This mirrors OnAppExit for a failed registration. Any exception from the cleanup is
            // wrapped together with the original failure, so neither one is lost.
            success = (Interlocked.Decrement(ref LoadedModuleCount) == 0);
            RunAppExitCallback();
            if (success)
            {
                agz();
            }
        }
        catch (Exception exception)
        {
            ThrowNestedLoadException(innerException, exception);
        }
        catch
        {
            ThrowNestedLoadException(innerException, null);
        }
    }

    [DebuggerStepThrough]
    [ReliabilityContract(Consistency.WillNotCorruptState, Cer.Success)]
    internal unsafe static void InitializeModule(CrtImplementationDetails.LanguageSupport* e)
    {
        bool oldHandlingState = false;
        RuntimeHelpers.PrepareConstrainedRegions();
        try
        {
            // The handle message is set first so that a failure at any later step reports this
            // text.
            SetHandleMessage((MessageHandle*)e, "The C++ module failed to load.\n");
            // The increment and the flag are set inside a finally block of a constrained region,
            // so a thread abort cannot separate them. The catch blocks undo the increment only
            // when the flag shows it happened.
            RuntimeHelpers.PrepareConstrainedRegions();
            try
            {
            }
            finally
            {
                Interlocked.Increment(ref LoadedModuleCount);
                oldHandlingState = true;
            }
            agw(e);
        }
        catch (Exception exception)
        {
            if (oldHandlingState)
            {
                OnRegistrationFailed(e, exception);
            }
            // Every failure is rethrown as a module load exception carrying the message stored in
            // the handle at the moment of failure.
            ThrowModuleLoadException(GetHandleMessage((MessageHandle*)e), exception);
        }
        catch
        {
            if (oldHandlingState)
            {
                OnRegistrationFailed(e, null);
            }
            ThrowModuleLoadException(GetHandleMessage((MessageHandle*)e), (Exception)null);
        }
    }

    internal unsafe static CrtImplementationDetails.LanguageSupport* CreateHandle(CrtImplementationDetails.LanguageSupport* e)
    {
        AllocateHandle((MessageHandle*)e);
        return e;
    }

    internal unsafe static void ReleaseHandle(CrtImplementationDetails.LanguageSupport* e)
    {
        FreeHandle((MessageHandle*)e);
    }

    [DebuggerStepThrough]
    internal unsafe static MessageHandle* AllocateHandle(MessageHandle* e)
    {
        // The handle starts with a null target and later holds the current failure message.
        // FreeHandle must be called once, and the slot is then cleared.
        IntPtr pHandle = (IntPtr)GCHandle.Alloc((object)null);
        *(void**)e = pHandle.ToPointer();
        return e;
    }

    [DebuggerStepThrough]
    internal unsafe static void FreeHandle(MessageHandle* e)
    {
        IntPtr pHandle = new IntPtr(*(void**)e);
        GCHandle handle = (GCHandle)pHandle;
        // After Free the stored pointer is set to null. Calling this twice would pass a freed
        // handle.
        handle.Free();
        *(void**)e = null;
    }

    [DebuggerStepThrough]
    internal unsafe static MessageHandle* SetHandleMessage(MessageHandle* e, string t)
    {
        IntPtr pHandle = new IntPtr(*(void**)e);
        GCHandle handle = (GCHandle)pHandle;
        handle.Target = t;
        return e;
    }

    internal unsafe static string GetHandleMessage(MessageHandle* e)
    {
        IntPtr pHandle = new IntPtr(*(void**)e);
        GCHandle handle = (GCHandle)pHandle;
        return (string)handle.Target;
    }

    [SpecialName]
    internal unsafe static std.char_allocator* ConstructAllocator(std.char_allocator* e, std.char_allocator* s)
    {
        return e;
    }

    [DebuggerStepThrough]
    internal unsafe static ValueType GetStateObject()
    {
        // Returns null when no handle has been stored. Otherwise the object is found through the
        // stored GCHandle pointer.
        if ((StateHandle != null))
        {
            IntPtr pHandle = new IntPtr(StateHandle);
            return (ValueType)GCHandle.FromIntPtr(pHandle);
        }
        return null;
    }

    [DebuggerStepThrough]
    [return: MarshalAs(UnmanagedType.U1)]
    internal static bool HasStateObject()
    {
        return FetchStateObject() != null;
    }

    [DebuggerStepThrough]
    internal unsafe static void EnsureStateObject()
    {
        // The state object is created only on first use, which also resets LockDepth. Every call,
        // including the first, then adds one to the depth.
        if ((!HasStateObject()))
        {
            object value = new object();
            StateHandle = null;
            SetStateObject(value);
            LockDepth = 0;
        }
        LockDepth = LockDepth + 1;
    }

    [DebuggerStepThrough]
    [return: MarshalAs(UnmanagedType.U1)]
    internal static bool TryEnterStateLock()
    {
        bool result = false;
        if (HasStateObject())
        {
            // The monitor is entered only when the state object exists. The return value tells the
            // caller whether ExitStateLock must follow.
            Monitor.Enter(FetchStateObject());
            result = true;
        }
        return result;
    }

    [DebuggerStepThrough]
    [return: MarshalAs(UnmanagedType.U1)]
    internal static bool ExitStateLock()
    {
        bool result = false;
        if (HasStateObject())
        {
            Monitor.Exit(FetchStateObject());
            result = true;
        }
        return result;
    }

    [DebuggerStepThrough]
    [return: MarshalAs(UnmanagedType.U1)]
    internal static bool InitializeStateObject()
    {
        EnsureStateObject();
        return HasStateObject();
    }

    [DebuggerStepThrough]
    internal static void ReleaseStateObject()
    {
        // Each call undoes one EnsureStateObject. ClearStateObject runs only when the depth falls to
        // zero, so calls must stay balanced.
        LockDepth = LockDepth - 1;
        if ((LockDepth == 0))
        {
            ClearStateObject();
        }
    }

    [DebuggerStepThrough]
    internal unsafe static int _initatexit_m()
    {
        int result = 0;
        // Returns 0 and leaves the list unset when the state object cannot be created.
        if ((InitializeStateObject() == true))
        {
            // 128 bytes hold 32 four-byte entries, which is why the list size is 32. The begin and
            // end pointers start equal, so the list is empty, and they are stored encoded.
            IntPtr unmanagedOut = Marshal.AllocHGlobal(128);
            __onexitbegin_m = (delegate*<void>*)_encode_pointer(unmanagedOut.ToPointer());
            __onexitend_m = __onexitbegin_m;
            __exit_list_size = 32U;
            result = 1;
        }
        return result;
    }

    [DebuggerStepThrough]
    internal unsafe static int _initatexit_app_domain()
    {
        // Unlike _initatexit_m, this returns 1 even when the state object is missing, leaving the
        // list unset.
        if ((InitializeStateObject() == true))
        {
            IntPtr unmanagedOut = Marshal.AllocHGlobal(128);
            __onexitbegin_app_domain = (delegate*<void>*)_encode_pointer(unmanagedOut.ToPointer());
            __onexitend_app_domain = __onexitbegin_app_domain;
            __exit_list_size_app_domain = 32U;
        }
        return 1;
    }

    [DebuggerStepThrough]
    internal static ModuleHandle GetModuleHandleValue()
    {
        // The module is found through a type that is defined in it, so tokens resolve against this
        // module and not the caller's.
        return typeof(CrtImplementationDetails.ThisModule).Module.ModuleHandle;
    }

    [DebuggerStepThrough]
    internal unsafe static delegate*<void*> ResolveMethodPointer(delegate*<void*> methodToken)
    {
        IntPtr result;
        RuntimeMethodHandle methodHandle;
        ModuleHandle moduleHandle = GetModuleHandleValue();
        // The token is taken as a metadata method token of this module and resolved to a callable
        // native entry point.
        methodHandle = moduleHandle.ResolveMethodHandle((int)(void*)methodToken);
        result = methodHandle.GetFunctionPointer();
        return (delegate*<void*>)result.ToPointer();
    }
}
