Namespace App.Settings
	Partial Friend Class EntryCollection
		Implements ITreeNode

		Public Function GetCaption() As String Implements ITreeNode.GetText
			Return Literals.EntryCollectionCaption
		End Function

		Public Function GetHint() As String Implements ITreeNode.GetDetail
			Return Nothing
		End Function

		''' <summary>
		''' Returns the array built in the constructor itself, not a copy, so every caller shares
		''' the same three items.
		''' </summary>
		Public Function GetItems() As ISettingItem() Implements ITreeNode.GetChildren
			Return items
		End Function

		Public Sub New()
			items = New ISettingItem(){New FlagSetting(Literals.FirstFlagName, Literals.FirstFlagPath, False), New FlagSetting(Literals.SecondFlagName, Literals.SecondFlagPath, True), New FlagSetting(Literals.ThirdFlagName, Literals.ThirdFlagPath, False)}
		End Sub

	End Class
End Namespace
