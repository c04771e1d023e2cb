' Exposes an on/off flag as a SettingBase whose state is read and written in SettingsStore under
' ScanFlagKey. The key is assigned in the constructor, before Enabled can be used.
Imports NorlaRia.Base

Namespace RegistryScan
Public Class ScanFlagSetting
    Inherits SettingBase

    Public Overrides ReadOnly Property Name() As String
        Get
            Return ScanStrings.ScanFlagName()
        End Get
    End Property

    Public Overrides ReadOnly Property Description() As String
        Get
            Return Nothing
        End Get
    End Property

    Public Overrides Property Enabled() As Boolean
        Get
            Return SettingsStore.IsEnabled(m_ConstRegVal)
        End Get
        Set(ByVal Value As Boolean)
            ' The value is stored as its text form, "True" or "False".
            SettingsStore.SetEnabled(m_ConstRegVal, Value.ToString)
        End Set
    End Property

    Public Sub New()
        m_ConstRegVal = ScanStrings.ScanFlagKey()
    End Sub
End Class
End Namespace
