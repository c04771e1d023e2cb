' Declares a creatable COM class by its class ID, so New NativeComClass() asks COM for the native
' object, which is then used through IComInvoke. The method bodies are empty because the runtime
' supplies the implementations and passes each call to the native object.
Imports System.Runtime.CompilerServices
Imports System.Runtime.InteropServices


''' <summary>
''' With ClassInterfaceType.None no class interface is generated, so the object is reached only
''' through the interfaces it implements, here IComInvoke.
''' </summary>
<ComImport(), Guid("F8383852-FCD3-11D1-A6B9-006097DF5BD4"), TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None)>
Public Class NativeComClass
    Implements IComInvoke

    ''' <summary>
    ''' PreserveSig matches the interface member, so the raw Integer result is returned unchanged.
    ''' </summary>
    <MethodImpl(MethodImplOptions.PreserveSig Or MethodImplOptions.InternalCall)>
    Public Overridable Function GetCount() As Integer Implements IComInvoke.GetCount
    End Function

    <MethodImpl(MethodImplOptions.InternalCall)>
    Public Overridable Sub SetRange(<[In]()> first As Integer, <[In]()> second As Integer) Implements IComInvoke.SetRange
    End Sub

    <MethodImpl(MethodImplOptions.InternalCall)>
    Public Overridable Sub Execute(<[In]()> index As Integer, <[In](), MarshalAs(UnmanagedType.LPWStr)> text As String, <[In]()> flag As Integer, <[In]()> reserved As IntPtr) Implements IComInvoke.Execute
    End Sub

    <MethodImpl(MethodImplOptions.InternalCall)>
    Public Overridable Sub SetAmounts(<[In](), MarshalAs(UnmanagedType.Currency)> completed As Decimal, <[In](), MarshalAs(UnmanagedType.Currency)> total As Decimal) Implements IComInvoke.SetAmounts
    End Sub

    <MethodImpl(MethodImplOptions.InternalCall)>
    Public Overridable Sub SetName(<[In](), MarshalAs(UnmanagedType.LPWStr)> name As String) Implements IComInvoke.SetName
    End Sub

    <MethodImpl(MethodImplOptions.InternalCall)>
    Public Overridable Sub Invoke(<[In]()> handle As Integer, <[In](), MarshalAs(UnmanagedType.IUnknown)> target As Object, <[In]()> options As EntryOptions, <[In]()> reserved As IntPtr) Implements IComInvoke.Invoke
    End Sub

    <MethodImpl(MethodImplOptions.InternalCall)>
    Public Overridable Sub Reset() Implements IComInvoke.Reset
    End Sub
End Class
