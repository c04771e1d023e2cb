''' <summary>
''' A Boolean setting stored in SettingsStore under a key and exposed through IBooleanTweaker. While
''' the store has no option for the key, reads return a default. That default is True unless a
''' constructor supplies another. Otherwise reads return the stored value. Writes store the
''' Boolean's string form. The constructors chain so that each adds one field on top of the key.
''' Name returns the enable text and Description the invoke text, which are also returned by
''' GetSectionName and GetGroupName.
''' </summary>
Public Class StoredFlag
    Implements IBooleanTweaker

    Private _invokeText As String
    Private _enableText As String

    Private ReadOnly _enableKey As String
    ''' <summary>
    ''' Fallback returned while the key has no stored option; it stays True when a constructor
    ''' without isSetEnabled is used.
    ''' </summary>
    Private _isSetEnabled As Boolean = True

    Public Sub New(ByVal enableKey As String)
        Me._enableKey = enableKey
    End Sub

    Public Sub New(ByVal enableText As String, ByVal enableKey As String, ByVal isSetEnabled As Boolean)
        ' Chains through the (key, isSetEnabled) overload, which in turn stores the key.
        Me.New(enableKey, isSetEnabled)
        Me._enableText = enableText
    End Sub

    Public Sub New(ByVal enableKey As String, ByVal isSetEnabled As Boolean)
        Me.New(enableKey)
        Me._isSetEnabled = isSetEnabled
    End Sub

    Public Sub New(ByVal enableText As String, ByVal enableKey As String, ByVal invokeText As String, ByVal isSetEnabled As Boolean)
        Me.New(enableText, enableKey, isSetEnabled)
        Me._invokeText = invokeText
    End Sub

    Public Function GetGroupName() As String
        Return _invokeText
    End Function

    Public Function GetSectionName() As String
        Return _enableText
    End Function

    Public Function GetEnabled() As Boolean
        ' Example: with no stored option and isSetEnabled False, this returns False; after
        ' SetEnabled has written the key, the stored value is read through IsEnabled instead.
        If SettingsStore.FindOption(_enableKey) Is Nothing Then
            Return _isSetEnabled
        Else
            Return SettingsStore.IsEnabled(_enableKey)
        End If
    End Function

    Public Sub SetEnabled(ByVal enable As Boolean)
        ' Boolean.ToString writes "True" or "False".
        SettingsStore.SetEnabled(_enableKey, enable.ToString())
    End Sub

    Public ReadOnly Property Name() As String Implements IBooleanTweaker.Name
        Get
            Return _enableText
        End Get
    End Property

    Public ReadOnly Property Description() As String Implements IBooleanTweaker.Description
        Get
            Return _invokeText
        End Get
    End Property

    Public Property Value() As Boolean Implements IBooleanTweaker.Value
        Get
            ' Both accessors delegate, so each read and write goes straight to the store and
            ' nothing is cached.
            Return GetEnabled()
        End Get
        Set(ByVal value As Boolean)
            SetEnabled(value)
        End Set
    End Property

    ''' <summary>
    ''' Same lookup as GetEnabled, for callers that have only a key and no instance.
    ''' </summary>
    Public Shared Function ReadStoredFlag(ByVal key As String, ByVal defaultValue As Boolean) As Boolean
        If SettingsStore.FindOption(key) Is Nothing Then
            Return defaultValue
        Else
            Return SettingsStore.IsEnabled(key)
        End If
    End Function

    Public Shared Function ReadStoredFlag(ByVal key As String) As Boolean
        ' A default of True matches the instance default of _isSetEnabled.
        Return ReadStoredFlag(key, True)
    End Function

End Class
