Namespace App.Dialogs
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CloseableForm
    Inherits BaseForm

    Private components As System.ComponentModel.IContainer
    Private WithEvents CloseLink As LinkLabel

    Public Sub New()
        CloseLink = New LinkLabel With {.AutoSize = True, .Location = New System.Drawing.Point(12, 40)}
        AddHandler CloseLink.LinkClicked, AddressOf CloseLink_LinkClicked
        Controls.Add(CloseLink)
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
End Namespace
