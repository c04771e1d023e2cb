/*
 * Combines start-up and shutdown plumbing for a module that mixes managed and native code with
 * helpers for a disk-layout model of items and fragments. Fixed-address static fields hold shared
 * state: reset flags, an exit-list base, end and capacity, a cookie, and a reference count.
 * Start-up and unload steps keep their current error message in a GCHandle stored in the first 4
 * bytes of a caller-supplied block, and read it back when reporting a failure. The native imports
 * cover files, volumes, the registry, process tokens and the C runtime. The remaining helpers walk
 * an ItemStruct binary tree and FragmentListStruct chains to locate, count and compare fragments,
 * and the w-prefixed callbacks forward progress events to DefragWrapper.Instance.
 */
using System;
using System.Diagnostics;
using System.Runtime.CompilerServices;
using System.Runtime.ConstrainedExecution;
using System.Runtime.InteropServices;
using System.Security;
using System.Threading;

internal partial class Module1
{
    /// <summary>
    /// Guard used by vs: Interlocked.Exchange swaps it from 0 to 1 so the exit work in vs runs at
    /// most once until vc sets it back to 0.
    /// </summary>
    [FixedAddressValueType]
    internal static int dsDrawnClusters;

    /// <summary>
    /// Cleared to its default state by vh.
    /// </summary>
    [FixedAddressValueType]
    internal static b.Progress.State dvIfState;

    /// <summary>
    /// Cleared to false by vd.
    /// </summary>
    [FixedAddressValueType]
    internal static bool dxCommand_line;

    /// <summary>
    /// Cleared to its default state by vf.
    /// </summary>
    [FixedAddressValueType]
    internal static b.Progress.State eaDbClickState;

    /// <summary>
    /// vs does nothing while this is 0, so vb zeroing it turns off the unload handler's work.
    /// </summary>
    [FixedAddressValueType]
    internal static int ecHistoryLength;

    /// <summary>
    /// Cleared to its default state by ve.
    /// </summary>
    [FixedAddressValueType]
    internal static b.Progress.State efJumpState;

    /// <summary>
    /// Cleared to its default state by vg.
    /// </summary>
    [FixedAddressValueType]
    internal static b.Progress.State eiScriptState;

    /// <summary>
    /// Capacity of the app-domain exit list in entries. _initatexit_app_domain sets it to 32, the
    /// number of 4-byte pointers that fit in its 128-byte block.
    /// </summary>
    [FixedAddressValueType]
    internal static uint __exit_list_size_app_domain;

    /// <summary>
    /// Encoded start of the app-domain exit list, produced by _encode_pointer over the block from
    /// Marshal.AllocHGlobal.
    /// </summary>
    [FixedAddressValueType]
    internal static unsafe delegate*<void>* __onexitbegin_app_domain;

    /// <summary>
    /// Starts equal to __onexitbegin_app_domain, so a freshly set-up list holds no entries.
    /// </summary>
    [FixedAddressValueType]
    internal static unsafe delegate*<void>* __onexitend_app_domain;

    /// <summary>
    /// When non-null, wb reads it as a GCHandle value. wg sets it back to null before passing a new
    /// object to wc.
    /// </summary>
    [FixedAddressValueType]
    internal static unsafe void* cookie;

    /// <summary>
    /// Number of outstanding wg calls. wi decrements it and calls we when it reaches 0, so every wg
    /// needs a matching wi.
    /// </summary>
    [FixedAddressValueType]
    internal static int refCount;

    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe void* _getFiberPtrId();

