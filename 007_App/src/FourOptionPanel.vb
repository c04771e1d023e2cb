Public Class FourOptionPanel

    Public Sub New()
        InitializeComponent()

        Me._cbActiveState.Setting = New ActiveStateSetting()
        Me._cbInactiveState.Setting = New InactiveStateSetting()
        Me._cbSuspendState.Setting = New SuspendStateSetting()
        Me._cbWakeUpState.Setting = New WakeUpStateSetting()
        Me._lActivityPartitions.LinkAction = New ActivityPartitionsSource()

        Me.SetIcon(ResourceLoader.GetIcon(Decode("", 0)))
    End Sub

End Class
