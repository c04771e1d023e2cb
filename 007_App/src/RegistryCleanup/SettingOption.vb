' Wraps one boolean setting held in SettingsManager as a scan item, with an optional title and
' description. Value falls back to defaultValue while nothing is stored under the name, and a set
' writes the boolean's text form.
Imports NorlaRia.Base

Namespace RegistryCleanup
    Public Class SettingOption
        Implements IScanItem

        Private defaultValue As Boolean
        Private _description As String
        Private _title As String
        Private settingName As String

        Public Sub New(ByVal settingName As String)
            defaultValue = True
            Me.settingName = settingName
        End Sub

        ''' <summary>
        ''' Argument order is title, then settingName. The chain ends in New(settingName), which
        ''' sets the default to True before the two-argument overload overwrites it.
        ''' </summary>
        Public Sub New(ByVal title As String, ByVal settingName As String, ByVal defaultValue As Boolean)
            Me.New(settingName, defaultValue)
            _title = title
        End Sub

        Public Sub New(ByVal settingName As String, ByVal defaultValue As Boolean)
            Me.New(settingName)
            Me.defaultValue = defaultValue
        End Sub

        Public Sub New(ByVal title As String, ByVal settingName As String, ByVal description As String, ByVal defaultValue As Boolean)
            Me.New(title, settingName, defaultValue)
            _description = description
        End Sub

        Public ReadOnly Property Description() As String Implements IScanItem.Description
            Get
                Return _description
            End Get
        End Property

        Public ReadOnly Property Title() As String Implements IScanItem.Title
            Get
                Return _title
            End Get
        End Property

        Public Property Value() As Boolean Implements IScanItem.Value
            Get
                ' Once anything is stored, it is read back with GetBoolean, so a stored False
                ' overrides a True default.
                If SettingsManager.GetValue(settingName) Is Nothing Then
                    Return defaultValue
                End If
                Return SettingsManager.GetBoolean(settingName)
            End Get
            Set(ByVal value As Boolean)
                SettingsManager.Write(settingName, value.ToString())
            End Set
        End Property
    End Class
End Namespace
