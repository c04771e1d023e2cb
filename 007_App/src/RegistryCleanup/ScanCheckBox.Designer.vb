Namespace RegistryCleanup
Partial Public Class ScanCheckBox
    Inherits NorlaRia.UIComponents.ImageCheckBox

    ''' <summary>
    ''' Clean up any resources being used.
    ''' </summary>
    ''' <param name="disposing"></param>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If (disposing) Then
            If (Not (components) Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Private Sub InitializeComponent()
        Me.components = New Global.System.ComponentModel.Container
    End Sub

End Class
End Namespace
