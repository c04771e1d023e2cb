Imports NorlaRia.Interfaces
Imports NorlaRia.Implementation.DF
Imports System.Xml.Serialization
Imports NorlaRia.Implementation
Imports NorlaRia.UIComponents.WizardControls
Imports DevExpress.XtraEditors

Partial Public Class ServiceManagerForm
	Inherits System.Windows.Forms.Form

	Public Sub RefreshButtonStates()
		Try
			If ServiceList.SelectedItems(0).Text <> "" Then
				OutputBox.Text = ServiceList.SelectedItems(0).SubItems(5).Text
				DetailsBox.Text = ServiceList.SelectedItems(0).SubItems(6).Text
				If ServiceList.SelectedItems(0).SubItems(2).Text = Decode("", 16) Then
					ResumeButton.Enabled = False
					PauseButton.Enabled = True
					StopButton.Enabled = True
					If ServiceList.SelectedItems(0).SubItems(1).Text = Decode("", 16) Then
						ExitButton.Enabled = False
						RefreshButton.Enabled = True
					ElseIf ServiceList.SelectedItems(0).SubItems(1).Text = Decode("", 16) Then
						ExitButton.Enabled = True
						RefreshButton.Enabled = False
					End If
				ElseIf ServiceList.SelectedItems(0).SubItems(2).Text = Decode("", 16) Then
					ResumeButton.Enabled = True
					PauseButton.Enabled = False
					StopButton.Enabled = True
					If ServiceList.SelectedItems(0).SubItems(1).Text = Decode("", 16) Then
						ExitButton.Enabled = False
						RefreshButton.Enabled = True
					ElseIf ServiceList.SelectedItems(0).SubItems(1).Text = Decode("", 16) Then
						ExitButton.Enabled = True
						RefreshButton.Enabled = False
					End If
				ElseIf ServiceList.SelectedItems(0).SubItems(2).Text = Decode("", 16) Then
					ResumeButton.Enabled = True
					PauseButton.Enabled = True
					StopButton.Enabled = False
					If ServiceList.SelectedItems(0).SubItems(1).Text = Decode("", 16) Then
						ExitButton.Enabled = False
						RefreshButton.Enabled = True
					ElseIf ServiceList.SelectedItems(0).SubItems(1).Text = Decode("", 16) Then
						RefreshButton.Enabled = False
						ExitButton.Enabled = False
					End If
				End If
			Else
				StopButton.Enabled = False
				PauseButton.Enabled = False
				ResumeButton.Enabled = False
				RefreshButton.Enabled = False
				ExitButton.Enabled = False
			End If
		Catch ex As Exception
			ServiceList.ListViewItemSorter = New ColumnSorter(0, ColumnSorter.SortDirection.Ascending)
			LoadServices()
		End Try
	End Sub

	Private Sub ItemMenuOpening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ListContextMenu.Opening
		If ExitButton.Enabled Then
			ServiceMenu.Enabled = True
			ServiceMenu.Image = ResourceLoader.a(Decode("", 8))
			ServiceMenu.Text = Decode("", 8)
		ElseIf ExitButton.Enabled = False Then
			ServiceMenu.Enabled = True
			ServiceMenu.Image = ResourceLoader.a(Decode("", 8))
			ServiceMenu.Text = Decode("", 8)
		End If
		If ExitButton.Enabled = False And RefreshButton.Enabled = False Then
			ServiceMenu.Image = ResourceLoader.a(Decode("", 8))
			ServiceMenu.Text = Decode("", 8)
			ServiceMenu.Enabled = False
		End If
		If ResumeButton.Enabled Then ViewMenu.Enabled = True Else ViewMenu.Enabled = False
		If PauseButton.Enabled Then HelpMenu.Enabled = True Else HelpMenu.Enabled = False
		If StopButton.Enabled Then ToolsMenu.Enabled = True Else ToolsMenu.Enabled = False
	End Sub

End Class
