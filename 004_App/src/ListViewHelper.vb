' Deletes every selected item from a ListView, then selects and scrolls to the item now sitting
' where the first selection was, falling back to the first item, and gives focus back to the list.
Imports System.Windows.Forms

Public Class ListViewHelper

#Region " Statics "

    Public Shared Sub RemoveSelectedItems(ByVal List As ListView)
        Dim eNextEnum As IEnumerator
        Dim shNext As Short

        If List.SelectedItems.Count <= 0 Then
            Return
        End If

        shNext = List.SelectedItems(0).Index
        eNextEnum = List.SelectedItems.GetEnumerator
        While eNextEnum.MoveNext
            CType(eNextEnum.Current, ListViewItem).Remove()
        End While

        If List.Items.Count > 0 Then
            ' Example: removing indexes 3 and 4 of 5 items leaves 3, so shNext 3 equals Count and
            ' item 0 is chosen instead.
            If shNext = List.Items.Count Then
                List.Items(0).EnsureVisible()
                List.Items(0).Selected = True
            Else
                List.Items(shNext).EnsureVisible()
                List.Items(shNext).Selected = True
            End If
        End If
        List.Focus()
    End Sub

#End Region

End Class
