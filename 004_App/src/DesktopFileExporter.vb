' Copies embedded resources, chosen by decoded file names, onto the user's desktop, with each
' public method naming one resource and sharing ExportFile.
Imports System.IO

Public Module DesktopFileExporter
    Public Sub ExportDefaultFile()
        ExportFile(Decode("", 9))
    End Sub

    Public Sub ExportSecondaryFile()
        ExportFile(Decode("", 1))
    End Sub

    Public Sub ExportPrimaryFile()
        ExportFile(Decode("", 8))
    End Sub

    Private Sub ExportFile(ByVal fileName As String)
        Dim desktop As String = FileIO.SpecialDirectories.Desktop
        Using resourceStream As Stream = ResourceStreamReader.GetResourceStream(fileName)
            ' FileMode.Create overwrites any existing file of the same name. The path comes from
            ' formatting a decoded template with the desktop folder and the file name.
            Using fileStream As New FileStream(String.Format(Decode("", 5), desktop, fileName), FileMode.Create)
                Dim length As Long = resourceStream.Length
                ' The buffer is sized from Length, so the resource stream must report its length;
                ' a zero-length stream gives an empty array with upper bound -1.
                Dim buffer(CInt(length - 1)) As Byte
                resourceStream.Read(buffer, 0, CInt(length))
                fileStream.Write(buffer, 0, CInt(length))
            End Using
        End Using
    End Sub
End Module
