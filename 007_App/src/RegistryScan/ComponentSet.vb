Namespace RegistryScan

    ''' <summary>
    ''' Holds the given strings as passed. The title and description stay fixed whatever Data
    ''' contains.
    ''' </summary>
    Friend Class ComponentSet
        Implements IDisplayItem

        Public Data() As String
        Public Sub New(ByVal ParamArray Data() As String)
            Me.Data = Data
        End Sub

        Public Function GetTitle() As String Implements IDisplayItem.GetTitle
            Return ScanStrings.ComponentSetTitle()
        End Function

        Public Function GetDescription() As String Implements IDisplayItem.GetDescription
            Return ScanStrings.ComponentSetDescription()
        End Function
    End Class
End Namespace
