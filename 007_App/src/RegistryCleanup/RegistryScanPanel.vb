' Serves the registry scan and hands its base class, through overrides, the controls and names the
' shared scan logic needs. These are the radar view, the clear-all and start-scan links, the
' check-box list, an operation name and a one-element array of id key names. GetScanInParalel asks
' for a parallel scan. Before the base scan starts, the registry setting key is reloaded in
' SettingsCache.
Namespace RegistryCleanup
    Partial Public Class RegistryScanPanel

        Private m_CheckBoxes As List(Of CheckBoxItem(Of ScanEntry))

        Public Sub New()
            InitializeComponent()
            lnkSettings.LinkColor = NorlaRia.Base.CONSTS.LINK_COLOR
            AddHandler lnkSettings.LinkClicked, AddressOf lnkSettings_LinkClicked
            AddHandler Me.HandleCreated, AddressOf RegistryScanPanel_HandleCreated
            MyBase.IcoBoxImage = NorlaRia.Base.Bitmaps.BitmapManager.GetIcon(ResourceStrings.GetRegistryIconName())
        End Sub

        Protected Overrides Function GetCheckBoxes() As List(Of CheckBoxItem(Of ScanEntry))
            Return m_CheckBoxes
        End Function

        Protected Overrides Function GetOperationName() As String
            Return ResourceStrings.GetRegistryOperationName()
        End Function

        Protected Overrides Function GetRadar() As RadarView
            Return radar
        End Function

        Protected Overrides Function GetClearAllLink() As LinkLabel
            Return lnkClearAll
        End Function

        Protected Overrides Function GetStartScan() As LinkLabel
            Return lnkStartScan
        End Function

        Protected Overrides Function GetIdRegKeys() As String()
            ' New String(0) {} creates a one-element array, because the number given is the upper
            ' index, not the length.
            Dim keys As String() = New String(0) {}
            keys(0) = ResourceStrings.GetRegistryIdKey()
            Return keys
        End Function

        Protected Overrides Sub StartScan()
            ' The reload comes first, so the base scan sees the current stored value for this key.
            SettingsCache.Reload(ResourceStrings.GetRegistrySettingKey())
            MyBase.StartScan()
        End Sub

        Protected Overrides Function GetScanInParalel() As Boolean
            Return True
        End Function
    End Class
End Namespace
