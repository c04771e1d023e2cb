' Declares a COM interface derived from IUnknown and identified by its GUID, so managed code can
' call the native object through it. NativeComClass implements it.
Imports System.Runtime.CompilerServices
Imports System.Runtime.InteropServices


<ComImport(), ComConversionLoss(), InterfaceType(ComInterfaceType.InterfaceIsIUnknown), Guid("EBBC7C04-315E-11D2-B62F-006097DF5BD4")>
Public Interface IComInvoke
    ''' <summary>
    ''' COM calls go through vtable slots in declaration order, so these members must keep this
    ''' order.
    ''' </summary>
    <MethodImpl(MethodImplOptions.InternalCall)>
    Sub Invoke(<[In]()> handle As Integer, <[In](), MarshalAs(UnmanagedType.IUnknown)> target As Object, <[In]()> options As EntryOptions, <[In]()> reserved As IntPtr)

    <MethodImpl(MethodImplOptions.InternalCall)>
    Sub Reset()

    <MethodImpl(MethodImplOptions.InternalCall)>
    Sub SetName(<[In](), MarshalAs(UnmanagedType.LPWStr)> name As String)

    <MethodImpl(MethodImplOptions.InternalCall)>
    Sub SetRange(<[In]()> first As Integer, <[In]()> second As Integer)

    ''' <summary>
    ''' PreserveSig returns the native result as the Integer. The other members throw when the
    ''' HRESULT signals failure.
    ''' </summary>
    <MethodImpl(MethodImplOptions.PreserveSig Or MethodImplOptions.InternalCall)>
    Function GetCount() As Integer

    ''' <summary>
    ''' Currency marshalling scales each Decimal by 10,000 into 64 bits, so digits past four decimal
    ''' places are lost.
    ''' </summary>
    <MethodImpl(MethodImplOptions.InternalCall)>
    Sub SetAmounts(<[In](), MarshalAs(UnmanagedType.Currency)> completed As Decimal, <[In](), MarshalAs(UnmanagedType.Currency)> total As Decimal)

    <MethodImpl(MethodImplOptions.InternalCall)>
    Sub Execute(<[In]()> index As Integer, <[In](), MarshalAs(UnmanagedType.LPWStr)> text As String, <[In]()> flag As Integer, <[In]()> reserved As IntPtr)
End Interface
