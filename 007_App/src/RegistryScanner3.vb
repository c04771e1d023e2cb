' Scans the values of local-machine registry keys and records an entry for each value whose data
' is empty or whose data joined with the value name resolves to an installed program. Execute runs
' ScanRegistryValues, which makes two passes of the same shape. Each pass has its own error
' boundary, so a failure in the first still lets the second run.
Imports Microsoft.Win32

Public Class RegistryScanner3
	Inherits RegistryScanner

	Protected Overrides Sub Execute()
		ScanRegistryValues()
	End Sub

	Public Sub ScanRegistryValues()
		Dim fullPath As String = Nothing
		Dim data As String

		SetStatusText([Module].Decode("", 6))
		CheckCancelled()

		Try
			ProgramKey = Registry.LocalMachine.OpenSubKey([Module].Decode("", 6))
			' OpenSubKey returns Nothing when the key is absent, and that pass is skipped.
			If ProgramKey IsNot Nothing Then
				For Each ValueName In ProgramKey.GetValueNames()
					SetStatusText([Module].Decode("", 6) & ValueName)
					CheckCancelled()
					Try
						' A missing value yields the empty default, and a conversion error is
						' logged by the inner catch before moving to the next value.
						data = CStr(ProgramKey.GetValue(ValueName, ""))
						If data = "" Then
							AddEntry([Module].Decode("", 6), [Module].Decode("", 6), ValueName, "", [Module].Decode("", 6))
						Else
							' The separator is added only when data lacks it, so it is never
							' doubled.
							If data.EndsWith([Module].Decode("", 6)) Then
								fullPath = data & ValueName
							Else
								fullPath = data & [Module].Decode("", 6) & ValueName
							End If
							If CommandPathResolver.IsInstalledProgram(fullPath) Then
								AddEntry([Module].Decode("", 6), [Module].Decode("", 6), ValueName, data, [Module].Decode("", 6))
							End If
						End If
					Catch ex As PanelException
						Throw
					Catch ex As Exception
						ErrorLogger.Log(ex)
					End Try
				Next
			End If
		Catch ex As PanelException
			Throw
		Catch ex As Exception
			ErrorLogger.Log(ex)
		End Try

		Try
			ProgramKey = Registry.LocalMachine.OpenSubKey([Module].Decode("", 6))
			If ProgramKey IsNot Nothing Then
				For Each ValueName In ProgramKey.GetValueNames()
					SetStatusText([Module].Decode("", 6) & ValueName)
					CheckCancelled()
					Try
						data = CStr(ProgramKey.GetValue(ValueName, ""))
						If data = "" Then
							AddEntry([Module].Decode("", 6), [Module].Decode("", 6), ValueName, "", [Module].Decode("", 6))
						Else
							If data.EndsWith([Module].Decode("", 6)) Then
								fullPath = data & ValueName
							Else
								fullPath = data & [Module].Decode("", 6) & ValueName
							End If
							If CommandPathResolver.IsInstalledProgram(fullPath) Then
								AddEntry([Module].Decode("", 6), [Module].Decode("", 6), ValueName, data, [Module].Decode("", 6))
							End If
						End If
					Catch ex As PanelException
						Throw
					Catch ex As Exception
						ErrorLogger.Log(ex)
					End Try
				Next
			End If
		Catch ex As PanelException
			Throw
		Catch ex As Exception
			ErrorLogger.Log(ex)
		End Try
	End Sub

End Class
