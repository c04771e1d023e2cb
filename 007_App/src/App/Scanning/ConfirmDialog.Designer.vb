Namespace App.Scanning

    Partial Public Class ConfirmDialog
        Inherits FormBase

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub

        Private components As System.ComponentModel.IContainer

    End Class

End Namespace
