' Sets up a dialog by giving seven controls foreground colours from OM.pb, each using a different
' member of the same enumeration. It closes from a link and disposes yDL along with the form.
Namespace Scanner
    Partial Public Class ThemedDialog
        Inherits __n5feceb66ffc86f38d952786c.__nab61fa17231fe8fe9e1cd7d2

        Public Sub New()
            L()
            yDO.ForeColor = OM.pb(__n5feceb66ffc86f38d952786c.__nd7771d5f941da0f4046503b7.__n6b86b273ff34fce19d6b804e)
            yD8.ForeColor = OM.pb(__n5feceb66ffc86f38d952786c.__nd7771d5f941da0f4046503b7.v)
            kq.ForeColor = OM.pb(__n5feceb66ffc86f38d952786c.__nd7771d5f941da0f4046503b7.f)
            yDS.ForeColor = OM.pb(__n5feceb66ffc86f38d952786c.__nd7771d5f941da0f4046503b7.n)
            yDT.ForeColor = OM.pb(__n5feceb66ffc86f38d952786c.__nd7771d5f941da0f4046503b7.x)
            yDy.ForeColor = OM.pb(__n5feceb66ffc86f38d952786c.__nd7771d5f941da0f4046503b7.y)

            yDr.ForeColor = OM.pb(__n5feceb66ffc86f38d952786c.__nd7771d5f941da0f4046503b7.A)
        End Sub

        Private Sub CloseLink_LinkClicked(ByVal sender As Object, ByVal args As LinkLabelLinkClickedEventArgs)
            Me.Close()
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            ' yDL is released only on an explicit Dispose, not during finalization, and the base
            ' class is always disposed last.
            If disposing AndAlso yDL IsNot Nothing Then
                yDL.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub

    End Class
End Namespace