    /// <summary>
    /// _amsg_exit takes an integer error number.
    /// </summary>
    [DllImport("", CallingConvention = CallingConvention.Cdecl, EntryPoint = "", SetLastError = true)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern void _amsg_exit(int _error_number);

    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern void __security_init_cookie();

    /// <summary>
    /// StopJkDefrag passes 100 here to pause between checks of its shared state value.
    /// </summary>
    [DllImport("", CallingConvention = CallingConvention.StdCall, EntryPoint = "", SetLastError = true)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern void Sleep(uint _time);

    /// <summary>
    /// vu calls this with the message text read by wa and the caught exception, or null for
    /// exceptions that do not derive from Exception.
    /// </summary>
    [DllImport("", CallingConvention = CallingConvention.Cdecl, EntryPoint = "", SetLastError = true)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern void wp(string lpNewVal, Exception exception);

    [DllImport("", CallingConvention = CallingConvention.Cdecl, EntryPoint = "", SetLastError = true)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern void wp(string lpNewVal);

    /// <summary>
    /// wq takes no arguments and returns nothing.
    /// </summary>
    [DllImport("", CallingConvention = CallingConvention.Cdecl, EntryPoint = "", SetLastError = true)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern void wq();

    /// <summary>
    /// vt passes the exception that started its cleanup together with any exception thrown during
    /// that cleanup, or null as the second argument for a non-Exception throw.
    /// </summary>
    [DllImport("", CallingConvention = CallingConvention.Cdecl, EntryPoint = "", SetLastError = true)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern void wr(Exception exception, Exception ex);

    /// <summary>
    /// vn registers vs through this call as an EventHandler.
    /// </summary>
    [DllImport("", CallingConvention = CallingConvention.Cdecl, EntryPoint = "", SetLastError = true)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern void ws(EventHandler eventhandler);

    [DllImport("", CallingConvention = CallingConvention.Cdecl, EntryPoint = "", SetLastError = true)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern void _cexit();

    /// <summary>
    /// _initatexit_m and _initatexit_app_domain store only this encoded form of their exit-list
    /// base.
    /// </summary>
    [DllImport("", CallingConvention = CallingConvention.Cdecl, EntryPoint = "", SetLastError = true)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe void* _encode_pointer(void* _p0);

    [DllImport("", CallingConvention = CallingConvention.Cdecl, EntryPoint = "", SetLastError = true)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe void* _decode_pointer(void* _p0);

    [DllImport("", CallingConvention = CallingConvention.Cdecl, EntryPoint = "", SetLastError = true)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe void* _encoded_null();

    [DllImport("", CallingConvention = CallingConvention.Cdecl, EntryPoint = "", SetLastError = true)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe int __FrameUnwindFilter(_EXCEPTION_POINTERS* _ExceptionPtr);

    [DllImport("", CallingConvention = CallingConvention.StdCall, EntryPoint = "", SetLastError = true)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe int LocalFileTimeToFileTime(_FILETIME* _lpLocalFileTime, _FILETIME* _lpFileTime);

    [DllImport("", CallingConvention = CallingConvention.StdCall, EntryPoint = "", SetLastError = true)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe int GetVolumeInformationW(char* _lpRootPathName, char* _lpVolumeNameBuffer,
        uint _nVolumeNameSize, uint* _lpVolumeSerialNumber, uint* _lpMaximumComponentLength,
        uint* _lpFileSystemFlags, char* _lpFileSystemNameBuffer, uint _nFileSystemNameSize);

    [DllImport("", CallingConvention = CallingConvention.Cdecl, EntryPoint = "", SetLastError = true)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe void* @new(uint _Size);

    [DllImport("", CallingConvention = CallingConvention.StdCall, EntryPoint = "", SetLastError = true)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe void GetSystemTime(_SYSTEMTIME* _lpSystemTime);

    [DllImport("", CallingConvention = CallingConvention.StdCall, EntryPoint = "", SetLastError = true)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe int RegCloseKey(HKEY__* _hKey);

    [DllImport("", CallingConvention = CallingConvention.StdCall, EntryPoint = "", SetLastError = true)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe int GetFileInformationByHandle(void* _hFile,
        _BY_HANDLE_FILE_INFORMATION* _lpFileInformation);

    /// <summary>
    /// AddArrayString duplicates each string it adds with _wcsdup, so the array owns its own
    /// copies.
    /// </summary>
    [DllImport("", CallingConvention = CallingConvention.Cdecl, EntryPoint = "", SetLastError = true)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe char* _wcsdup(char* _String);

    [DllImport("", CallingConvention = CallingConvention.Cdecl, EntryPoint = "", SetLastError = true)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe int strncpy_s(sbyte* _Destination, uint _SizeInBytes, sbyte* _Source,
        uint _MaxCount);

    [DllImport("", CallingConvention = CallingConvention.StdCall, EntryPoint = "", SetLastError = true)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe int GetVolumeNameForVolumeMountPointW(char* _lpszVolumeMountPoint,
        char* _lpszVolumeName, uint _cchBufferLength);

    [DllImport("", CallingConvention = CallingConvention.StdCall, EntryPoint = "", SetLastError = true)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe int CloseHandle(void* _hObject);

    [DllImport("", CallingConvention = CallingConvention.StdCall, EntryPoint = "", SetLastError = true)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe int GetDiskFreeSpaceExW(char* _lpDirectoryName,
        _ULARGE_INTEGER* _lpFreeBytesAvailableToCaller, _ULARGE_INTEGER* _lpTotalNumberOfBytes,
        _ULARGE_INTEGER* _lpTotalNumberOfFreeBytes);

    [DllImport("", CallingConvention = CallingConvention.StdCall, EntryPoint = "", SetLastError = true)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe int GetVersionExA(_OSVERSIONINFOA* param_1);

    [DllImport("", CallingConvention = CallingConvention.StdCall, EntryPoint = "", SetLastError = true)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe int AdjustTokenPrivileges(void* _TokenHandle, int _DisableAllPrivileges,
        _TOKEN_PRIVILEGES* _NewState, uint _BufferLength, _TOKEN_PRIVILEGES* _PreviousState, uint* _ReturnLength);

    [DllImport("", CallingConvention = CallingConvention.Cdecl, EntryPoint = "", SetLastError = true)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe int wcscpy_s(char* _Destination, uint _SizeInWords, char* _Source);

    [DllImport("", CallingConvention = CallingConvention.StdCall, EntryPoint = "", SetLastError = true)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe int GetFileAttributesExW(char* _lpFileName, _GET_FILEEX_INFO_LEVELS _fInfoLevelId,
        void* _lpFileInformation);

    [DllImport("", CallingConvention = CallingConvention.Cdecl, EntryPoint = "", SetLastError = true)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe int _ftime64_s(__timeb64* _Time);

    [DllImport("", CallingConvention = CallingConvention.StdCall, EntryPoint = "", SetLastError = true)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe int FindNextFileW(void* _hFindFile, _WIN32_FIND_DATAW* _lpFindFileData);

    /// <summary>
    /// AddArrayString grows its pointer array with realloc. A null return is passed on to its
    /// caller as null.
    /// </summary>
    [DllImport("", CallingConvention = CallingConvention.Cdecl, EntryPoint = "", SetLastError = true)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe void* realloc(void* _Block, uint _Size);

    [DllImport("", CallingConvention = CallingConvention.Cdecl, EntryPoint = "", SetLastError = true)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe int wcscat_s(char* _Destination, uint _SizeInWords, char* _Source);

    [DllImport("", CallingConvention = CallingConvention.StdCall, EntryPoint = "", SetLastError = true)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe int DeviceIoControl(void* _hDevice, uint _dwIoControlCode, void* _lpInBuffer,
        uint _nInBufferSize, void* _lpOutBuffer, uint _nOutBufferSize, uint* _lpBytesReturned, _OVERLAPPED* _lpOverlapped);

    [DllImport("", CallingConvention = CallingConvention.StdCall, EntryPoint = "", SetLastError = true)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe void* FindFirstVolumeMountPointW(char* _lpszRootPathName,
        char* _lpszVolumeMountPoint, uint _cchBufferLength);

    [DllImport("", CallingConvention = CallingConvention.StdCall, EntryPoint = "", SetLastError = true)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe int FindClose(void* _hFindFile);

    [DllImport("", CallingConvention = CallingConvention.StdCall, EntryPoint = "", SetLastError = true)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe int FindVolumeMountPointClose(void* _hFindVolumeMountPoint);

    [DllImport("", CallingConvention = CallingConvention.StdCall, EntryPoint = "", SetLastError = true)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern uint GetLastError();

    [DllImport("", CallingConvention = CallingConvention.StdCall, EntryPoint = "", SetLastError = true)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe int FlushFileBuffers(void* _hFile);

    [DllImport("", CallingConvention = CallingConvention.StdCall, EntryPoint = "", SetLastError = true)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe int FindNextVolumeMountPointW(void* _hFindVolumeMountPoint,
        char* _lpszVolumeMountPoint, uint _cchBufferLength);

    [DllImport("", CallingConvention = CallingConvention.Cdecl, EntryPoint = "", SetLastError = true)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe uint fread(void* _DstBuf, uint _ElementSize, uint _Count, _iobuf* _File);

    [DllImport("", CallingConvention = CallingConvention.StdCall, EntryPoint = "", SetLastError = true)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe void* CreateFileW(char* _lpFileName, uint _dwDesiredAccess, uint _dwShareMode,
        _SECURITY_ATTRIBUTES* _lpSecurityAttributes, uint _dwCreationDisposition, uint _dwFlagsAndAttributes,
        void* _hTemplateFile);

    [DllImport("", CallingConvention = CallingConvention.StdCall, EntryPoint = "", SetLastError = true)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe int ReadFile(void* _hFile, void* _lpBuffer, uint _nNumberOfBytesToRead,
        uint* _lpNumberOfBytesRead, _OVERLAPPED* _lpOverlapped);

    /// <summary>
    /// The MarshalAs U2 attribute sends the character as a 16-bit value, matching the
    /// wide-character C signature.
    /// </summary>
    [DllImport("", CallingConvention = CallingConvention.Cdecl, EntryPoint = "", SetLastError = true)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe char* wcsrchr(char* _Str, [MarshalAs(UnmanagedType.U2)] char _Ch);

    [DllImport("", CallingConvention = CallingConvention.StdCall, EntryPoint = "", SetLastError = true)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe int LookupPrivilegeValueA(sbyte* _lpSystemName, sbyte* _lpName, _LUID* _lpLuid);

    [DllImport("", CallingConvention = CallingConvention.StdCall, EntryPoint = "", SetLastError = true)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe uint FormatMessageW(uint _dwFlags, void* _lpSource, uint _dwMessageId,
        uint _dwLanguageId, char* _lpBuffer, uint _nSize, sbyte* *_Arguments);

    [DllImport("", CallingConvention = CallingConvention.StdCall, EntryPoint = "", SetLastError = true)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe int RegQueryValueExW(HKEY__* _hKey, char* _lpValueName, uint* _lpReserved,
        uint* _lpType, byte* _lpData, uint* _lpcbData);

    [DllImport("", CallingConvention = CallingConvention.StdCall, EntryPoint = "", SetLastError = true)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe int GetVolumePathNameW(char* _lpszFileName, char* _lpszVolumePathName,
        uint _cchBufferLength);

    [DllImport("", CallingConvention = CallingConvention.StdCall, EntryPoint = "", SetLastError = true)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe int RegCreateKeyExW(HKEY__* _hKey, char* _lpSubKey, uint _Reserved, char* _lpClass,
        uint _dwOptions, uint _samDesired, _SECURITY_ATTRIBUTES* _lpSecurityAttributes, HKEY__* *_phkResult,
        uint* _lpdwDisposition);

    [DllImport("", CallingConvention = CallingConvention.StdCall, EntryPoint = "", SetLastError = true)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe void GetSystemTimeAsFileTime(_FILETIME* _lpSystemTimeAsFileTime);

    /// <summary>
    /// Byte counts are uint, so the sizes computed by callers must fit in 32 bits.
    /// </summary>
    [DllImport("", CallingConvention = CallingConvention.Cdecl, EntryPoint = "", SetLastError = true)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe void* malloc(uint Size);

    /// <summary>
    /// stristrW uses _wcsnicmp with the needle's length in characters as the compare count.
    /// </summary>
    [DllImport("", CallingConvention = CallingConvention.Cdecl, EntryPoint = "", SetLastError = true)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe int _wcsnicmp(char* _string1, char* _string2, uint count);

    [DllImport("", CallingConvention = CallingConvention.StdCall, EntryPoint = "", SetLastError = true)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe uint GetLogicalDriveStringsW(uint _nBufferLength, char* _lpBuffer);

    [DllImport("", CallingConvention = CallingConvention.StdCall, EntryPoint = "", SetLastError = true)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe void* GetCurrentProcess();

    /// <summary>
    /// CleanupStreams releases stream names, fragments and stream nodes through free.
    /// </summary>
    [DllImport("", CallingConvention = CallingConvention.Cdecl, EntryPoint = "", SetLastError = true)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe void free(void* _Block);

    [DllImport("", CallingConvention = CallingConvention.StdCall, EntryPoint = "", SetLastError = true)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe int SystemTimeToFileTime(_SYSTEMTIME* _lpSystemTime, _FILETIME* _lpFileTime);

    [DllImport("", CallingConvention = CallingConvention.StdCall, EntryPoint = "", SetLastError = true)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe uint GetDriveTypeW(char* _lpRootPathName);

    [DllImport("", CallingConvention = CallingConvention.StdCall, EntryPoint = "", SetLastError = true)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe void* FindFirstFileW(char* _lpFileName, _WIN32_FIND_DATAW* _lpFindFileData);

    [DllImport("", CallingConvention = CallingConvention.StdCall, EntryPoint = "", SetLastError = true)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe int OpenProcessToken(void* _ProcessHandle, uint _DesiredAccess, void* *_TokenHandle);

    [DllImport("", CallingConvention = CallingConvention.Cdecl, EntryPoint = "", SetLastError = true)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe int wcsncpy_s(char* _Destination, uint _SizeInWords, char* _Source, uint _MaxCount);

    /// <summary>
    /// stristr uses _strnicmp with the needle's byte length as the compare count.
    /// </summary>
    [DllImport("", CallingConvention = CallingConvention.Cdecl, EntryPoint = "", SetLastError = true)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe int _strnicmp(sbyte* _string1, sbyte* _string2, uint count);

    [DllImport("", CallingConvention = CallingConvention.StdCall, EntryPoint = "", SetLastError = true)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe int DosDateTimeToFileTime(ushort _wDOSDate, ushort _wDOSTime, _FILETIME* _lpFileTime);

    /// <summary>
    /// CompareItems uses _wcsicmp for its case-insensitive name ordering.
    /// </summary>
    [DllImport("", CallingConvention = CallingConvention.Cdecl, EntryPoint = "", SetLastError = true)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe int _wcsicmp(char* _string1, char* _string2);

    [DllImport("", CallingConvention = CallingConvention.Cdecl, EntryPoint = "", SetLastError = true)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe char* wcschr(char* _Str, [MarshalAs(UnmanagedType.U2)] char _Ch);

    [DllImport("", CallingConvention = CallingConvention.Cdecl, EntryPoint = "", SetLastError = true)]
    [MethodImpl(MethodImplOptions.Unmanaged)]
    [SuppressUnmanagedCodeSecurity]
    public static extern unsafe int _wfopen_s(_iobuf* *_Stream, char* _FileName, char* _Mode);

    /// <summary>
    /// Decides from the two native reason values. It returns true when __native_dllmain_reason is
    /// still uint.MaxValue or __native_vcclrit_reason is anything other than uint.MaxValue.
    /// Otherwise it returns true only for dllmain reasons other than 0 and 1. For example, dllmain
    /// reason 1 with vcclrit reason uint.MaxValue gives false, and reason 3 gives true. The result
    /// is marshalled as a one-byte bool.
    /// </summary>
    [return: MarshalAs(UnmanagedType.U1)]
    internal static bool uv()
    {
        if (__native_dllmain_reason == uint.MaxValue)
        {
            return true;
        }

        if (__native_vcclrit_reason != uint.MaxValue)
        {
            return true;
        }

        return __native_dllmain_reason != 1 && __native_dllmain_reason != 0;
    }

    /// <summary>
    /// Returns 0 whatever cookie holds.
    /// </summary>
    internal static unsafe int uw(void* cookie)
    {
        GC.KeepAlive(int.MaxValue);
        return 0;
    }

    /// <summary>
    /// &amp;&amp; binds tighter than ||, so this reads (ux() and not ek) or (uy() and not em and
    /// __native_startup_state equal to 0).
    /// </summary>
    [return: MarshalAs(UnmanagedType.U1)]
    internal static bool uz()
    {
        return ux() && !ek || uy() && !em && (int)__native_startup_state == 0;
    }

    /// <summary>
    /// vb through vh each reset one fixed-address field to zero, false or the default State.
    /// </summary>
    internal static void vb()
    {
        ecHistoryLength = 0;
    }

    /// <summary>
    /// Setting this back to 0 lets vs run its exit work again on a later event.
    /// </summary>
    internal static void vc()
    {
        dsDrawnClusters = 0;
    }

    internal static void vd()
    {
        dxCommand_line = false;
    }

    internal static void ve()
    {
        efJumpState = default(b.Progress.State);
    }

    internal static void vf()
    {
        eaDbClickState = default(b.Progress.State);
    }

    internal static void vg()
    {
        eiScriptState = default(b.Progress.State);
    }

    internal static void vh()
    {
        dvIfState = default(b.Progress.State);
    }

    /// <summary>
    /// Records the failure text in the handle first, so that if va throws, the handle already
    /// describes this step.
    /// </summary>
    internal static unsafe void vj(b.LanguageSupport* errorAnchor)
    {
        vz((m*)errorAnchor,
            "The C++ module failed to load while attempting to initialize the default appdomain.\n");
        va();
    }

    /// <summary>
    /// Sets the message before calling ws, so a failure while registering vs is reported with this
    /// text.
    /// </summary>
    [DebuggerStepThrough]
    internal static unsafe void vn(b.LanguageSupport* errorAnchor)
    {
        vz((m*)errorAnchor,
            "The C++ module failed to load during registration for the unload events.\n");
        ws(vs);
    }

    /// <summary>
    /// vt calls this wrapper from inside its try block.
    /// </summary>
    internal static void vp()
    {
        _app_exit_callback();
    }

    /// <summary>
    /// Runs _exit_callback and clears ek. Only when eq is set does it also call _cexit, put
    /// __native_startup_state back to 0 and clear eq. em is cleared last in every case, and cookie
    /// is not read.
    /// </summary>
    internal static unsafe int vq(void* cookie)
    {
        _exit_callback();
        ek = false;
        if (eq)
        {
            _cexit();
            __native_startup_state = (__enative_startup_state)0;
            eq = false;
        }

        em = false;
        return 0;
    }

    /// <summary>
    /// PrePrepareMethod and the reliability contract ask the runtime to prepare this handler in
    /// advance, since it runs during unload.
    /// </summary>
    [PrePrepareMethod]
    [ReliabilityContract(Consistency.WillNotCorruptState, Cer.Success)]
    internal static void vs(object source, EventArgs arguments)
    {
        // Runs only while ecHistoryLength is non-zero and only for the first caller to swap
        // dsDrawnClusters from 0 to 1, so repeated or concurrent unload events do the exit work
        // once.
        if (ecHistoryLength != 0 && Interlocked.Exchange(ref dsDrawnClusters, 1) == 0)
        {
            // The decrement result is taken before _app_exit_callback runs, so vr depends on the
            // count at that moment. For example, en 1 becomes 0 and vr runs, while en 2 becomes 1
            // and vr is skipped.
            bool num = Interlocked.Decrement(ref en) == 0;
            _app_exit_callback();
            if (num)
            {
                vr();
            }
        }
    }

    /// <summary>
    /// Undoes the counter increment made by vu after a failed load, using the same
    /// decrement-then-vr rule as vs but without the dsDrawnClusters guard.
    /// </summary>
    [DebuggerStepThrough]
    [ReliabilityContract(Consistency.WillNotCorruptState, Cer.Success)]
    internal static unsafe void vt(b.LanguageSupport* errorAnchor, Exception innerException)
    {
        try
        {
            bool num = Interlocked.Decrement(ref en) == 0;
            vp();
            if (num)
            {
                vr();
            }
        }
        catch (Exception ex2)
        {
            // Both the original failure and the cleanup failure go to wr, so neither is lost.
            wr(innerException, ex2);
        }
        catch
        {
            // This clause catches throws that are not Exception objects, so no second exception
            // object is available to pass.
            wr(innerException, null);
        }
    }

    /// <summary>
    /// Load sequence: set the error text, increment en, then call vo. If anything throws, the
    /// increment is undone and the failure is reported.
    /// </summary>
    [ReliabilityContract(Consistency.WillNotCorruptState, Cer.Success)]
    [DebuggerStepThrough]
    internal static unsafe void vu(b.LanguageSupport* errorAnchor)
    {
        // Records whether en was actually incremented, so the catch blocks call vt only when there
        // is an increment to undo.
        bool incremented = false;
        RuntimeHelpers.PrepareConstrainedRegions();
        try
        {
            vz((m*)errorAnchor, "The C++ module failed to load.\n");
            // Doing the increment inside the finally of an empty try inside a constrained region
            // keeps the increment and the flag assignment from being split by an asynchronous
            // abort.
            RuntimeHelpers.PrepareConstrainedRegions();
            try
            {
            }
            finally
            {
                Interlocked.Increment(ref en);
                incremented = true;
            }

            // The first vz call sets the message, but wa in the catch blocks reads whatever text
            // the handle holds when the exception is caught.
            vo(errorAnchor);
        }
        catch (Exception ex3)
        {
            if (incremented)
            {
                vt(errorAnchor, ex3);
            }

            // The handle's current text and the caught exception go to wp together.
            wp(wa((m*)errorAnchor), ex3);
        }
        catch
        {
            if (incremented)
            {
                vt(errorAnchor, null);
            }

            wp(wa((m*)errorAnchor), null);
        }
    }

    /// <summary>
    /// Allocates the message handle in the first 4 bytes of errorAnchor and returns the same
    /// pointer, so it can be used in the expression that creates the anchor.
    /// </summary>
    internal static unsafe b.LanguageSupport* vv(b.LanguageSupport* errorAnchor)
    {
        vx((m*)errorAnchor);
        return errorAnchor;
    }

    /// <summary>
    /// Frees the handle created by vv. After this, wa and vz must not be called on the same anchor.
    /// </summary>
    internal static unsafe void vw(b.LanguageSupport* errorAnchor)
    {
        vy((m*)errorAnchor);
    }

    /// <summary>
    /// GCHandle.Alloc(null) makes a normal handle with no target yet. Its numeric value is stored
    /// as a 32-bit int at the start of the block, which vy, vz and wa read back.
    /// </summary>
    [DebuggerStepThrough]
    internal static unsafe m* vx(m* handle)
    {
        IntPtr intPtr = (IntPtr)GCHandle.Alloc(null);
        *(int*)handle = (int)intPtr;
        return handle;
    }

    /// <summary>
    /// Frees the handle and zeroes the slot, so the block no longer refers to a freed handle value.
    /// </summary>
    [DebuggerStepThrough]
    internal static unsafe void vy(m* handle)
    {
        IntPtr intPtr = new IntPtr(*(int*)handle);
        GCHandle gCHandle = (GCHandle)intPtr;
        gCHandle.Free();
        *(int*)handle = 0;
    }

    /// <summary>
    /// Setting Target keeps the string reachable through the handle until it is replaced or freed.
    /// The same pointer is returned so calls can be chained.
    /// </summary>
    [DebuggerStepThrough]
    internal static unsafe m* vz(m* handle, string text)
    {
        IntPtr intPtr = new IntPtr(*(int*)handle);
        GCHandle gCHandle = (GCHandle)intPtr;
        gCHandle.Target = text;
        return handle;
    }

    /// <summary>
    /// Returns null when no text has been set. The cast throws InvalidCastException if the target
    /// is not a string.
    /// </summary>
    internal static unsafe string wa(m* handle)
    {
        IntPtr intPtr = new IntPtr(*(int*)handle);
        GCHandle gCHandle = (GCHandle)intPtr;
        return (string)gCHandle.Target;
    }

    /// <summary>
    /// Returns ValueType so that a missing cookie can be reported as null, while a present one
    /// comes back as a boxed GCHandle built from the pointer.
    /// </summary>
    [DebuggerStepThrough]
    internal static unsafe ValueType wb()
    {
        if (cookie != null)
        {
            IntPtr intPtr = new IntPtr(cookie);
            return GCHandle.FromIntPtr(intPtr);
        }

        return null;
    }

    [DebuggerStepThrough]
    [return: MarshalAs(UnmanagedType.U1)]
    internal static bool wf()
    {
        // True exactly when wd returns a non-null value.
        return wd() != null;
    }

    /// <summary>
    /// On the first use, detected by wf being false, a new object is passed to wc with cookie
    /// cleared and refCount reset to 0. Every call then increments refCount, so the first call
    /// leaves it at 1 and a second call leaves it at 2.
    /// </summary>
    [DebuggerStepThrough]
    internal static unsafe void wg()
    {
        if (!wf())
        {
            object obj = new object();
            cookie = null;
            wc(obj);
            refCount = 0;
        }

        refCount++;
    }

    [DebuggerStepThrough]
    [return: MarshalAs(UnmanagedType.U1)]
    internal static bool wh()
    {
        // Each call goes through wg, so each call also adds one to refCount that must later be
        // balanced by wi.
        wg();
        return wf();
    }

    [DebuggerStepThrough]
    internal static void wi()
    {
        // Paired with wg. The count reaching 0 triggers we. Calling wi more times than wg takes
        // the count below 0 and we is not called.
        refCount--;
        if (refCount == 0)
        {
            we();
        }
    }

    /// <summary>
    /// Sets up the process exit list: begin and end are the same encoded address and the capacity
    /// is 32 entries of a 128-byte block. Returns 1 when this happens and 0 when wh returns false,
    /// in which case nothing is allocated.
    /// </summary>
    [DebuggerStepThrough]
    internal static unsafe int _initatexit_m()
    {
        bool isInitialAppDomain = true;
        int ret = 0;
        if (wh() == isInitialAppDomain)
        {
            IntPtr intPtr = Marshal.AllocHGlobal(128);
            ev = (delegate*<void>*)_encode_pointer(intPtr.ToPointer());
            ew = ev;
            eu = 32u;
            ret = 1;
        }

        return ret;
    }

    /// <summary>
    /// Sets up the app-domain exit list in the same way as _initatexit_m, but always returns 1,
    /// including when wh returns false and nothing is allocated.
    /// </summary>
    [DebuggerStepThrough]
    internal static unsafe int _initatexit_app_domain()
    {
        bool isInitialAppDomain = true;
        if (wh() == isInitialAppDomain)
        {
            IntPtr intPtr = Marshal.AllocHGlobal(128);
            __onexitbegin_app_domain = (delegate*<void>*)_encode_pointer(intPtr.ToPointer());
            __onexitend_app_domain = __onexitbegin_app_domain;
            __exit_list_size_app_domain = 32u;
        }

        return 1;
    }

    [DebuggerStepThrough]
    internal static ModuleHandle wj()
    {
        // Uses the module that defines b.ThisModule, so wk resolves tokens against that module's
        // metadata.
        return typeof(b.ThisModule).Module.ModuleHandle;
    }

    /// <summary>
    /// Treats the incoming pointer value as a 32-bit metadata method token, resolves it in the
    /// module from wj, and returns the runtime's native entry point for that method.
    /// </summary>
    [DebuggerStepThrough]
    internal static unsafe delegate*<void*> wk(delegate*<void*> methodToken)
    {
        ModuleHandle moduleHandle = wj();
        RuntimeMethodHandle runtimeMethodHandle = moduleHandle.ResolveMethodHandle((int)(nint)methodToken);
        IntPtr functionPointer = runtimeMethodHandle.GetFunctionPointer();
        return (delegate*<void*>)functionPointer.ToPointer();
    }

    /// <summary>
    /// Case-insensitive substring search over null-terminated byte strings. It returns a pointer to
    /// the first match in Haystack, or null for null inputs, an empty Haystack, or no match.
    /// </summary>
    internal static unsafe sbyte* stristr(sbyte* Haystack, sbyte* Needle)
    {
        if (Haystack != null && Needle != null)
        {
            sbyte* ptr = Haystack;
            sbyte* ptr2 = Needle;
            // Walks Needle to its terminator so that ptr2 minus Needle is its length in bytes.
            if (*Needle != 0)
            {
                do
                {
                    ptr2++;
                } while (*ptr2 != 0);
            }

            uint num = (uint)(ptr2 - Needle);
            if (*Haystack != 0)
            {
                // Tests a match at each start position. For example, with Haystack "abcDEF" and
                // Needle "cd" (length 2), "ab" and "bc" differ and "cD" matches, so the pointer at
                // 'c' is returned. An empty Needle gives a count of 0, which matches at once and
                // returns Haystack.
                while (_strnicmp(ptr, Needle, num) != 0)
                {
                    ptr++;
                    // The scan ends at the terminator, so a match must begin before the end of
                    // Haystack.
                    if (*ptr == 0)
                    {
                        return null;
                    }
                }

                return ptr;
            }

            return null;
        }

        return null;
    }

    /// <summary>
    /// Wide-character twin of stristr, with the same null and empty rules. The needle length is
    /// counted in characters, as _wcsnicmp expects.
    /// </summary>
    internal static unsafe char* stristrW(char* Haystack, char* Needle)
    {
        if (Haystack != null && Needle != null)
        {
            char* ptr = Haystack;
            char* ptr2 = Needle;
            if (*(short*)Needle != 0)
            {
                do
                {
                    ptr2++;
                } while (*(short*)ptr2 != 0);
            }

            uint num = (uint)(ptr2 - Needle);
            if (*(ushort*)Haystack != 0)
            {
                while (_wcsnicmp(ptr, Needle, num) != 0)
                {
                    ptr++;
                    if (*(ushort*)ptr == 0)
                    {
                        return null;
                    }
                }

                return ptr;
            }

            return null;
        }

        return null;
    }

    [return: MarshalAs(UnmanagedType.U2)]
    internal static char LowerCase([MarshalAs(UnmanagedType.U2)] char ch)
    {
        // Adding 65471 (65536 minus 65) and wrapping to 16 bits gives ch minus 65, so the test
        // passes only for 'A' through 'Z'. For 'C' (67) the result is 2, which is at most 25, so
        // 'c' is returned. For 'a' (97) the result is 32, so 'a' comes back unchanged, as does any
        // non-ASCII character.
        if ((ushort)((ushort)ch + 65471) <= 25)
        {
            return (char)(ch + 32);
        }

        return ch;
    }

    /// <summary>
    /// Appends a private copy of NewString to a null-terminated array of wide strings and returns
    /// the possibly moved array. A null NewString returns Array as given, and any failed allocation
    /// or copy returns null.
    /// </summary>
    internal static unsafe char** AddArrayString(char** Array, char* NewString)
    {
        if (NewString == null)
        {
            return Array;
        }

        if (Array == null)
        {
            // A new array needs 2 slots: the copied string and the null terminator.
            char** ptr = (char**)malloc((uint)(2 * sizeof(char*)));
            if (ptr == null)
            {
                return null;
            }

            char* value = _wcsdup(NewString);
            ptr[0] = value;
            if (value == null)
            {
                return null;
            }

            ptr[1] = null;
            return ptr;
        }

        // Counts the existing entries up to the null terminator. An array whose first slot is
        // already null counts as 0.
        int num = 0;
        if (Array[0] != null)
        {
            do
            {
                num++;
            } while (Array[num] != null);
        }

        // Grows the array to hold the existing entries, the new one and the terminator. With 3
        // entries it reallocates to 5 slots, puts the copy at index 3 and null at index 4.
        char** ptr2 = (char**)realloc(Array, (uint)((num + 2) * sizeof(char*)));
        if (ptr2 == null)
        {
            return null;
        }

        char* value2 = _wcsdup(NewString);
        ptr2[num] = value2;
        if (value2 == null)
        {
            return null;
        }

        ptr2[num + 1] = null;
        return ptr2;
    }

    /// <summary>
    /// Returns the logical cluster of the first fragment whose Lcn is not -1. It returns 0 for a
    /// null item, an empty list, or a list holding only -1 fragments, so 0 cannot be told apart
    /// from a real cluster 0.
    /// </summary>
    internal static unsafe ulong GetItemLcn(ItemStruct* Item)
    {
        if (Item == null)
        {
            return 0uL;
        }

        FragmentListStruct* ptr = ((ItemStruct*)Item)->FragmentList;
        if (ptr != null)
        {
            while (ptr->Lcn == -1)
            {
                ptr = ptr->next;
                if (ptr == null)
                {
                    return 0uL;
                }
            }

            return (ulong)ptr->Lcn;
        }

        return 0uL;
    }

    /// <summary>
    /// Follows smaller links to the leftmost node of the subtree. A null Top gives null.
    /// </summary>
    internal static unsafe ItemStruct* TreeSmallest(ItemStruct* Top)
    {
        if (Top == null)
        {
            return null;
        }

        ItemStruct* smaller;
        for (smaller = Top->smaller; smaller != null; smaller = Top->smaller)
        {
            Top = smaller;
        }

        return Top;
    }

    /// <summary>
    /// Follows greater links to the rightmost node of the subtree. A null Top gives null.
    /// </summary>
    internal static unsafe ItemStruct* TreeBiggest(ItemStruct* Top)
    {
        if (Top == null)
        {
            return null;
        }

        ItemStruct* greater;
        for (greater = Top->greater; greater != null; greater = Top->greater)
        {
            Top = greater;
        }

        return Top;
    }

    /// <summary>
    /// Direction 0 gives the same node as TreeSmallest, and any other value gives the same node as
    /// TreeBiggest. This matches TreeNextPrev, where 0 moves forward.
    /// </summary>
    internal static unsafe ItemStruct* TreeFirst(ItemStruct* Top, int Direction)
    {
        if (Direction == 0)
        {
            ItemStruct* ptr = Top;
            if (Top == null)
            {
                return null;
            }

            ItemStruct* smaller;
            for (smaller = Top->smaller; smaller != null; smaller = ptr->smaller)
            {
                ptr = smaller;
            }

            return ptr;
        }

        ItemStruct* ptr2 = Top;
        if (Top == null)
        {
            return null;
        }

        ItemStruct* greater;
        for (greater = Top->greater; greater != null; greater = ptr2->greater)
        {
            ptr2 = greater;
        }

        return ptr2;
    }

    /// <summary>
    /// Returns the in-order predecessor. When there is a smaller subtree, the predecessor is that
    /// subtree's rightmost node.
    /// </summary>
    internal static unsafe ItemStruct* TreePrev(ItemStruct* Here)
    {
        if (Here == null)
        {
            return null;
        }

        ItemStruct* smaller = Here->smaller;
        if (smaller == null)
        {
            ItemStruct* child;
            do
            {
                // With no smaller child, the walk climbs through the item's first pointer field
                // until it arrives from a greater side. That ancestor is the predecessor, and null
                // means Here was the smallest node.
                child = Here;
                Here = *(ItemStruct**)Here;
            } while (Here != null && Here->smaller == child);

            return Here;
        }

        Here = smaller;
        for (smaller = Here->greater; smaller != null; smaller = Here->greater)
        {
            Here = smaller;
        }

        return Here;
    }

    /// <summary>
    /// Returns the in-order successor, mirroring TreePrev: the leftmost node of the greater
    /// subtree, or else the first ancestor reached from a smaller side.
    /// </summary>
    internal static unsafe ItemStruct* TreeNext(ItemStruct* Here)
    {
        if (Here == null)
        {
            return null;
        }

        ItemStruct* greater = Here->greater;
        if (greater == null)
        {
            ItemStruct* child;
            do
            {
                child = Here;
                // The climb reads the item's first pointer field as the link upward. Reaching null
                // means Here was the largest node.
                Here = *(ItemStruct**)Here;
            } while (Here != null && Here->greater == child);

            return Here;
        }

        Here = greater;
        for (greater = Here->smaller; greater != null; greater = Here->smaller)
        {
            Here = greater;
        }

        return Here;
    }

    /// <summary>
    /// Non-zero Direction steps backward through TreePrev, and 0 steps forward through TreeNext.
    /// </summary>
    internal static unsafe ItemStruct* TreeNextPrev(ItemStruct* Here, int Direction)
    {
        if (Direction != 0)
        {
            return TreePrev(Here);
        }

        return TreeNext(Here);
    }

    /// <summary>
    /// Each fragment covers the virtual clusters from the previous fragment's NextVcn up to its own
    /// NextVcn, stored on disk from its Lcn. The method returns the Lcn of the fragment that
    /// contains the given logical cluster. It returns 0 for a null item, Lcn 0, or no containing
    /// fragment.
    /// </summary>
    internal static unsafe ulong FindFragmentBegin(ItemStruct* Item, ulong Lcn)
    {
        if (Item != null && Lcn != 0)
        {
            FragmentListStruct* ptr = ((ItemStruct*)Item)->FragmentList;
            ulong num = 0uL;
            if (ptr != null)
            {
                while (true)
                {
                    ulong num2 = (ulong)ptr->Lcn;
                    // An Lcn of -1 reads as ulong.MaxValue here. Such fragments are skipped, but
                    // num still advances past their virtual clusters.
                    if (num2 != ulong.MaxValue)
                    {
                        // One past the fragment's last logical cluster. For example, with
                        // fragments (Lcn 100, NextVcn 10), (Lcn -1, NextVcn 15) and (Lcn 500,
                        // NextVcn 20), a search for 503 checks [100,110), skips the -1 fragment,
                        // then finds 503 in [500,505) and returns 500.
                        ulong num3 = (ulong)ptr->NextVcn - num + num2;
                        if (Lcn >= num2 && Lcn < num3)
                        {
                            break;
                        }
                    }

                    num = (ulong)ptr->NextVcn;
                    ptr = ptr->next;
                    if (ptr == null)
                    {
                        return 0uL;
                    }
                }

                return (ulong)ptr->Lcn;
            }

            return 0uL;
        }

        return 0uL;
    }

    /// <summary>
    /// First tries a binary descent of the TopFragPlaceHolder tree keyed by each item's first Lcn,
    /// which finds only an item whose first fragment starts exactly at Lcn.
    /// </summary>
    internal static unsafe ItemStruct* FindItemAtLcn(DefragDataStruct* Data, ulong Lcn)
    {
        ItemStruct* ptr = ((DefragDataStruct*)Data)->TopFragPlaceHolder;
        ItemStruct* ptr2 = ptr;
        while (ptr2 != null)
        {
            ItemStruct* item = ptr2;
            ulong num = GetItemLcn(item);
            if (Lcn == num)
            {
                return ptr2;
            }

            // The descent is correct only if the tree is ordered by GetItemLcn.
            ptr2 = ((Lcn < num) ? ptr2->smaller : ptr2->greater);
        }

        // Otherwise scans every item in order and returns the first with a fragment containing
        // Lcn, which costs time proportional to the tree size. For Lcn 0 this scan never matches,
        // because FindFragmentBegin returns 0 for it.
        for (ItemStruct* item = TreeSmallest(ptr); item != null; item = TreeNext(item))
        {
            if (FindFragmentBegin(item, Lcn) != 0)
            {
                return item;
            }
        }

        return null;
    }

    /// <summary>
    /// Counts runs of physically contiguous on-disk fragments. Item must not be null because its
    /// list is read at once, and a list with no real fragments counts as 0.
    /// </summary>
    internal static unsafe int FragmentCount(ItemStruct* Item)
    {
        FragmentListStruct* ptr = ((ItemStruct*)Item)->FragmentList;
        int num = 0;
        ulong num2 = 0uL;
        ulong num3 = 0uL;
        if (ptr != null)
        {
            while (true)
            {
                ulong num4 = (ulong)ptr->Lcn;
                if (num4 != ulong.MaxValue)
                {
                    // num2 holds the cluster just after the previous real fragment, and a jump
                    // away from it starts a new run. For example, (Lcn 100, NextVcn 10) followed
                    // by (Lcn 110, NextVcn 20) is one run, while Lcn 300 in the second fragment
                    // would make two.
                    if (num2 != 0 && num4 != num2)
                    {
                        num++;
                    }

                    num2 = (ulong)ptr->NextVcn - num3 + num4;
                }

                num3 = (ulong)ptr->NextVcn;
                ptr = ptr->next;
                if (ptr == null)
                {
                    break;
                }
            }

            // The last run is never closed inside the loop, so it is counted here once at least
            // one real fragment has been seen.
            if (num2 != 0)
            {
                num++;
            }
        }

        return num;
    }

    /// <summary>
    /// Positions count only the clusters of real fragments, in file order. The method returns 1
    /// when a break between non-contiguous runs falls strictly inside the range that starts at
    /// Offset and spans Size clusters, and 0 otherwise.
    /// </summary>
    internal static unsafe int IsFragmented(ItemStruct* Item, ulong Offset, ulong Size)
    {
        FragmentListStruct* ptr = ((ItemStruct*)Item)->FragmentList;
        ulong fragmentBegin = 0uL;
        ulong fragmentEnd = 0uL;
        ulong nextLcn = 0uL;
        ulong lastVcn = 0uL;
        while (ptr != null)
        {
            ulong lcn = (ulong)ptr->Lcn;
            if (lcn != ulong.MaxValue)
            {
                // A jump in Lcn closes the run [fragmentBegin, fragmentEnd), and that run is
                // tested against the range before the next one begins.
                if (nextLcn != 0 && lcn != nextLcn)
                {
                    ulong end = Offset + Size;
                    // Runs come in increasing position order, so once a run starts at or after the
                    // range end, no later break can fall inside the range.
                    if (fragmentBegin >= end)
                    {
                        return 0;
                    }

                    // The run starts inside the range, so the break just before it splits the
                    // range.
                    if (fragmentBegin > Offset)
                    {
                        return 1;
                    }

                    ulong last = fragmentEnd - 1;
                    // The run ends inside the range before its last cluster. For example, with
                    // runs 0 to 9 and 10 to 19, Offset 5 and Size 10 give last 9, which lies in
                    // [5,14), so the result is 1. Offset 0 and Size 10 give last 9, which is not
                    // below 9, so checking continues.
                    if (last >= Offset && last < end - 1)
                    {
                        return 1;
                    }

                    fragmentBegin = fragmentEnd;
                }

                ulong length = (ulong)ptr->NextVcn - lastVcn;
                fragmentEnd += length;
                nextLcn = length + lcn;
            }

            lastVcn = (ulong)ptr->NextVcn;
            ptr = ptr->next;
        }

        // Applies the same tests to the final run, which the loop never closes. In the Offset 0,
        // Size 10 example the final run starts at 10, which is not below the range end of 10, so
        // the result is 0.
        ulong total = Offset + Size;
        if (fragmentBegin >= total)
        {
            return 0;
        }

        if (fragmentBegin <= Offset)
        {
            ulong lastCluster = fragmentEnd - 1;
            if (lastCluster < Offset || lastCluster >= total - 1)
            {
                return 0;
            }
        }

        return 1;
    }

    /// <summary>
    /// Three-way comparison for sorting items. A null Item1 gives -1, even when both are null, and
    /// the same pointer twice gives 0.
    /// </summary>
    internal static unsafe int CompareItems(ItemStruct* Item1, ItemStruct* Item2, int SortField)
    {
        if (Item1 == null)
        {
            return -1;
        }

        if (Item2 == null)
        {
            return 1;
        }

        if (Item1 == Item2)
        {
            return 0;
        }

        // SortField 0 orders by name, ignoring case. When both names are null the result is 0 at
        // once, without any tie-breakers.
        if (SortField == 0)
        {
            char* longName = ((ItemStruct*)Item1)->LongName;
            if (longName == null && ((ItemStruct*)Item2)->LongName == null)
            {
                return 0;
            }

            if (longName == null)
            {
                return -1;
            }

            char* longName2 = ((ItemStruct*)Item2)->LongName;
            if (longName2 == null)
            {
                return 1;
            }

            int num = _wcsicmp(longName, longName2);
            if (num != 0)
            {
                return num;
            }
        }
        else
        {
            // Fields 1, 3 and 4 order creation time, last write time and size ascending. Field 2
            // orders HardLink descending. Any other value goes straight to the tie-breakers below.
            switch (SortField)
            {
                case 1:
                {
                    ulong creationTime2 = ((ItemStruct*)Item1)->CreationTime;
                    ulong creationTime3 = ((ItemStruct*)Item2)->CreationTime;
                    if (creationTime2 < creationTime3)
                    {
                        return -1;
                    }

                    if (creationTime2 > creationTime3)
                    {
                        return 1;
                    }

                    break;
                }
                case 2:
                {
                    ulong num3 = ((ItemStruct*)Item1)->HardLink;
                    ulong num4 = ((ItemStruct*)Item2)->HardLink;
                    if (num3 > num4)
                    {
                        return -1;
                    }

                    if (num3 < num4)
                    {
                        return 1;
                    }

                    break;
                }
                case 3:
                {
                    ulong lastWriteTime2 = ((ItemStruct*)Item1)->LastWriteTime;
                    ulong lastWriteTime3 = ((ItemStruct*)Item2)->LastWriteTime;
                    if (lastWriteTime2 < lastWriteTime3)
                    {
                        return -1;
                    }

                    if (lastWriteTime2 > lastWriteTime3)
                    {
                        return 1;
                    }

                    break;
                }
                case 4:
                {
                    ulong size2 = ((ItemStruct*)Item1)->Size;
                    ulong size3 = ((ItemStruct*)Item2)->Size;
                    if (size2 < size3)
                    {
                        return -1;
                    }

                    if (size2 > size3)
                    {
                        return 1;
                    }

                    break;
                }
            }
        }

        // Ties fall through a fixed chain: name (only when both are non-null), creation time,
        // HardLink ascending, last write time, size and first Lcn. The result is 0 only when every
        // one of these is equal.
        char* longName3 = ((ItemStruct*)Item1)->LongName;
        if (longName3 != null)
        {
            char* longName4 = ((ItemStruct*)Item2)->LongName;
            if (longName4 != null)
            {
                int num5 = _wcsicmp(longName3, longName4);
                if (num5 != 0)
                {
                    return num5;
                }
            }
        }

        ulong creationTime4 = ((ItemStruct*)Item1)->CreationTime;
        ulong creationTime5 = ((ItemStruct*)Item2)->CreationTime;
        if (creationTime4 < creationTime5)
        {
            return -1;
        }

        if (creationTime4 > creationTime5)
        {
            return 1;
        }

        ulong num6 = ((ItemStruct*)Item1)->HardLink;
        ulong num7 = ((ItemStruct*)Item2)->HardLink;
        if (num6 < num7)
        {
            return -1;
        }

        if (num6 > num7)
        {
            return 1;
        }

        ulong lastWriteTime4 = ((ItemStruct*)Item1)->LastWriteTime;
        ulong lastWriteTime5 = ((ItemStruct*)Item2)->LastWriteTime;
        if (lastWriteTime4 < lastWriteTime5)
        {
            return -1;
        }

        if (lastWriteTime4 > lastWriteTime5)
        {
            return 1;
        }

        ulong size4 = ((ItemStruct*)Item1)->Size;
        ulong size5 = ((ItemStruct*)Item2)->Size;
        if (size4 < size5)
        {
            return -1;
        }

        if (size4 > size5)
        {
            return 1;
        }

        ulong num8 = GetItemLcn(Item1);
        ulong num9 = GetItemLcn(Item2);
        if (num8 < num9)
        {
            return -1;
        }

        if (num8 > num9)
        {
            return 1;
        }

        return 0;
    }

    /// <summary>
    /// No-op callbacks whose parameter lists match wl, wm, wn and wo, for when no progress
    /// reporting is wanted.
    /// </summary>
    internal static unsafe void DefaultShowMove(ItemStruct* Item, ulong Clusters, ulong FromLcn, ulong ToLcn,
        ulong FromVcn)
    {
    }

    internal static unsafe void DefaultShowAnalyze(DefragDataStruct* Data, ItemStruct* Item)
    {
    }

    internal static unsafe void DefaultDrawCluster(DefragDataStruct* Data, ulong ClusterStart, ulong ClusterEnd,
        int Color)
    {
    }

    internal static unsafe void DefaultShowStatus(DefragDataStruct* Data)
    {
    }

    /// <summary>
    /// Running is shared with the worker: 0 is set to 1 here, and any other value is left as it is.
    /// The method then polls every 100 ms until the value becomes 2.
    /// </summary>
    internal static unsafe void StopJkDefrag(int* Running, int TimeOut)
    {
        if (Running != null)
        {
            if (*Running == 0)
            {
                *Running = 1;
            }

            int num = 0;
            // A negative TimeOut returns without waiting. TimeOut 0 never advances num, so it
            // waits without limit for state 2. For TimeOut 250, num reaches 100, 200 and then 300,
            // which is greater than 250, so the wait lasts about three polls.
            if (TimeOut >= 0)
            {
                while (*Running != 2)
                {
                    Sleep(100u);
                    if (TimeOut > 0)
                    {
                        num += 100;
                    }

                    if (num > TimeOut)
                    {
                        break;
                    }
                }
            }
        }
    }

    /// <summary>
    /// Frees every stream node and its name. Fragment chains are freed only when CleanupFragments
    /// is exactly 1, and are otherwise left untouched. StreamList is set to null at the end, even
    /// when it was already empty.
    /// </summary>
    internal static unsafe void CleanupStreams(InodeDataStruct* InodeData, int CleanupFragments)
    {
        StreamStruct* ptr2 = ((InodeDataStruct*)InodeData)->StreamList;
        if (ptr2 != null)
        {
            do
            {
                char* name = ptr2->Name;
                if (name != null)
                {
                    free(name);
                }

                if (CleanupFragments == 1)
                {
                    FragmentListStruct* ptr = ptr2->FragmentList;
                    if (ptr != null)
                    {
                        do
                        {
                            FragmentListStruct* fragmentListStruct = ptr;
                            ptr = ptr->next;
                            free(fragmentListStruct);
                        } while (ptr != null);
                    }
                }

                StreamStruct* streamStruct = ptr2;
                // The next pointer is read from the node's first field before the node is freed,
                // because it cannot be read afterwards.
                ptr2 = *(StreamStruct**)ptr2;
                free(streamStruct);
            } while (ptr2 != null);
        }

        ((InodeDataStruct*)InodeData)->StreamList = null;
    }

    /// <summary>
    /// Checksum of an 11-byte short name, as used for FAT long-file-name entries: each step rotates
    /// the byte right by one bit and adds the next name byte, wrapping at 256. Exactly 11 bytes are
    /// read whatever they contain. For 'A' (65) then 'B' (66): 0 becomes 65, then 65 rotates to 160
    /// and adding 66 gives 226.
    /// </summary>
    internal static unsafe byte CalculateShortNameCheckSum(byte* Name)
    {
        short num = 11;
        byte b = 0;
        do
        {
            uint num2 = b;
            uint num3 = (num2 & 1) << 7;
            b = (byte)(*Name + (num3 + (num2 >> 1)));
            Name++;
            num = (short)(num - 1);
        } while (num != 0);

        return b;
    }

    /// <summary>
    /// Forwards each move report unchanged to DefragWrapper.Instance.ShowMove.
    /// </summary>
    internal static unsafe void wl(ItemStruct* Item, ulong Clusters, ulong FromLcn, ulong ToLcn, ulong FromVcn)
    {
        HDDObserver.Implementation.DF.DefragWrapper.Instance.ShowMove(Item, Clusters, FromLcn, ToLcn, FromVcn);
    }

    /// <summary>
    /// Item-level analysis reports go to ReadData together with the item.
    /// </summary>
    internal static unsafe void wm(DefragDataStruct* Data, ItemStruct* Item)
    {
        HDDObserver.Implementation.DF.DefragWrapper.Instance.ReadData(Data, Item);
    }

    /// <summary>
    /// Passes the cluster range and colour value straight to DrawCluster.
    /// </summary>
    internal static unsafe void wn(DefragDataStruct* Data, ulong ClusterStart, ulong ClusterEnd, int Color)
    {
        HDDObserver.Implementation.DF.DefragWrapper.Instance.DrawCluster(Data, ClusterStart, ClusterEnd, Color);
    }

    /// <summary>
    /// Status updates reuse ReadData with a null item, which sets them apart from the item reports
    /// sent by wm.
    /// </summary>
    internal static unsafe void wo(DefragDataStruct* Data)
    {
        HDDObserver.Implementation.DF.DefragWrapper.Instance.ReadData(Data, null);
    }
}
