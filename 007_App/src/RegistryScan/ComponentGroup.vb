Namespace RegistryScan

    ''' <summary>
    ''' Fixed-title group of tweaks.
    ''' </summary>
    Friend Class ComponentGroup
        Implements ITweakGroup

        Private items() As ITweak

        Public Sub New(ByVal ParamArray components() As ITweak)
            items = components
        End Sub

        Public Function GetTitle() As String Implements ITweakGroup.GetTitle
            Return ScanStrings.ComponentGroupTitle()
        End Function

        Public Function GetDescription() As String Implements ITweakGroup.GetDescription
            ' No description, so callers must handle Nothing.
            Return Nothing
        End Function

        Public Function GetComponents() As ITweak() Implements ITweakGroup.GetComponents
            ' Returns the stored array itself, so changes a caller makes show up in the group.
            Return items
        End Function
    End Class
End Namespace
