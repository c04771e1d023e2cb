' Builds the catalog of scan definitions. LoadItems fetches them, gives each one a reference to
' the whole set, and flags those whose name matches a process name from NorlaRiaBase. GetItems
' returns Nothing until LoadItems has run.
Namespace App.Scanning
Friend Class ItemCatalog
    Implements IItemCatalog

    Public Function GetTitle() As String Implements IItemCatalog.GetTitle
        Return ResourceText.CatalogTitle()
    End Function

    Public Function GetTooltip() As String Implements IItemCatalog.GetTooltip
        Return ResourceText.CatalogTooltip()
    End Function

    Private _definitions() As IFlagSource
    Public Function GetItems() As IFlagSource() Implements IItemCatalog.GetItems
        Return _definitions
    End Function

    Public Sub LoadItems()
        _definitions = ScanFileDefinitionTable.GetDefinitions()
        Dim curDef As ScanFileDefinition
        For Each curDef In _definitions
            ' The CType needs the returned array to be a ScanFileDefinition array at run time;
            ' otherwise it throws InvalidCastException.
            curDef.FileDefinitions = CType(_definitions, ScanFileDefinition())
        Next

        Dim names As List(Of String) = NorlaRiaBase.GetProcessNames()
        Dim name As String
        Dim def As ScanFileDefinition
        For Each name In names
            For Each def In _definitions

                If (name = def.Name.ToString()) Then
                    def.MarkAsFound = True
                    ' Exit For leaves only the inner loop, so each process name flags just the
                    ' first definition with a matching name.
                    Exit For
                End If

            Next

        Next
    End Sub

End Class
End Namespace
