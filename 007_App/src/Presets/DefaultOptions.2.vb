' Fills _values with three SettingOption entries: the first string becomes Name, the second is the
' stored key, and the Boolean is used while nothing is stored.
Namespace Presets
    Partial Class DefaultOptions
        Public Sub New()
            _values = New IBooleanTweaker() _
                           {New Configuration.SettingOption(Controller.Strings.SettingsDefaultValue, Controller.Strings.ToRecommend, False),
                           New Configuration.SettingOption(Controller.Strings.Security, Controller.Strings.LeaveSecurity, True),
                           New Configuration.SettingOption(Controller.Strings.SimpleFolders, Controller.Strings.ToReturn, False)}

        End Sub
    End Class
End Namespace
