' Item controls put their Tag text into hintLabel on enter and clear it on leave. On click they
' show their own Text in a message box titled dcj. GetKeyName maps a code to a name by position,
' so keyNames, which comes from splitting dcg on line feeds, must line up with keyCodes.
Namespace RegistryScan
    Partial Public Class ResultMenuForm
        Inherits DialogFormBase

#Region " Event Handlers "

        Private Sub OnItemClick(ByVal sender As Object, ByVal e As EventArgs)
            MessageBox.Show(DirectCast(sender, Control).Text, Strings2.dcj())
        End Sub

        Private Sub OnItemLeave(ByVal sender As Object, ByVal e As EventArgs)
            Me.hintLabel.Text = Nothing
        End Sub

        Private Sub OnItemEnter(ByVal sender As Object, ByVal e As EventArgs)
            Me.hintLabel.Text = DirectCast(DirectCast(sender, Control).Tag, String)
        End Sub

#End Region

#Region " Additional methods "

        Private Shared Function GetKeyName(ByVal code As Integer) As String
            Dim i As Integer = 0
            ' Returns the name at the first position that holds code, or Nothing when code is
            ' absent. 190 appears at positions 13 and 14, so the name at position 14 is never
            ' returned.
            For Each keyCode As Integer In ResultMenuForm.keyCodes
                If keyCode = code Then
                    Return ResultMenuForm.keyNames(i)
                End If
                i += 1
            Next
            Return Nothing
        End Function

#End Region

#Region " Disposable Support "

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso (Me.components IsNot Nothing) Then
                Me.components.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub

#End Region

#Region " Fields "

        Private Shared keyNames As String() = Strings2.dcg().Split(ControlChars.Lf)
        Private Shared keyCodes As Integer() = {1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 190, 190, 191, 192, 193, 194, 195, 196, 197, 198, 199, 200, 201, 202, 203, 204, 205, 206, 207, 208, 209, 220, 221, 222, 223, 224, 225, 226, 227, 228, 230, 231, 240, 250}

#End Region

    End Class
End Namespace
