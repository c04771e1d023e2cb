' Adapts one stored yes/no option to IBooleanTweaker. Value reads the key held in _Description and
' falls back to a default when d.Registry.ReadOption returns Nothing; writes store the Boolean as
' text. The shared ReadFlag overloads read a key directly and default to True.
Namespace Configuration
    Public Class SettingOption
        Implements IBooleanTweaker
        Sub New(ByVal regKey As String)
            _Description = regKey
        End Sub

        ''' <summary>
        ''' Through the constructor chain, the second argument lands in _Description and is the key
        ''' Value reads and writes, while the first becomes Name: New SettingOption(a, b, False)
        ''' shows a and stores under b.
        ''' </summary>
        Sub New(ByVal regKey As String, ByVal name As String, ByVal defaultValue As Boolean)
            Me.New(name, defaultValue)
            _Name = regKey
        End Sub
        Sub New(ByVal name As String, ByVal defaultValue As Boolean)
            Me.New(name)
            _DefaultValue = defaultValue
        End Sub

        Private _Name As String
        Private _Description As String
        Private _DefaultValue As Boolean = True

        Public ReadOnly Property Description As String Implements IBooleanTweaker.Description
            Get
                Return Nothing
            End Get
        End Property

        Public ReadOnly Property Name As String Implements IBooleanTweaker.Name
            Get
                Return _Name
            End Get
        End Property

        Public Property Value As Boolean Implements IBooleanTweaker.Value
            Get
                If d.Registry.ReadOption(_Description) Is Nothing Then
                    Return _DefaultValue
                End If
                Return d.Registry.ReadBooleanOption(_Description)
            End Get
            Set(ByVal value As Boolean)
                d.Registry.SaveOption(_Description, value.ToString())
            End Set
        End Property

        Public Shared Function ReadFlag(ByVal regKey As String, defaultValue As Boolean) As Boolean
            Return d.Registry.ReadBooleanOption(regKey, defaultValue)
        End Function

        Public Shared Function ReadFlag(ByVal regKey As String) As Boolean
            Return ReadFlag(regKey, True)
        End Function

    End Class


End Namespace
