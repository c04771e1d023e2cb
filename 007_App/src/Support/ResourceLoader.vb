Imports System.IO
Imports System.Reflection

''' <summary>
''' Images and icons by name, read from the embedded resources of the registered assemblies
''' (this one first). A hidden (blank) name gives the blank placeholder; a name that no assembly holds gives Nothing.
''' </summary>
Public Module ResourceLoader

    Private ReadOnly _sources As New List(Of KeyValuePair(Of Assembly, String)) From {New KeyValuePair(Of Assembly, String)(GetType(ResourceLoader).Assembly, "")}

    ''' <summary>Registers an assembly whose resources are named with one of the given prefixes.</summary>
    Public Sub a(ByVal asm As Assembly, ByVal prefix As String, ByVal otherPrefix As String)
        _sources.Add(New KeyValuePair(Of Assembly, String)(asm, prefix))
        _sources.Add(New KeyValuePair(Of Assembly, String)(asm, otherPrefix))
    End Sub

    Private Function Open(ByVal name As String, Optional ByVal blank As String = "Blank.png") As Stream
        If String.IsNullOrEmpty(name) Then name = blank
        For Each source In _sources
            Dim s As Stream = source.Key.GetManifestResourceStream(source.Value & name)
            If s IsNot Nothing Then Return s
        Next
        Return Nothing
    End Function

    Public Function GetImage(ByVal name As String) As Image
        Dim s As Stream = Open(name)
        If s Is Nothing Then Return Nothing
        Using s
            Return New Bitmap(Image.FromStream(s))
        End Using
    End Function

    Public Function GetImage(ByVal name As String, ByVal size As Size) As Image
        Dim img As Image = GetImage(name)
        If img Is Nothing Then Return Nothing
        Return New Bitmap(img, size)
    End Function

    Public Function GetIcon(ByVal name As String) As Icon
        Dim s As Stream = Open(name, "Blank.ico")
        If s Is Nothing Then Return Nothing
        Using s
            Return New Icon(s)
        End Using
    End Function

    Public Function a(ByVal name As String) As Image
        Return GetImage(name)
    End Function

    Public Function b(ByVal name As String) As Icon
        Return GetIcon(name)
    End Function

    Public Function LoadIcon(ByVal name As String) As Icon
        Return GetIcon(name)
    End Function

    Public Function LoadImage(ByVal name As String) As Image
        Return GetImage(name)
    End Function

    Public Function GetBitmap(ByVal name As String) As Bitmap
        Return CType(GetImage(name), Bitmap)
    End Function

    ' The fixed images of the panels' header and caption buttons.
    Public Function GetDoubleArrowUp() As Image
        Return GetImage("DoubleArrowUp")
    End Function

    Public Function GetDoubleArrowDown() As Image
        Return GetImage("DoubleArrowDown")
    End Function

    Public Function b() As Image
        Return GetImage("CloseHot")
    End Function

    Public Function c() As Image
        Return GetImage("CaptionHot")
    End Function

    Public Function d() As Image
        Return GetImage("MinimizeHot")
    End Function

    Public Function e() As Image
        Return GetImage("Close")
    End Function

    Public Function f() As Image
        Return GetImage("Caption")
    End Function

    Public Function g() As Image
        Return GetImage("Minimize")
    End Function

    Public Function t() As Image
        Return GetImage("Header")
    End Function

End Module
