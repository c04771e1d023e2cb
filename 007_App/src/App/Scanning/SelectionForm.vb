' Dialog handlers that close the form or bulk-edit the two check-box groups exposed by checkTable,
' inverting or clearing every box in the first or second group.
Namespace App.Scanning

    Partial Public Class SelectionForm

        Private Sub linkClose_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs)
            MyBase.Close()
        End Sub

        Private Sub linkInvertFirst_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs)
            Dim boxes As Control() = checkTable.GetFirstGroup()
            ' Each element is cast to CheckBoxBase, so a group holding any other control type
            ' throws InvalidCastException; an empty group does nothing.
            For Each box As CheckBoxBase In boxes
                box.Checked = Not box.Checked
            Next
        End Sub

        Private Sub linkClearFirst_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs)
            Dim boxes As Control() = checkTable.GetFirstGroup()
            For Each box As CheckBoxBase In boxes
                box.Checked = False
            Next
        End Sub

        Private Sub linkInvertSecond_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs)
            Dim boxes As Control() = checkTable.GetSecondGroup()
            ' Inverting flips each box on its own, so a group with two checked and one unchecked
            ' ends with one checked and two unchecked.
            For Each box As CheckBoxBase In boxes
                box.Checked = Not box.Checked
            Next
        End Sub

        Private Sub linkClearSecond_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs)
            Dim boxes As Control() = checkTable.GetSecondGroup()
            For Each box As CheckBoxBase In boxes
                box.Checked = False
            Next
        End Sub

    End Class

End Namespace
