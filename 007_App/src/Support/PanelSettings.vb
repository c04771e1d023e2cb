' Tweak and option panels: the settings and actions that the panels create. Their key and value names are hidden
' in the original files, so they stay String.Empty here, but for the on/off flags and the buffer sizes, which are named after
' their class or member so that each keeps its own value; the flags work on the registry helper of their siblings (RegistryAccessBase).
Imports Microsoft.Win32

''' <summary>
''' The four buffer sizes of the tuning panel (SettingsPanel): DWORD values under a key of the current user's hive, -1 when
''' unset, each under its member's name. Not under the shared RegistryAccessBase.RootKey, which each flag points at its own hive.
''' </summary>
Public Class RegistryValueStore

    Private Function ReadValue(ByVal name As String) As Integer
        Using key As RegistryKey = Registry.CurrentUser.OpenSubKey(String.Empty)
            Return If(key Is Nothing, -1, CInt(If(key.GetValue(name), -1)))
        End Using
    End Function

    Private Sub WriteValue(ByVal name As String, ByVal value As Integer)
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(String.Empty)
            key.SetValue(name, value, RegistryValueKind.DWord)
        End Using
    End Sub

    Public Function GetPrimaryValue() As Integer
        Return ReadValue("PrimaryValue")
    End Function
    Public Function GetSecondaryValue() As Integer
        Return ReadValue("SecondaryValue")
    End Function
    Public Function GetTertiaryValue() As Integer
        Return ReadValue("TertiaryValue")
    End Function
    Public Function GetStoredValue() As Integer
        Return ReadValue("StoredValue")
    End Function
    Public Sub SetPrimaryValue(ByVal value As Integer)
        WriteValue("PrimaryValue", value)
    End Sub
    Public Sub SetSecondaryValue(ByVal value As Integer)
        WriteValue("SecondaryValue", value)
    End Sub
    Public Sub SetTertiaryValue(ByVal value As Integer)
        WriteValue("TertiaryValue", value)
    End Sub
    Public Sub SetStoredValue(ByVal value As Integer)
        WriteValue("StoredValue", value)
    End Sub
End Class

''' <summary>
''' An on/off tweak: a 0/1 value in the local-machine hive, as LocalMachineSettings and its siblings keep theirs; each tweak's
''' value is named after its class.
''' </summary>
Public Class MachineFlag
    Inherits RegistryAccessBase
    Implements IBooleanTweaker
    Protected Hive As RegistryKey = Registry.LocalMachine

    Public ReadOnly Property Name() As String Implements IBooleanTweaker.Name
        Get
            Return String.Empty
        End Get
    End Property

    Public ReadOnly Property Description() As String Implements IBooleanTweaker.Description
        Get
            Return String.Empty
        End Get
    End Property

    Public Property Value() As Boolean Implements IBooleanTweaker.Value
        Get
            RootKey = Hive
            Return Store.ReadFlag(False, String.Empty, Me.GetType().Name)
        End Get
        Set(ByVal value As Boolean)
            RootKey = Hive
            Store.WriteFlag(True, String.Empty, Me.GetType().Name, value)
        End Set
    End Property
End Class

''' <summary>An on/off option of the program itself: a 0/1 value in the current user's hive.</summary>
Public Class UserFlag : Inherits MachineFlag
    Public Sub New()
        Hive = Registry.CurrentUser
    End Sub
End Class

''' <summary>A choice of numbers shown as links (LinkListPanel2), kept like RegistrySetting; its range is not in the files, so 0 or 1.</summary>
Public Class HiddenInterval : Inherits RegistrySetting
    Public Sub New(ByVal key As String)
        MyBase.New(key, String.Empty, String.Empty, 0, 1, 0, 1)
    End Sub
End Class

''' <summary>A folder chosen in a FolderPathControl: a string value in the current user's hive.</summary>
Public Class ItemHandler
    Inherits RegistryAccessBase
    Implements IFolderTweaker

    Public ReadOnly Property Name() As String Implements IFolderTweaker.Name
        Get
            Return String.Empty
        End Get
    End Property

    Public ReadOnly Property Description() As String Implements IFolderTweaker.Description
        Get
            Return String.Empty
        End Get
    End Property

    Public Property Value() As String Implements IFolderTweaker.Value
        Get
            Using key As RegistryKey = Registry.CurrentUser.OpenSubKey(String.Empty)
                Return If(key Is Nothing, String.Empty, CStr(key.GetValue(String.Empty, String.Empty)))
            End Using
        End Get
        Set(ByVal value As String)
            Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(String.Empty)
                key.SetValue(String.Empty, value)
            End Using
        End Set
    End Property
End Class

''' <summary>A link that opens its target (a web address, a file or a program) in the shell.</summary>
Public Class TextLinkAction
    Implements IProgramsLauncher
    Private ReadOnly _target As String

    Public Sub New(Optional ByVal target As String = "")
        _target = target
    End Sub

    Public ReadOnly Property Name() As String Implements IProgramsLauncher.Name
        Get
            Return String.Empty
        End Get
    End Property

    Public ReadOnly Property Description() As String Implements IProgramsLauncher.Description
        Get
            Return _target
        End Get
    End Property

    Public Sub Launch() Implements IProgramsLauncher.Launch
        Process.Start(_target)
    End Sub
