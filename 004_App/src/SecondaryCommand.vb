''' <summary>
''' Command whose Run exports the secondary file through DesktopFileExporter, with a title and
''' description supplied by Decode.
''' </summary>
Public Class SecondaryCommand
    Inherits CommandBase

    Public Function GetTitle() As String
        Return Decode("", 5)
    End Function

    Public Sub Run()
        DesktopFileExporter.ExportSecondaryFile()
    End Sub

    Public Function GetDescription() As String
        Return Decode("", 16)
    End Function

End Class
