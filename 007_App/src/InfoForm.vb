Public Class InfoForm

    Public Sub New()
        Me.InitializeComponent()
        Me.smartButton.LinkColor = Theme.LinkText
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
        Me.toolbarsListPanel.Source = InfoForm.PrimaryScheme
        Me.viewShowSmallButtonsToolbarButton.Setting = InfoForm.TitleFont
        Me.viewShowToolbarDetailsToolbarButton.Setting = InfoForm.BodyFont
        Me.showToolbarsDetailsPanel.Source = InfoForm.AccentScheme
        Me.runDiagnosticsOnLaunchToolbarButton.Setting = InfoForm.LabelFont
        Me.allowDiagnosticsWindowToAppearPanel.Source = InfoForm.DangerScheme
        Me.viewShowSystemTrayIconToolbarButton.Setting = InfoForm.CaptionFont
        Me.additionalSettingsPanel.Source = InfoForm.NeutralScheme
    End Sub

    Private Sub smartButton_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs)
        MyBase.Close()
    End Sub

    Public Shared ReadOnly Property TitleFont As StoredFlag
        Get
            If InfoForm._titleFont Is Nothing Then
                InfoForm._titleFont = New StoredFlag("AdvancedOptionsForm_SmallIconsItem", "AdvancedOptionsForm_SmallIconsItemTT", False)
            End If
            Return InfoForm._titleFont
        End Get
    End Property

    Public Shared ReadOnly Property BodyFont As StoredFlag
        Get
            If InfoForm._bodyFont Is Nothing Then
                InfoForm._bodyFont = New StoredFlag("AdvancedOptionsForm_ToolbarDetailsItem", "AdvancedOptionsForm_ToolbarDetailsItemTT", True)
            End If
            Return InfoForm._bodyFont
        End Get
    End Property

    Public Shared ReadOnly Property LabelFont As StoredFlag
        Get
            If InfoForm._labelFont Is Nothing Then
                InfoForm._labelFont = New StoredFlag("AdvancedOptionsForm_TrayItem", "AdvancedOptionsForm_TrayItemTT", True)
            End If
            Return InfoForm._labelFont
        End Get
    End Property

    Public Shared ReadOnly Property CaptionFont As StoredFlag
        Get
            If InfoForm._captionFont Is Nothing Then
                InfoForm._captionFont = New StoredFlag("AdvancedOptionsForm_FancyWindowItem", "AdvancedOptionsForm_FancyWindowItemTT", True)
            End If
            Return InfoForm._captionFont
        End Get
    End Property

    Public Shared ReadOnly Property PrimaryScheme As RegistrySetting
        Get
            If InfoForm._primaryScheme Is Nothing Then
                InfoForm._primaryScheme = New RegistrySetting("", "", "", 30, 360, 30, 30)
            End If
            Return InfoForm._primaryScheme
        End Get
    End Property

    Public Shared ReadOnly Property AccentScheme As RegistrySetting
        Get
            If InfoForm._accentScheme Is Nothing Then
                InfoForm._accentScheme = New RegistrySetting("", "", "", 50, 100, 0, 10)
            End If
            Return InfoForm._accentScheme
        End Get
    End Property

    Public Shared ReadOnly Property DangerScheme As RegistrySetting
        Get
            If InfoForm._dangerScheme Is Nothing Then
                InfoForm._dangerScheme = New RegistrySetting("", "", "", 50, 100, 0, 10)
            End If
            Return InfoForm._dangerScheme
        End Get
    End Property

    Public Shared ReadOnly Property NeutralScheme As RegistrySetting
        Get
            If InfoForm._neutralScheme Is Nothing Then
                InfoForm._neutralScheme = New RegistrySetting("", "", "", 50, 200, 0, 10)
            End If
            Return InfoForm._neutralScheme
        End Get
    End Property

    Private Shared _titleFont As StoredFlag

    Private Shared _bodyFont As StoredFlag

    Private Shared _labelFont As StoredFlag

    Private Shared _captionFont As StoredFlag

    Private Shared _primaryScheme As RegistrySetting

    Private Shared _accentScheme As RegistrySetting

    Private Shared _dangerScheme As RegistrySetting

    Private Shared _neutralScheme As RegistrySetting
End Class
