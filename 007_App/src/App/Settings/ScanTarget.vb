Namespace App.Settings
	Partial Public Class ScanTarget
		Implements ISettingItem

		Public Function GetDisplayText() As String Implements ISettingItem.GetText
			If isMarked Then
				Return driveLetter & Literals.MarkedSuffix
			Else
				Return driveLetter.ToString
			End If
		End Function

		Public Function GetPath() As String Implements ISettingItem.GetDetail
			Return targetPath
		End Function

		Public Function GetChecked() As Boolean Implements ISettingItem.GetValue
			Return isChecked
		End Function

		''' <summary>
		''' Unchecks every target in allTargets before applying value, so at most one of them stays
		''' checked, like a radio group.
		''' </summary>
		Public Sub SetChecked(ByVal value As Boolean) Implements ISettingItem.SetValue
			For Each target As ScanTarget In allTargets
				target.isChecked = False
			Next target
			isChecked = value
		End Sub

		Public Sub New(ByVal letter As Char, ByVal path As String)
			driveLetter = letter
			targetPath = path
		End Sub

	End Class
End Namespace
