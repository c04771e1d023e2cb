' Exposes one boolean option stored under the RegVal_Misc_RemoveFilesFromTrash setting name. Value
' reads and writes it through Messages on every access instead of caching it, and Description
' returns Nothing.
Namespace Options
	Public Class ScanSetting
		Inherits OptionBase

		Public Sub New()
			Me.SettingName = ResourceText.RegVal_Misc_RemoveFilesFromTrash
		End Sub

		Public Overrides ReadOnly Property Name() As String
			Get
				Return ResourceText.Setting_RemoveFilesFromTrash_Name
			End Get
		End Property

		Public Overrides ReadOnly Property Description() As String
			Get
				Return Nothing
			End Get
		End Property

		Public Overrides Property Value() As Boolean
			Get
				Return Messages.Misc_ReadSettings(Me.SettingName)
			End Get
			Set(ByVal Value As Boolean)
				Messages.Misc_WriteSettings(Me.SettingName, Value.ToString)
			End Set
		End Property
	End Class
End Namespace
