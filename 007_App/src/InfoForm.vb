''' <summary>
''' Shows alert and display settings, coloring a link plus eight panels and buttons from Theme and
''' binding each of those controls to a setting object. Four StoredFlag values go to the buttons'
''' Setting and four RegistrySetting values go to the panels' Source. All eight setting objects live
''' in shared fields that their properties create lazily. Every InfoForm instance, and any other
''' code reading these properties, therefore works with the same objects.
''' </summary>
Public Class InfoForm

    Public Sub New()
        Me.InitializeComponent()
        Me.smartButton.LinkColor = Theme.LinkText
        ' One background and one foreground color are read once and applied to the same eight
        ' controls, so a newly themed control must be added to both runs.
        Dim panelBackColor As Color = Theme.FormBackground
        Me.additionalSettingsPanel.BackColor = panelBackColor
        Me.allowDiagnosticsWindowToAppearPanel.BackColor = panelBackColor
        Me.showToolbarsDetailsPanel.BackColor = panelBackColor
        Me.toolbarsListPanel.BackColor = panelBackColor
        Me.viewShowSystemTrayIconToolbarButton.BackColor = panelBackColor
        Me.runDiagnosticsOnLaunchToolbarButton.BackColor = panelBackColor
        Me.viewShowToolbarDetailsToolbarButton.BackColor = panelBackColor
        Me.viewShowSmallButtonsToolbarButton.BackColor = panelBackColor
        Dim panelForeColor As Color = Theme.ControlText
        Me.additionalSettingsPanel.ForeColor = panelForeColor
        Me.allowDiagnosticsWindowToAppearPanel.ForeColor = panelForeColor
        Me.showToolbarsDetailsPanel.ForeColor = panelForeColor
        Me.toolbarsListPanel.ForeColor = panelForeColor
        Me.viewShowSystemTrayIconToolbarButton.ForeColor = panelForeColor
        Me.runDiagnosticsOnLaunchToolbarButton.ForeColor = panelForeColor
        Me.viewShowToolbarDetailsToolbarButton.ForeColor = panelForeColor
        Me.viewShowSmallButtonsToolbarButton.ForeColor = panelForeColor
        ' Bindings pair by code, not by matching names: for example, UseFahrenheit drives
        ' viewShowSmallButtonsToolbarButton, and TemperatureAlertEnabled with
        ' TemperatureAlertLevel drive viewShowSystemTrayIconToolbarButton and
        ' additionalSettingsPanel.
        Me.toolbarsListPanel.Source = InfoForm.UpdateInterval
        Me.viewShowSmallButtonsToolbarButton.Setting = InfoForm.UseFahrenheit
        Me.viewShowToolbarDetailsToolbarButton.Setting = InfoForm.ReliabilityAlertEnabled
        Me.showToolbarsDetailsPanel.Source = InfoForm.ReliabilityAlertLevel
        Me.runDiagnosticsOnLaunchToolbarButton.Setting = InfoForm.PerformanceAlertEnabled
        Me.allowDiagnosticsWindowToAppearPanel.Source = InfoForm.PerformanceAlertLevel
        Me.viewShowSystemTrayIconToolbarButton.Setting = InfoForm.TemperatureAlertEnabled
        Me.additionalSettingsPanel.Source = InfoForm.TemperatureAlertLevel
    End Sub

    Private Sub smartButton_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs)
        MyBase.Close()
    End Sub

    ''' <summary>
    ''' Each shared property creates its object on first read and returns that same object
    ''' afterwards; the constructor's reads are what create them if nothing read them earlier.
    ''' </summary>
    Public Shared ReadOnly Property UseFahrenheit As StoredFlag
        Get
            If InfoForm._useFahrenheit Is Nothing Then
                ' Built from a key, the same key with a TT suffix, and a Boolean; this flag is the
                ' only one of the four created with False.
                InfoForm._useFahrenheit = New StoredFlag("AdvancedOptionsForm_SmallIconsItem", "AdvancedOptionsForm_SmallIconsItemTT", False)
            End If
            Return InfoForm._useFahrenheit
        End Get
    End Property

    Public Shared ReadOnly Property ReliabilityAlertEnabled As StoredFlag
        Get
            If InfoForm._reliabilityAlertEnabled Is Nothing Then
                InfoForm._reliabilityAlertEnabled = New StoredFlag("AdvancedOptionsForm_ToolbarDetailsItem", "AdvancedOptionsForm_ToolbarDetailsItemTT", True)
            End If
            Return InfoForm._reliabilityAlertEnabled
        End Get
    End Property

    Public Shared ReadOnly Property PerformanceAlertEnabled As StoredFlag
        Get
            If InfoForm._performanceAlertEnabled Is Nothing Then
                InfoForm._performanceAlertEnabled = New StoredFlag("AdvancedOptionsForm_TrayItem", "AdvancedOptionsForm_TrayItemTT", True)
            End If
            Return InfoForm._performanceAlertEnabled
        End Get
    End Property

    Public Shared ReadOnly Property TemperatureAlertEnabled As StoredFlag
        Get
            If InfoForm._temperatureAlertEnabled Is Nothing Then
                InfoForm._temperatureAlertEnabled = New StoredFlag("AdvancedOptionsForm_FancyWindowItem", "AdvancedOptionsForm_FancyWindowItemTT", True)
            End If
            Return InfoForm._temperatureAlertEnabled
        End Get
    End Property

    Public Shared ReadOnly Property UpdateInterval As RegistrySetting
        Get
            If InfoForm._updateInterval Is Nothing Then
                ' Takes three strings and four integers; this setting uses 30, 360, 30 and 30,
                ' while every level setting below ends with 0 and 10.
                InfoForm._updateInterval = New RegistrySetting("", "", "", 30, 360, 30, 30)
            End If
            Return InfoForm._updateInterval
        End Get
    End Property

    Public Shared ReadOnly Property ReliabilityAlertLevel As RegistrySetting
        Get
            If InfoForm._reliabilityAlertLevel Is Nothing Then
                ' Reliability and performance levels are built with identical arguments, so only
                ' the backing field each is cached in tells them apart.
                InfoForm._reliabilityAlertLevel = New RegistrySetting("", "", "", 50, 100, 0, 10)
            End If
            Return InfoForm._reliabilityAlertLevel
        End Get
    End Property

    Public Shared ReadOnly Property PerformanceAlertLevel As RegistrySetting
        Get
            If InfoForm._performanceAlertLevel Is Nothing Then
                InfoForm._performanceAlertLevel = New RegistrySetting("", "", "", 50, 100, 0, 10)
            End If
            Return InfoForm._performanceAlertLevel
        End Get
    End Property

    Public Shared ReadOnly Property TemperatureAlertLevel As RegistrySetting
        Get
            If InfoForm._temperatureAlertLevel Is Nothing Then
                ' Differs from the other two level settings only in its second integer, 200
                ' instead of 100.
                InfoForm._temperatureAlertLevel = New RegistrySetting("", "", "", 50, 200, 0, 10)
            End If
            Return InfoForm._temperatureAlertLevel
        End Get
    End Property

    ''' <summary>
    ''' These backing fields start as Nothing, are assigned only inside their property getters, and
    ''' are never cleared by this class, so once created each object is reused for every later read.
    ''' </summary>
    Private Shared _useFahrenheit As StoredFlag

    Private Shared _reliabilityAlertEnabled As StoredFlag

    Private Shared _performanceAlertEnabled As StoredFlag

    Private Shared _temperatureAlertEnabled As StoredFlag

    Private Shared _updateInterval As RegistrySetting

    Private Shared _reliabilityAlertLevel As RegistrySetting

    Private Shared _performanceAlertLevel As RegistrySetting

    Private Shared _temperatureAlertLevel As RegistrySetting
End Class