End Class

' On/off tweaks of the tweak panels (ChoicePanel, ChoicePanel2, ChoicePanelWithLabel, FourOptionPanel, FourChoicePanel, SettingsPanel).
Public Class SelectionHandler : Inherits MachineFlag : End Class
Public Class ChoiceListener : Inherits MachineFlag : End Class
Public Class ChoiceObserver : Inherits MachineFlag : End Class
Public Class ChoiceValidator : Inherits MachineFlag : End Class
Public Class ActiveSetting : Inherits MachineFlag : End Class
Public Class IdleSetting : Inherits MachineFlag : End Class
Public Class CpuFrequencySetting : Inherits MachineFlag : End Class
Public Class CpuVoltageSetting : Inherits MachineFlag : End Class
Public Class ActiveStateSetting : Inherits MachineFlag : End Class
Public Class InactiveStateSetting : Inherits MachineFlag : End Class
Public Class SuspendStateSetting : Inherits MachineFlag : End Class
Public Class WakeUpStateSetting : Inherits MachineFlag : End Class
Public Class v8 : Inherits MachineFlag : End Class
Public Class o1 : Inherits MachineFlag : End Class
Public Class cv : Inherits MachineFlag : End Class
Public Class rt : Inherits MachineFlag : End Class
Public Class vt : Inherits MachineFlag : End Class
Public Class zk : Inherits MachineFlag : End Class
Public Class bl : Inherits MachineFlag : End Class
Public Class ResetOption : Inherits MachineFlag : End Class

' Options of the program (OptionsPanel, OptionsPanel2, OptionsPanel3, OptionsPanel4).
Public Class AutoStartHandler : Inherits UserFlag : End Class
Public Class StartupHandler : Inherits UserFlag : End Class
Public Class TrayHandler : Inherits UserFlag : End Class
Public Class SoundHandler : Inherits UserFlag : End Class
Public Class ThemeHandler : Inherits UserFlag : End Class
Public Class ColorHandler : Inherits UserFlag : End Class
Public Class ThresholdBinding : Inherits UserFlag : End Class
Public Class ScaleBinding : Inherits UserFlag : End Class
Public Class ButtonHandler : Inherits UserFlag : End Class
Public Class ButtonHandler2 : Inherits UserFlag : End Class
Public Class CheckHandlerAction : Inherits UserFlag : End Class
Public Class PanelLinkAction : Inherits HiddenInterval
    Public Sub New()
        MyBase.New("PanelLinkAction")
    End Sub
End Class
Public Class PanelLinkAction2 : Inherits HiddenInterval
    Public Sub New()
        MyBase.New("PanelLinkAction2")
    End Sub
End Class
Public Class PanelLinkAction3 : Inherits HiddenInterval
    Public Sub New()
        MyBase.New("PanelLinkAction3")
    End Sub
End Class

' Link groups (CategoryLinkPanel) of OptionsControl, DescriptionPanel and SourcePickerPanel: their items are not in the files.
Friend Class DefaultStyle : Inherits ItemGroup : End Class
Friend Class TextHandlerAction : Inherits ItemGroup : End Class
Friend Class DefaultPathProvider : Inherits ItemGroup : End Class

' Links that open a hidden target (ChoicePanelWithLabel, ChoicePanel2, FourOptionPanel, LinkListPanel).
Public Class ChoiceLabelHandler : Inherits TextLinkAction : End Class
Public Class CpuActivitySource : Inherits TextLinkAction : End Class
Public Class ActivityPartitionsSource : Inherits TextLinkAction : End Class
Public Class ShowUrlAction : Inherits TextLinkAction : End Class
Public Class ShowHelpAction : Inherits TextLinkAction : End Class
Public Class ShowLicenseAction : Inherits TextLinkAction : End Class
Public Class ShowCreditsAction : Inherits TextLinkAction : End Class
Public Class ShowReadmeAction : Inherits TextLinkAction : End Class
Public Class ShowChangelogAction : Inherits TextLinkAction : End Class
Public Class ShowSupportAction : Inherits TextLinkAction : End Class
Public Class ShowDonateAction : Inherits TextLinkAction : End Class
Public Class ShowForumAction : Inherits TextLinkAction : End Class
Public Class ShowContactAction : Inherits TextLinkAction : End Class
Public Class ShowHomepageAction : Inherits TextLinkAction : End Class

''' <summary>Opens the program's help: the target of the help link (ShowHelpAction), which is hidden.</summary>
Public Module HelpLauncher
    Public Sub Open()
        Call New ShowHelpAction().Launch()
    End Sub
End Module
