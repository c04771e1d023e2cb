' Binds buffer-size controls on a settings panel to values held by a RegistryValueStore. The
' constructor builds the controls, loads each stored value that is zero or more into its numeric
' control, and registers the panel with CallbackRegistry. Two NotifyingSetting page options are
' shared by the tweak group and the handler array, and each presets the IP and HTML regular sizes
' when it changes. SaveSettings, also reached through ISaveable.Save, writes the controls back and
' truncates their decimals.
Partial Public Class SettingsPanel
    Implements ISaveable

#Region " Private members "

    Private m_ipPageRadio As NotifyingSetting
    Private m_htmlRegPageRadio As NotifyingSetting

    Private m_buffersPages As NotifyingSetting()

    ''' <summary>
    ''' Created in the constructor before any value is read, and used by both the loading code and
    ''' SaveSettings.
    ''' </summary>
    Private m_buffer As RegistryValueStore

#End Region

#Region " Constructors "

    ''' <summary>
    ''' Basic constructor.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'do the base controls initialization 
        InitializeComponent()

        m_buffer = New RegistryValueStore

        MyBase.SetIcon(ResourceLoader.b(Decode("", 7)))

        Dim labelColor As Color = Theme.y
        m_ftpLabel.ForeColor = labelColor
        m_timeLabel.ForeColor = labelColor
        m_addrLabel.ForeColor = labelColor
        labelColor = Theme.ad
        m_ftpLabel.BackColor = labelColor
        m_timeLabel.BackColor = labelColor
        m_addrLabel.BackColor = labelColor

        ' initialize pages
        m_ipPageRadio = New NotifyingSetting("ip", Nothing, False)
        m_htmlRegPageRadio = New NotifyingSetting("htmlreg", Nothing, False)
        ' This array lets DoSelectPage walk both options, and it holds the same instances that are
        ' passed to the tweak group below.
        m_buffersPages = New NotifyingSetting() {m_ipPageRadio, m_htmlRegPageRadio}

        AddHandler m_ipPageRadio.Changed, AddressOf IpPageRadio_Changed
        AddHandler m_htmlRegPageRadio.Changed, AddressOf HtmlRegPageRadio_Changed

        m_tweaksGroupBox.SetGroup(New ItemGroup(New IBooleanTweaker() {m_ipPageRadio, m_htmlRegPageRadio}))

        m_resetCheck.Setting = New ResetOption()
        m_featureFlagCheck.Setting = New FeatureFlagSettings()
        m_startupCheck.Setting = New StartupManager()
        m_localMachineCheck.Setting = New LocalMachineSettings()
        m_policyCheck.Setting = New PolicyRegistryToggle()
        m_registryStartupCheck.Setting = New RegistryStartupToggle()

        Dim toolTipHandler As New ToolTip()
        toolTipHandler.SetToolTip(m_HZSmartCheck, "Specifies, whether TPT buffering is to be used")
        toolTipHandler.SetToolTip(m_addrLabel, "IP buffering")
        toolTipHandler.SetToolTip(m_timeLabel, "HTML regular buffering")

        'set proper values to the tweak controls
        If Not m_buffer.GetSecondaryValue() < 0 Then
            m_ipTable.Value = CType(m_buffer.GetSecondaryValue(), Decimal)
        End If
        If Not m_buffer.GetPrimaryValue() < 0 Then
            m_htmlRegTable.Value = CType(m_buffer.GetPrimaryValue(), Decimal)
        End If
        If Not m_buffer.GetTertiaryValue() < 0 Then
            m_htmlTagTable.Value = CType(m_buffer.GetTertiaryValue(), Decimal)
        End If
        ' The stored value is loaded whatever the state of m_HZSmartCheck, but SaveSettings writes
        ' it back only while that box is checked.
        If Not m_buffer.GetStoredValue() < 0 Then
            m_HZSmart.Value = CType(m_buffer.GetStoredValue(), Decimal)
        End If

        CallbackRegistry.Register(Me)
    End Sub

#End Region 'Constructors

#Region " Event handlers "
    ''' <summary>
    ''' Disables every option in m_buffersPages except the given one; nothing here re-enables an
    ''' option, so after a selection the others stay disabled.
    ''' </summary>
    Private Sub DoSelectPage(ByVal page As NotifyingSetting)
        For Each radiobutton As NotifyingSetting In m_buffersPages
            If Not radiobutton Is page Then
                radiobutton.SetEnabled(False)
            End If
        Next
    End Sub

    Private Sub IpPageRadio_Changed(ByVal sender As Object, ByVal e As EventArgs)
        DoSelectPage(m_ipPageRadio)
        ' Choosing the IP page sets the IP table to 576 and the HTML regular table to 64,
        ' overwriting any loaded values.
        m_ipTable.Value = New Decimal(576)
        m_htmlRegTable.Value = New Decimal(64)
    End Sub

    Private Sub HtmlRegPageRadio_Changed(ByVal sender As Object, ByVal e As EventArgs)
        DoSelectPage(m_htmlRegPageRadio)
        m_ipTable.Value = New Decimal(1500)
        m_htmlRegTable.Value = New Decimal(32)
    End Sub
#End Region 'Event handlers

#Region " Methods "
    ''' <summary>
    ''' Saves settings
    ''' </summary>
    Public Sub SaveSettings()
        ' Fix truncates toward zero before CInt, so 576.9 is stored as 576 rather than rounded to
        ' 577.
        m_buffer.SetSecondaryValue(CInt(Fix(m_ipTable.Value)))
        m_buffer.SetPrimaryValue(CInt(Fix(m_htmlRegTable.Value)))
        m_buffer.SetTertiaryValue(CInt(Fix(m_htmlTagTable.Value)))
        If m_HZSmartCheck.Checked Then
            m_buffer.SetStoredValue(CInt(Fix(m_HZSmart.Value)))
        End If
    End Sub

    Private Sub ExecuteCommand() Implements ISaveable.Save
        SaveSettings()
    End Sub

    Private Sub CheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' Keeps the HZSmart value editable only while buffering is checked, the same condition
        ' SaveSettings uses.
        m_HZSmart.Enabled = m_HZSmartCheck.Checked
    End Sub

#End Region 'Methods
End Class
