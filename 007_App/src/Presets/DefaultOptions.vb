' Exposes the three SettingOption entries built by the partial constructor as an ISelectTweaker
' with a fixed Name and no Description.
Namespace Presets
    Partial Class DefaultOptions
        Implements ISelectTweaker

        Private _values As IBooleanTweaker()

        Public ReadOnly Property Name As String Implements ISelectTweaker.Name
            Get
                Return Controller.Strings.ShellExtensionTweakType
            End Get
        End Property
        Public ReadOnly Property Description As String Implements ISelectTweaker.Description
            Get
                Return Nothing
            End Get
        End Property
        Public ReadOnly Property Values As IBooleanTweaker() Implements ISelectTweaker.Values
            Get
                ' Returns the array itself, so callers share it and can replace its elements.
                Return _values
            End Get
        End Property
    End Class
End Namespace
