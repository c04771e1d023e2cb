' Represents one on/off option whose state is read and written under settingKey through
' __n6068f86ff5e6d3a3e100e95f. When nothing is stored for the key, it falls back to a per-instance
' default. The constructors chain down to the single-argument form, and each one adds a field. The
' Shared ReadFlag overloads apply the same lookup without needing an instance.
Namespace Scanner
    Public Class ScanItem
        Implements __n5feceb66ffc86f38d952786c.__nfb86766ad3ab1610e292674e

        ''' <summary>
        ''' Nothing unless the three- or four-argument constructor sets it.
        ''' </summary>
        Private name As String
        Private enabledByDefault As Boolean
        Private group As String
        Private settingKey As String

        ''' <summary>
        ''' An option created with only an id is enabled by default.
        ''' </summary>
        Public Sub New(ByVal id As String)
            enabledByDefault = True
            settingKey = id
        End Sub

        ''' <summary>
        ''' The first argument becomes the setting key, as in the other constructors, and the second the returned name.
        ''' </summary>
        Public Sub New(ByVal id As String, ByVal name As String, ByVal enabled As Boolean)
            MyClass.New(id, enabled)
            Me.name = name
        End Sub

        Public Sub New(ByVal id As String, ByVal enabled As Boolean)
            MyClass.New(id)
            enabledByDefault = enabled
        End Sub

        ''' <summary>
        ''' The description argument becomes the value that GetGroup returns.
        ''' </summary>
        Public Sub New(ByVal id As String, ByVal name As String, ByVal description As String, ByVal enabled As Boolean)
            MyClass.New(id, name, enabled)
            group = description
        End Sub

#Region "Vlastnosti"

        ''' <summary>
        ''' Vracia popis volby
        ''' </summary>
        Public Function GetGroup() As String Implements __n5feceb66ffc86f38d952786c.__nfb86766ad3ab1610e292674e._7
            Return group
        End Function

        ''' <summary>
        ''' Vracia unikatne id volby
        ''' </summary>
        Public Function GetName() As String Implements __n5feceb66ffc86f38d952786c.__nfb86766ad3ab1610e292674e._1
            Return name
        End Function

        ''' <summary>
        ''' Indikuje ci je volba povolena
        ''' </summary>
        Public Function IsEnabled() As Boolean Implements __n5feceb66ffc86f38d952786c.__nfb86766ad3ab1610e292674e._c
            ' Any stored value, even one written as False, takes precedence over enabledByDefault.
            ' Only a key that returns Nothing uses the default.
            If __n5feceb66ffc86f38d952786c.__n6068f86ff5e6d3a3e100e95f.__n6b86b273ff34fce19d6b804e(settingKey) Is Nothing Then
                Return enabledByDefault
            Else
                Return __n5feceb66ffc86f38d952786c.__n6068f86ff5e6d3a3e100e95f.__n5feceb66ffc86f38d952786c(settingKey)
            End If
        End Function

        ''' <summary>
        ''' Nastavuje ci je volba povolena
        ''' </summary>
        Public Sub SetEnabled(ByVal value As Boolean) Implements __n5feceb66ffc86f38d952786c.__nfb86766ad3ab1610e292674e._C
            ' The value is stored as Boolean.ToString, which is "True" or "False", and IsEnabled
            ' reads it back through the second accessor.
            __n5feceb66ffc86f38d952786c.__n6068f86ff5e6d3a3e100e95f.__n6b86b273ff34fce19d6b804e(settingKey, value.ToString)
        End Sub

#End Region

#Region "Static"
        Public Shared Function ReadFlag(ByVal izoid As String, ByVal inak As Boolean) As Boolean
            If __n5feceb66ffc86f38d952786c.__n6068f86ff5e6d3a3e100e95f.__n6b86b273ff34fce19d6b804e(izoid) Is Nothing Then
                Return inak
            Else
                Return __n5feceb66ffc86f38d952786c.__n6068f86ff5e6d3a3e100e95f.__n5feceb66ffc86f38d952786c(izoid)
            End If
        End Function
        ''' <summary>
        ''' Defaults to True, which matches the single-argument constructor.
        ''' </summary>
        Public Shared Function ReadFlag(ByVal izoid As String) As Boolean
            Return ReadFlag(izoid, True)
        End Function
#End Region

    End Class
End Namespace
