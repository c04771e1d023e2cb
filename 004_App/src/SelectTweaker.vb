' Defines SelectTweaker as a TweakBase that implements ISelectTweaker, and nests five private
' TweakVariant subclasses, each describing one selectable level through constant return values.
' Every variant overrides the same eleven members: an eight-byte signature, eight Boolean
' capability and visibility flags, a display name and a description. No member holds state or
' depends on call order, and each call rebuilds the same constant answer. Going from the first
' variant to the last, more flags turn on, so the classes form a ladder from a choice with no
' flags set to a hidden one that is disabled by default.
Imports NorlaRia.Implementation.DF
Imports NorlaRia.Interfaces
Imports System.Management
Imports Microsoft.Win32

Partial Public Class SelectTweaker
    Inherits TweakBase
    Implements ISelectTweaker

    ''' <summary>
    ''' The only variant whose eight flags are all False, so it declares no rollback, restore or
    ''' administrator need, and it is neither read-only nor hidden.
    ''' </summary>
    Private Class NoneOption
        Inherits TweakVariant

        Protected Overrides Function GetSignature() As Byte()
            ' A new array is built on every call, so a caller that alters the returned bytes does
            ' not change what later calls return. These eight bytes are identical to
            ' StandardOption's.
            Return New Byte() {&H90, &H12, &H1, &H80, &H10, &H0, &H0, &H0}
        End Function

        Protected Overrides Function SupportsRollback() As Boolean
            Return False
        End Function

        Protected Overrides Function SupportsRestore() As Boolean
            Return False
        End Function

        Protected Overrides Function RequiresAdmin() As Boolean
            Return False
        End Function

        Protected Overrides Function IsExperimental() As Boolean
            Return False
        End Function

        Protected Overrides Function IsRecommended() As Boolean
            Return False
        End Function

        Protected Overrides Function IsHidden() As Boolean
            Return False
        End Function

        Protected Overrides Function IsDisabledByDefault() As Boolean
            Return False
        End Function

        Protected Overrides Function IsReadOnly() As Boolean
            Return False
        End Function

        Public Overrides Function GetDisplayName() As String
            Return "No optimization"
        End Function

        Public Overrides Function GetDescription() As String
            ' Returns Nothing rather than an empty string, as every variant here does, so code
            ' that reads a description must accept a null.
            Return Nothing
        End Function

    End Class

    ''' <summary>
    ''' Turns on rollback, restore and administrator need over NoneOption. It differs from
    ''' ReducedOption only in IsReadOnly and in the third signature byte.
    ''' </summary>
    Private Class StandardOption
        Inherits TweakVariant

        Protected Overrides Function GetSignature() As Byte()
            ' Byte for byte the same as NoneOption's signature. The flags and display name are
            ' what set the two variants apart.
            Return New Byte() {&H90, &H12, &H1, &H80, &H10, &H0, &H0, &H0}
        End Function

        Protected Overrides Function SupportsRollback() As Boolean
            Return True
        End Function

        Protected Overrides Function SupportsRestore() As Boolean
            Return True
        End Function

        Protected Overrides Function RequiresAdmin() As Boolean
            Return True
        End Function

        Protected Overrides Function IsExperimental() As Boolean
            Return False
        End Function

        Protected Overrides Function IsRecommended() As Boolean
            Return False
        End Function

        Protected Overrides Function IsHidden() As Boolean
            Return False
        End Function

        Protected Overrides Function IsDisabledByDefault() As Boolean
            Return False
        End Function

        Protected Overrides Function IsReadOnly() As Boolean
            Return False
        End Function

        Public Overrides Function GetDisplayName() As String
            Return "60% optimization"
        End Function

        Public Overrides Function GetDescription() As String
            Return Nothing
        End Function

    End Class

    ''' <summary>
    ''' Keeps StandardOption's flags and adds read-only, which stays True for every later variant.
    ''' </summary>
    Private Class ReducedOption
        Inherits TweakVariant

        Protected Overrides Function GetSignature() As Byte()
            ' Differs from StandardOption's signature only in the third byte, &H3 instead of &H1.
            Return New Byte() {&H90, &H12, &H3, &H80, &H10, &H0, &H0, &H0}
        End Function

        Protected Overrides Function SupportsRollback() As Boolean
            Return True
        End Function

        Protected Overrides Function SupportsRestore() As Boolean
            Return True
        End Function

        Protected Overrides Function RequiresAdmin() As Boolean
            Return True
        End Function

        Protected Overrides Function IsExperimental() As Boolean
            Return False
        End Function

        Protected Overrides Function IsRecommended() As Boolean
            Return False
        End Function

        Protected Overrides Function IsHidden() As Boolean
            Return False
        End Function

        Protected Overrides Function IsDisabledByDefault() As Boolean
            Return False
        End Function

        Protected Overrides Function IsReadOnly() As Boolean
            ' This is the first variant in the ladder to report read-only.
            Return True
        End Function

        Public Overrides Function GetDisplayName() As String
            Return "75% optimization"
        End Function

        Public Overrides Function GetDescription() As String
            Return Nothing
        End Function

    End Class

    ''' <summary>
    ''' Adds the experimental and recommended flags on top of ReducedOption's set, while it stays
    ''' visible and enabled by default.
    ''' </summary>
    Private Class ExtendedOption
        Inherits TweakVariant

        Protected Overrides Function GetSignature() As Byte()
            ' Differs from ReducedOption's signature in the second and third bytes. All five
            ' signatures share the first byte &H90 and the last five bytes.
            Return New Byte() {&H90, &H32, &H7, &H80, &H10, &H0, &H0, &H0}
        End Function

        Protected Overrides Function SupportsRollback() As Boolean
            Return True
        End Function

        Protected Overrides Function SupportsRestore() As Boolean
            Return True
        End Function

        Protected Overrides Function RequiresAdmin() As Boolean
            Return True
        End Function

        Protected Overrides Function IsExperimental() As Boolean
            Return True
        End Function

        Protected Overrides Function IsRecommended() As Boolean
            ' Extended and Full are the only variants that report both experimental and
            ' recommended as True.
            Return True
        End Function

        Protected Overrides Function IsHidden() As Boolean
            Return False
        End Function

        Protected Overrides Function IsDisabledByDefault() As Boolean
            Return False
        End Function

        Protected Overrides Function IsReadOnly() As Boolean
            Return True
        End Function

        Public Overrides Function GetDisplayName() As String
            Return "90% optimization"
        End Function

        Public Overrides Function GetDescription() As String
            Return Nothing
        End Function

    End Class

    ''' <summary>
    ''' The only variant with all eight flags True, because it alone also reports hidden and
    ''' disabled by default.
    ''' </summary>
    Private Class FullOption
        Inherits TweakVariant

        Protected Overrides Function GetSignature() As Byte()
            ' Differs from ExtendedOption's signature only in the second byte, &H3E instead of
            ' &H32.
            Return New Byte() {&H90, &H3E, &H7, &H80, &H10, &H0, &H0, &H0}
        End Function

        Protected Overrides Function SupportsRollback() As Boolean
            Return True
        End Function

        Protected Overrides Function SupportsRestore() As Boolean
            Return True
        End Function

        Protected Overrides Function RequiresAdmin() As Boolean
            Return True
        End Function

        Protected Overrides Function IsExperimental() As Boolean
            Return True
        End Function

        Protected Overrides Function IsRecommended() As Boolean
            Return True
        End Function

        Protected Overrides Function IsHidden() As Boolean
            Return True
        End Function

        Protected Overrides Function IsDisabledByDefault() As Boolean
            ' Together with IsHidden returning True, this makes Full the only variant that is both
            ' hidden and disabled by default.
            Return True
        End Function

        Protected Overrides Function IsReadOnly() As Boolean
            Return True
        End Function

        Public Overrides Function GetDisplayName() As String
            Return "100% (no) optimization"
        End Function

        Public Overrides Function GetDescription() As String
            ' Like the other four variants, it supplies a display name but no description text.
            Return Nothing
        End Function

    End Class

End Class
