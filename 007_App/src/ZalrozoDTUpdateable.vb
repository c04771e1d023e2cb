' Declares an assembly-level attribute that carries a name, an integer version and an enabled
' flag. The constructor fixes all three and the properties expose them read-only, so code can read
' them through Reflection from an assembly's custom attributes.
Imports System.Reflection
<System.Runtime.InteropServices.ComVisible(False), _
AttributeUsage(AttributeTargets.Assembly)> _
Public NotInheritable Class ZalrozoDTUpdateable
    Inherits System.Attribute
    Public Sub New(ByVal name As String, ByVal version As Integer, ByVal enabled As Boolean)
        _name = name
        _version = version
        _enabled = enabled
    End Sub
    Dim _name As String, _enabled As Boolean, _version As Integer
    Public ReadOnly Property Name() As String
        Get
            Return _name
        End Get
    End Property
    Public ReadOnly Property Enabled() As Boolean
        Get
            Return _enabled
        End Get
    End Property
    Public ReadOnly Property Version() As Integer
        Get
            Return _version
        End Get
    End Property
End Class
