' Wraps one boolean setting that is stored as text under a key through Messages. Value returns the
' constructor's default while Messages.NR gives Nothing for the key, otherwise it reads through
' Messages.Wt, and it writes through Boolean.ToString.
Namespace Forms
Public Class BooleanOption
    Inherits OptionBase

#Region "Konstruktor"
    Public Sub New(ByVal uniqueValueName As String)
        valueKey = uniqueValueName
    End Sub

    ''' <summary>
    ''' Chains through the two-argument constructor, which chains to the key-only one, so the key is
    ''' set first, then the default, then the name.
    ''' </summary>
    Public Sub New(ByVal name As String, ByVal uniqueValueName As String, ByVal valueDefaultValue As Boolean)
        Me.New(uniqueValueName, valueDefaultValue)

        optionName = name
    End Sub

    Public Sub New(ByVal uniqueValueName As String, ByVal valueDefaultValue As Boolean)
        Me.New(uniqueValueName)

        defaultValue = valueDefaultValue
    End Sub
#End Region

#Region "Static"
    Public Shared Function ReadBool(ByVal key As String) As Boolean
        ' Uses True as the default, the same value the defaultValue field starts with.
        Return ReadBool(key, True)
    End Function

    Public Shared Function ReadBool(ByVal key As String, ByVal defaultValue As Boolean) As Boolean
        Return Messages.Wt(key, defaultValue)
    End Function
#End Region

#Region "Accessor"
    Public Overrides ReadOnly Property Description As String
        Get
            Return Nothing
        End Get
    End Property

    Public Overrides ReadOnly Property Name As String
        Get
            Return optionName
        End Get
    End Property

    Public Overrides Property Value As Boolean
        Get
            ' Only when an entry exists for the key is Messages.Wt consulted.
            If Messages.NR(valueKey) Is Nothing Then
                Return defaultValue
            End If

            Return Messages.Wt(valueKey)
        End Get

        Set(ByVal value As Boolean)
            Messages.WO(valueKey, value.ToString)
        End Set
    End Property
#End Region

#Region "Fields"
    ''' <summary>
    ''' Stays True unless a constructor taking a default replaces it. optionName stays Nothing when
    ''' the name-less constructors are used.
    ''' </summary>
    Private defaultValue As Boolean = True
    Private ReadOnly optionName As String, valueKey As String
#End Region

End Class
End Namespace
