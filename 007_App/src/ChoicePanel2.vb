Public Class ChoicePanel2

    Public Sub New()
        InitializeComponent()

        Me._cbActive.Setting = New ActiveSetting()
        Me._cbIdle.Setting = New IdleSetting()
        Me._cbCPUFrequency.Setting = New CpuFrequencySetting()
        Me._cbCPUVoltage.Setting = New CpuVoltageSetting()
        Me._lActivitySetup.LinkAction = New CpuActivitySource()

        Me.SetIcon(ResourceLoader.GetIcon(Decode("", 19)))
    End Sub

End Class
