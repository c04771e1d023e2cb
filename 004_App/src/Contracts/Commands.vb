Imports Microsoft.Win32
Imports NorlaRia.Interfaces

' The launcher base. Its commands name their members in two forms (Title/Description properties or
' GetTitle/GetDescription functions, and Run), so they are reached late-bound.
Public MustInherit Class CommandBase
    Implements IProgramsLauncher

    Private Function Text(ByVal propertyName As String) As String
        If Me.GetType().GetProperty(propertyName) IsNot Nothing Then
            Return CallByName(Me, propertyName, CallType.Get)
        End If
        Return CallByName(Me, "Get" & propertyName, CallType.Method)
    End Function

    Private ReadOnly Property LauncherName As String Implements IProgramsLauncher.Name
        Get
            Return Text("Title")
        End Get
    End Property

    Private ReadOnly Property LauncherDescription As String Implements IProgramsLauncher.Description
        Get
            Return Text("Description")
        End Get
    End Property

    Private Sub Launch() Implements IProgramsLauncher.Launch
        CObj(Me).Run()
    End Sub
End Class

' The base of a multi-choice tweak: its choices are its Values.
Public MustInherit Class TweakBase
    Private ReadOnly m_values As IBooleanTweaker()

    Protected Sub New(ByVal ParamArray values As TweakVariant())
        m_values = values
    End Sub

    Public ReadOnly Property Values As IBooleanTweaker()
        Get
            Return m_values
        End Get
    End Property
End Class

' One choice: a visual-effects mask in the UserPreferencesMask format. It is selected when the
' stored mask equals its own, and selecting it writes the mask.
Public MustInherit Class TweakVariant
    Implements IBooleanTweaker

    Private Const MaskKey As String = "Control Panel\Desktop"
    Private Const MaskValue As String = "UserPreferencesMask"

    Protected MustOverride Function GetSignature() As Byte()
    Protected MustOverride Function SupportsRollback() As Boolean
    Protected MustOverride Function SupportsRestore() As Boolean
    Protected MustOverride Function RequiresAdmin() As Boolean
    Protected MustOverride Function IsExperimental() As Boolean
    Protected MustOverride Function IsRecommended() As Boolean
    Protected MustOverride Function IsHidden() As Boolean
    Protected MustOverride Function IsDisabledByDefault() As Boolean
    Protected MustOverride Function IsReadOnly() As Boolean
    Public MustOverride Function GetDisplayName() As String
    Public MustOverride Function GetDescription() As String

    Private ReadOnly Property VariantName As String Implements IBooleanTweaker.Name
        Get
            Return GetDisplayName()
        End Get
    End Property

    Private ReadOnly Property VariantDescription As String Implements IBooleanTweaker.Description
        Get
            Return GetDescription()
        End Get
    End Property

    Private Property Selected As Boolean Implements IBooleanTweaker.Value
        Get
            Dim mask As Byte() = TryCast(RegistryHelper2.ReadValue(Registry.CurrentUser, MaskKey, MaskValue, Nothing), Byte())
            Return mask IsNot Nothing AndAlso mask.SequenceEqual(GetSignature())
        End Get
        Set(ByVal value As Boolean)
            If value Then
                RegistryHelper2.WriteValue(Registry.CurrentUser, MaskKey, MaskValue, GetSignature(), RegistryValueKind.Binary)
            End If
        End Set
    End Property
End Class
