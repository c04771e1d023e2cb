Imports Microsoft.Win32

Namespace App.Settings
	Public Class LocalMachineScanner
		Inherits ScannerBase

		Public Sub New()
			IsEnabled = True
		End Sub

		Protected Overrides Sub StartScan()
			ScanLocalMachine()
		End Sub

		Public Sub ScanLocalMachine()
			StatusLabel().Text = Literals.LocalMachineScanStatus
			ProcessEvents()
			Try
				' If the key is missing, OpenSubKey returns Nothing and the outer Catch logs the
				' failure, ending this scan.
				CurrentKey = Registry.LocalMachine.OpenSubKey(Literals.LocalMachineKeyPath, True)
				For Each valueName As String In CurrentKey.GetValueNames()
					CurrentKeyName = valueName
					StatusLabel().Text = Literals.CheckingValueStatus & CurrentKeyName
					ProcessEvents()
					Try
						CurrentValue = CType(CurrentKey.GetValue(CurrentKeyName, Literals.Blank), String)

						' The value name itself is the path being counted; a name failing the path
						' check is reported with its data.
						If PathChecker.IsInvalidPath(CurrentKeyName) Then
							AddIssue(Literals.LocalMachineCategory, Literals.LocalMachineKeyPath, CurrentKeyName, CurrentValue, Literals.LocalMachineIssueText, Literals.LocalMachineIssueDetail)
						Else
							' Data that cannot convert to a number throws and is only logged, so
							' that value is skipped, not reported.
							If CType(CurrentValue, Double) = CDbl(0) Then
								AddIssue(Literals.LocalMachineCategory, Literals.LocalMachineKeyPath, CurrentKeyName, CStr(0), Literals.LocalMachineIssueText, Literals.LocalMachineIssueDetail)
							End If
						End If
					Catch ex As FatalException
						Throw
					Catch exception1 As Exception
						ErrorLogger.Log(exception1)
					End Try
				Next valueName
			Catch ex As FatalException
				Throw
			Catch exception2 As Exception
				ErrorLogger.Log(exception2)
			End Try
		End Sub

	End Class
End Namespace
