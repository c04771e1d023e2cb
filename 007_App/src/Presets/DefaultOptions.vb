Namespace Presets
    Partial Class DefaultOptions
        Implements Contracts.OptionGroup

        ''' <summary>
        ''' Filled once by the constructor. Values hands out this same array.
        ''' </summary>
        Private _values As Contracts.IOption()

        Public ReadOnly Property Name As String Implements Contracts.OptionGroup.Name
            Get
                Return Controller.Strings.ShellExtensionTweakType
            End Get
        End Property
        Public ReadOnly Property Description As String Implements Contracts.OptionGroup.Description
            Get
                ' Always Nothing; no description is shown for this group.
                Return Nothing
            End Get
        End Property
        Public ReadOnly Property Values As Contracts.IOption() Implements Contracts.OptionGroup.Values
            Get
                Return _values
            End Get
        End Property
    End Class
End Namespace
