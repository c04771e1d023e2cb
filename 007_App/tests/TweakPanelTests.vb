Imports Microsoft.Win32

Public Class TweakPanelTests

    Private Shared Function AllControls(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) New Control() {c}.Concat(AllControls(c)))
    End Function

    <Fact>
    Public Sub PanelCheckBoxWritesItsRegistryFlagAndReadsItBack()
        Using panel As New ChoicePanel2()
            Dim box = AllControls(panel).OfType(Of SettingCheckBox)().First(Function(b) TypeOf b.Setting Is ActiveSetting)
            For Each wanted In {Not box.Checked, box.Checked}
                box.Checked = wanted
                ' The key name is hidden (blank): the 0/1 flag is a value of the local-machine hive, named after the setting's class.
                Assert.Equal(If(wanted, 1, 0), CInt(Registry.LocalMachine.GetValue("ActiveSetting")))
                Assert.Equal(wanted, New ActiveSetting().Value)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub TuningSizeReadsBackWhicheverHiveAFlagUsedLast()
        Using panel As New SettingsPanel()
            CType(panel.Controls.Find("m_ipTable", True)(0), NumericUpDown).Value = 1234
            Dim optionRead = New TrayHandler().Value
            panel.SaveSettings()
        End Using
        Using panel As New SettingsPanel()
            Assert.Equal(1234D, CType(panel.Controls.Find("m_ipTable", True)(0), NumericUpDown).Value)
        End Using
    End Sub

End Class
