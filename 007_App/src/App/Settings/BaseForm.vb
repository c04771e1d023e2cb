Namespace App.Settings
	Partial Public Class BaseForm

	End Class
End Namespace
