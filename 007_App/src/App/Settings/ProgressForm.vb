Namespace App.Settings
	Partial Public Class ProgressForm

	End Class
End Namespace
