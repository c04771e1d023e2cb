Imports NorlaRia.Interfaces

' The tweak contract. The decompiled files implement it under the one name ITweak in nine member
' shapes; each shape is an interface here, and each file picks its shape with an Imports alias.
' Every shape is an IBooleanTweaker, the row type that the main window's catalog casts to.
Namespace Tweaks
    Public Interface ITweak
        Inherits IBooleanTweaker
    End Interface

    Public Interface INamedStatusTweak
        Inherits ITweak
        Function GetName() As String
        Function GetComment() As String
        Function GetStatus() As Boolean
        Sub SetStatus(value As Boolean)
    End Interface

    Public Interface ITitledTweak
        Inherits ITweak
        Shadows Function Title() As String
        Shadows Function Description() As String
        Function IsEnabled() As Boolean
        Sub SetEnabled(value As Boolean)
    End Interface

    Public Interface IKeyedTweak
        Inherits ITweak
        Function Key() As String
        Shadows Function Name() As String
        Function Status() As Boolean
        Sub Execute(value As Boolean)
    End Interface

    Public Interface IKeyPathTweak
        Inherits ITweak
        Function KeyPath() As String
        Function ValueName() As String
        Function IsEnabled() As Boolean
        Sub SetEnabled(value As Boolean)
    End Interface

    Public Interface IValuePairTweak
        Inherits ITweak
        Function ValueName() As String
        Function AltValueName() As String
        Function IsEnabled() As Boolean
        Sub SetEnabled(value As Boolean)
    End Interface

    ' Name and Description are IBooleanTweaker's own.
    Public Interface IPropertyTweak
        Inherits ITweak
        Property IsEnabled As Boolean
    End Interface

    Public Interface IStateTweak
        Inherits ITweak
        ReadOnly Property IsEnabled As Boolean
        WriteOnly Property ApplyState As Boolean
        ReadOnly Property Title As String
        Shadows ReadOnly Property Description As String
    End Interface

    Public Interface IAppliedTweak
        Inherits ITweak
        ReadOnly Property Title As String
        ReadOnly Property Details As String
        Function IsApplied() As Boolean
        Sub SetEnabled(value As Boolean)
    End Interface

    ' IConfigSource, the interval contract, in its three shapes; each is an IIntervalSelecter.
    Public Interface IConfigSource
        Inherits IIntervalSelecter
    End Interface

    Public Interface ILimitConfigSource
        Inherits IConfigSource
        Function GetName() As String
        Function GetComment() As String
        Function GetValue() As Integer
        Sub SetValue(value As Integer)
        Function GetMaximum() As Integer
        Function GetMinimum() As Integer
        Function GetDefault() As Integer
    End Interface

    Public Interface IKeyedConfigSource
        Inherits IConfigSource
        Function Key() As String
        Shadows Function Name() As String
        Function Status() As Integer
        Sub Execute(value As Integer)
        Function GetSmallChange() As Integer
        Function GetMax() As Integer
        Function GetMediumChange() As Integer
    End Interface

    Public Interface IStoredConfigSource
        Inherits IConfigSource
        ReadOnly Property RegistryPath As String
        ReadOnly Property DefaultValue As String
        Property StoredValue As Integer
        ReadOnly Property MaxItemCount As Integer
        ReadOnly Property DefaultItemCount As Integer
        ReadOnly Property MinItemCount As Integer
    End Interface
End Namespace

Public Interface IFlagSource
    Inherits IBooleanTweaker
    Function ValueName() As String
    Shadows Function Description() As String
    Function ReadEnabled() As Boolean
    Sub WriteEnabled(value As Boolean)
End Interface

' A program-list entry: IProgramsLauncherIcon, with its icon also returned by GetIcon.
Public Interface ComparableItem
    Inherits IProgramsLauncherIcon
    Function GetIcon() As Icon
End Interface

Public Interface TweakItem
    Inherits IBooleanTweaker
End Interface

Public Class TaskNameAttribute
    Inherits LongOperationAttribute
    Public Sub New(ByVal description As String)
        MyBase.New(description)
    End Sub
End Class

<AttributeUsage(AttributeTargets.Class)>
Public Class RegistrySettingAttribute
    Inherits Attribute
End Class
