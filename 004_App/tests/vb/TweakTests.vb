' One test per kind of 004 tweak, through the 006 interfaces the main window casts to. They use
' Mono's registry (~/.mono/registry) on Linux.
Public Class TweakTests
    <Fact>
    Public Sub UserFlagToggleWritesItsDword()
        Dim tweak As IBooleanTweaker = New ExplorerRegistryWriter()
        tweak.Value = True
        Assert.True(tweak.Value)
        tweak.Value = False
        Assert.False(tweak.Value)
        Assert.Equal(0, Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\BackgroundAccessApplications").GetValue(""))
    End Sub

    <Fact>
    Public Sub MachineToggleStoresItsValueInverted()
        Dim tweak As IBooleanTweaker = New LocalMachineRegisterToggle()
        tweak.Value = True
        Assert.Equal(0, Registry.LocalMachine.GetValue(""))
        Assert.True(tweak.Value)
        tweak.Value = False
        Assert.False(tweak.Value)
    End Sub

    <Fact>
    Public Sub MachineFlagToggleWritesTheMachineHiveItReads()
        Dim tweak As IBooleanTweaker = New MachineFlagToggle3()
        tweak.Value = True
        Assert.Equal(1, Registry.LocalMachine.GetValue(""))
        tweak.Value = False
        Assert.Equal(0, Registry.LocalMachine.GetValue(""))
    End Sub

    <Fact>
    Public Sub BinaryToggleSetsAndRemovesItsEnabledValue()
        Dim tweak As IBooleanTweaker = New BinaryRegistryWriter()
        Dim key As String = "Software\Microsoft\Windows\CurrentVersion\AdvertisingInfo"
        tweak.Value = True
        Assert.Equal(New Byte() {25, 0, 0, 0}, Registry.CurrentUser.OpenSubKey(key).GetValue("Enabled"))
        tweak.Value = False
        Assert.Null(Registry.CurrentUser.OpenSubKey(key).GetValue("Enabled"))
    End Sub

    <Fact>
    Public Sub ClassesToggleRegistersItsVerbInTheMachineClasses()
        Dim tweak As IBooleanTweaker = New ClassesRegistryWriter()
        tweak.Value = True
        Assert.Equal("connect", Registry.LocalMachine.OpenSubKey("Software\Classes\Microsoft.PPIProjection.Connection\shell").GetValue(""))
        Assert.True(tweak.Value)
        tweak.Value = False
        Assert.False(tweak.Value)
    End Sub

    <Fact>
    Public Sub IntervalSettingReadsAMissingSensitivityAsZeroAndStoresItAsText()
        Dim setting As IIntervalSelecter = New CurrentUserSettings()
        Registry.CurrentUser.CreateSubKey("Control Panel\Mouse").DeleteValue("MouseSensitivity", False)
        Assert.Equal(0, setting.Value)
        setting.Value = 4000
        Assert.Equal("4000", Registry.CurrentUser.OpenSubKey("Control Panel\Mouse").GetValue("MouseSensitivity"))
        Assert.Equal(4000, setting.Value)
        Assert.Equal({2000, 20000, 2000}, {setting.MinVal, setting.MaxVal, setting.Step})
    End Sub

    <Fact>
    Public Sub ChoiceWritesItsVisualEffectsMask()
        Dim choices As IBooleanTweaker() = CType(New SelectTweaker(), ISelectTweaker).Values
        choices(3).Value = True
        Assert.Equal(New Byte() {&H90, &H32, &H7, &H80, &H10, 0, 0, 0}, Registry.CurrentUser.OpenSubKey("Control Panel\Desktop").GetValue("UserPreferencesMask"))
        Assert.Equal({False, False, False, True, False}, choices.Select(Function(c) c.Value).ToArray())
    End Sub

    <Fact>
    Public Sub DesktopExporterFailsWithoutItsHiddenResource()
        Dim launcher As IProgramsLauncher = New PrimaryCommand()
        Assert.ThrowsAny(Of Exception)(Sub() launcher.Launch())
    End Sub

    <Fact>
    Public Sub LauncherListsKeepOnlyProgramsThatExist()
        Assert.Empty(ToolEntry.GetOptionalEntries())
        Assert.Equal("RunRegistryBackup", CType(New RegistryBackupTask("backup", ""), IProgramsLauncher).Name)
    End Sub
End Class
