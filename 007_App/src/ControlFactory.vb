''' <summary>
''' Builds the editing control for each kind of tweaker or launcher. The compiler picks the overload
''' from the argument's static type. Each overload creates a new control, passes the model through a
''' single property and returns it typed as a plain Control. CreateControls does the same for a
''' whole array of launchers and keeps the input order.
''' </summary>
Public Module ControlFactory

    Public Function CreateControl(ByVal p_setting As IBooleanTweaker) As Control
        Dim _checkBox As New SettingCheckBox()
        _checkBox.Setting = p_setting
        Return _checkBox
    End Function

    Public Function CreateControl(ByVal p_source As IFolderTweaker) As Control
        Dim _pathControl As New FolderPathControl()
        _pathControl.Model = p_source
        Return _pathControl
    End Function

    Public Function CreateControl(ByVal p_options As IIntervalSelecter) As Control
        Dim _panel As New LinkListPanel2()
        _panel.Source = p_options
        Return _panel
    End Function

    Public Function CreateControl(ByVal p_source As IProgramsLauncher) As Control
        Dim _link As New IconLinkLabel()
        _link.Source = p_source
        Return _link
    End Function

    Public Function CreateControls(ByVal p_sources As IProgramsLauncher()) As Control()
        ' The upper bound is Length - 1, so an empty input yields an empty array, while a Nothing
        ' input throws on Length.
        Dim _controls As Control() = New Control(p_sources.Length - 1) {}

        For i As Integer = 0 To p_sources.Length - 1
            ' The element type is IProgramsLauncher, so this always resolves to the IconLinkLabel
            ' overload.
            _controls(i) = CreateControl(p_sources(i))
        Next

        Return _controls
    End Function

End Module
