Namespace App.Scanning

    Partial Public Class SelectionForm
        Inherits FormBase

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub

        Private components As System.ComponentModel.IContainer

        Private checkTable As CheckBoxTable

    End Class

End Namespace
