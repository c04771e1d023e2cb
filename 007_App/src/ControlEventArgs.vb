''' <summary>
''' Event data that hands handlers the ExpandablePanel given at construction.
''' </summary>
Public Class ControlEventArgs
    Inherits System.EventArgs

    Public Control As ExpandablePanel

    Public Sub New(ByVal panel As ExpandablePanel)
        Control = panel
    End Sub
End Class
