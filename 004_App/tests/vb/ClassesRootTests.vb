' 004's HKEY_CLASSES_ROOT tweaks and the registry interval, through the 006 interfaces the main window casts to.
Public Class ClassesRootTests
    <Fact>
    Public Sub ClassesRootTogglesLeaveTheHiveInPlace()
        Registry.ClassesRoot.CreateSubKey("NorlaRia.Keep").SetValue("", "kept")
        For Each tweak As IBooleanTweaker In {New ClassesRootCleanup(), New ClassesRootToggle()}
            tweak.Value = True
            tweak.Value = False
        Next
        Assert.Equal("kept", Registry.ClassesRoot.OpenSubKey("NorlaRia.Keep").GetValue(""))
    End Sub

    <Fact>
    Public Sub EmptyVerbReadsBackTickedAfterItIsAdded()
        CType(New ClassesRootRegistrySetting(), IBooleanTweaker).Value = True
        Assert.True(CType(New ClassesRootRegistrySetting(), IBooleanTweaker).Value)
        CType(New ClassesRootRegistrySetting(), IBooleanTweaker).Value = False
        Assert.False(CType(New ClassesRootRegistrySetting(), IBooleanTweaker).Value)
    End Sub

    <Fact>
    Public Sub EmptyVerbUntickedLeavesNoVerbOnFoldersOrDirectories()
        CType(New ClassesRootRegistrySetting(), IBooleanTweaker).Value = True
        CType(New ClassesRootRegistrySetting(), IBooleanTweaker).Value = False
        Assert.Null(Registry.ClassesRoot.OpenSubKey("Folder\shell\Empty"))
        Assert.Null(Registry.ClassesRoot.OpenSubKey("Directory\shell\Empty"))
    End Sub

    <Fact>
    Public Sub RegistryIntervalStoresTheChosenValueAsText()
        Dim setting As IIntervalSelecter = New RegistryTimeoutSettings()
        setting.Value = 6000
        Assert.Equal("6000", Registry.CurrentUser.GetValue(""))
        Assert.Equal(6000, CType(New RegistryTimeoutSettings(), IIntervalSelecter).Value)
    End Sub
End Class
