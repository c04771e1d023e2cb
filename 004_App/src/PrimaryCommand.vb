''' <summary>
''' Command whose Run exports the default file through DesktopFileExporter; its title and
''' description come from Decode calls.
''' </summary>
Public Class PrimaryCommand
    Inherits CommandBase

    Public Function GetTitle() As String
        Return Decode("", 5)
    End Function

    Public Sub Run()
        DesktopFileExporter.ExportDefaultFile()
    End Sub

    Public Function GetDescription() As String
        Return Decode("", 4)
    End Function

End Class
