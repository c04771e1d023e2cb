''' <summary>
''' Command whose Run calls DesktopFileExporter.ExportPrimaryFile; its title and description come
''' from Decode calls.
''' </summary>
Public Class TertiaryCommand
    Inherits CommandBase

    Public Function GetTitle() As String
        Return Decode("", 7)
    End Function

    Public Sub Run()
        DesktopFileExporter.ExportPrimaryFile()
    End Sub

    Public Function GetDescription() As String
        Return Decode("", 12)
    End Function

End Class
