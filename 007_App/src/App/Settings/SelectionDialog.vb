' Dialog whose links act on two groups of check boxes taken from itemList. Each group can be
' inverted or cleared, and another link closes the form.
Namespace App.Settings


Partial Public Class SelectionDialog
    Inherits FormBase


    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub


    ''' <summary>
    ''' Closes without setting DialogResult.
    ''' </summary>
    Private Sub OnCloseClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        MyBase.Close()
    End Sub

    Private Sub OnInvertFirstClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Dim boxes() As Control = itemList.GetFirstGroup()
        Dim box As CheckBox
        ' The loop variable is typed CheckBox, so every control returned for the group must be a
        ' CheckBox, or the cast throws.
        For Each box In boxes
            box.Checked = Not box.Checked
        Next
    End Sub

    Private Sub OnClearFirstClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Dim boxes() As Control = itemList.GetFirstGroup()
        Dim box As CheckBox
        ' Each box is set unchecked whatever its state, so a second click has no further effect.
        For Each box In boxes
            box.Checked = False
        Next
    End Sub

    Private Sub OnInvertSecondClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Dim boxes() As Control = itemList.GetSecondGroup()
        Dim box As CheckBox
        ' Inverting flips each box separately, so a group with two of three boxes checked ends
        ' with only the third checked.
        For Each box In boxes
            box.Checked = Not box.Checked
        Next
    End Sub

    Private Sub OnClearSecondClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Dim boxes() As Control = itemList.GetSecondGroup()
        Dim box As CheckBox
        For Each box In boxes
            box.Checked = False
        Next
    End Sub

End Class

End Namespace
