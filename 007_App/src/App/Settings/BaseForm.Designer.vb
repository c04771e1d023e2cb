Namespace App.Settings
	Partial Public Class BaseForm
		Inherits FormBase

		Protected Overrides Sub Dispose(ByVal disposing As Boolean)
			If disposing AndAlso Not components Is Nothing Then
				components.Dispose()
			End If
			MyBase.Dispose(disposing)
		End Sub

	End Class
End Namespace
