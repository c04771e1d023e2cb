' Wraps Microsoft.Win32 registry access for the toggle classes. It reads a value with a fallback,
' tests it against a comparison string, writes values while creating missing subkeys, deletes
' values or subkey trees, and moves a subtree by copying it to a backup key before deleting it.
' Most methods show an unexpected exception in a message box and then rethrow it, while
' ArgumentException from missing keys or values is swallowed.
Imports Microsoft.Win32
Imports System.Windows.Forms

Friend Class RegistryHelper2
#Region "Methods"
	''' <summary>
	'''Tests a registry value
	''' </summary>
	''' <param name="classPath">Sub key section</param>
	''' <param name="key">Value name</param>
	''' <param name="expected">Value used when the key or value is missing</param>
	''' <param name="useDefault">Inverts the result when True</param>
	Public Shared Function IsValueSet(ByVal regKey As RegistryKey, ByVal classPath As String, ByVal key As String, ByVal expected As Object, ByVal useDefault As Boolean) As Boolean
		' The read result is turned into text before the comparison, so a DWORD 1 becomes "1", and
		' the expected fallback supplies the value when the subkey or value is absent.
		Dim regValue As String = ReadValue(regKey, classPath, key, expected).ToString()
		If Not useDefault Then
			If regValue Is Nothing Or regValue = Decode("", 6) Then
				Return True
			Else
				Return False
			End If
		ElseIf useDefault = True Then
			Return Not (regValue Is Nothing Or regValue = Decode("", 6))
		End If
		Return False
	End Function

	Public Shared Function ReadValue(ByVal regKey As RegistryKey, ByVal classPath As String, ByVal key As String, ByVal expected As Object) As Object
		Dim retVal As Object = Nothing

		Try
			Dim classRoot As RegistryKey = regKey.OpenSubKey(classPath, False)
			' OpenSubKey returns Nothing for a missing subkey, so that case and a missing value
			' both yield expected; the key is opened read-only.
			retVal = If(classRoot Is Nothing, expected, classRoot.GetValue(key, expected))
		Catch ex As Exception
			MessageBox.Show(ex.Message)
			Throw
		End Try

		Return retVal
	End Function

	''' <summary>
	''' Backup values and delete the classpath registry key
	''' </summary>
	''' <param name="classPath">Full path string</param>
	''' <remarks></remarks>
	Public Shared Function MoveSubKey(ByVal regKey As RegistryKey, ByVal classPath As String, ByVal backupPath As String) As Boolean
		Try
			' The backup runs first so that the values are copied before DeleteTree removes the
			' source.
			BackupSubTree(regKey, classPath, backupPath)	'Backup
			DeleteTree(regKey, classPath)		'Delete
			Return True
		Catch ex As ArgumentException
			' A missing classPath, or an empty path on a hive root, raises ArgumentException, and
			' both cases still report True.
			Return True
		End Try
	End Function


	''' <summary>
	''' Delete the specified subkey tree.
	''' </summary>
	''' <param name="classPath"></param>
	''' <remarks>Ex) ShellIconOverlayIdentifiers\Application_Launch_I</remarks>
	Public Shared Function TryDeleteSubKeyTree(ByVal regKey As RegistryKey, ByVal classPath As String) As Boolean
		Try
			' A missing subkey raises ArgumentException, which is ignored so the method returns
			' True.
			DeleteTree(regKey, classPath)
		Catch ex As ArgumentException
		Catch ex As Exception
			MessageBox.Show(ex.Message)

			Throw
		End Try

		Return True
	End Function

	Public Shared Function TryDeleteValue(ByVal regKey As RegistryKey, ByVal classPath As String, ByVal key As String) As Boolean
		Try
			' Opened writable because DeleteValue needs write access. A missing subkey skips the
			' deletion, and the ArgumentException for a missing value is ignored.
			Dim classRoot As RegistryKey = regKey.OpenSubKey(classPath, True)
			If classRoot IsNot Nothing Then
				classRoot.DeleteValue(key)
			End If
		Catch ex As ArgumentException
			'Do nothing
		Catch ex As Exception
			MessageBox.Show(ex.Message)
			Throw
		End Try

		Return True
	End Function

	Public Shared Sub RunHiddenCommand(ByVal path As String)
		Try
			' Starts the process with no window and without the shell, and does not wait for it to
			' exit. Start failures are shown but not rethrown.
			Dim psi As New ProcessStartInfo(Decode("", 10), Decode("", 10) & path)
			psi.RedirectStandardError = False
			psi.RedirectStandardInput = False
			psi.RedirectStandardOutput = False
			psi.UseShellExecute = False
			psi.CreateNoWindow = True
			Dim p As New Process()
			p.StartInfo = psi
			p.Start()
		Catch ex As Exception
			MessageBox.Show(ex.Message)
		End Try

	End Sub

	Public Shared Function WriteValue(ByVal regKey As RegistryKey, ByVal classPath As String, ByVal key As String, ByVal value As Object, ByVal valueKind As RegistryValueKind) As Boolean
		Dim ret As Boolean
		Try
			Dim classRoot As RegistryKey = regKey.OpenSubKey(classPath, True)
			If classRoot Is Nothing Then
				' After creating the subkey, the method calls itself, and that second pass opens
				' the new key writable and sets the value.
				regKey.CreateSubKey(classPath)
				WriteValue(regKey, classPath, key, value, valueKind)
			Else

				classRoot.SetValue(key, value, valueKind)
				ret = True
			End If
		Catch ex As Exception
			MessageBox.Show(ex.Message)

			Throw
		End Try
		Return ret
	End Function

#End Region

#Region "Utility functions.."
	' .NET on Windows refuses an empty subkey name on a hive's root; Mono would empty the whole hive.
	Private Shared Sub DeleteTree(ByVal regKey As RegistryKey, ByVal classPath As String)
		' For example, an empty classPath on Registry.CurrentUser, whose Name has no backslash,
		' throws. An empty classPath on a key opened below a hive passes through.
		If classPath IsNot Nothing AndAlso classPath.Length = 0 AndAlso Not regKey.Name.Contains("\") Then
			Throw New ArgumentException("Cannot delete a registry hive's subtree.")
		End If
		regKey.DeleteSubKeyTree(classPath)
	End Sub

	Private Shared Sub BackupSubTree(ByVal regKey As RegistryKey, ByVal classPath As String, ByVal backupPath As String)
		Dim backupKey As RegistryKey = regKey.CreateSubKey(backupPath)
		' A missing source gives Nothing here, and the copy then ends on the caught
		' NullReferenceException, leaving the backup key empty.
		DuplicatSubTree(regKey.OpenSubKey(classPath), backupKey)
	End Sub

	Private Shared Sub DuplicatSubTree(ByVal regKey As RegistryKey, ByVal backupRootKey As RegistryKey)
		Try
			'Backup Key Value
			For Each value As String In regKey.GetValueNames()
				Dim regValue As Object = regKey.GetValue(value)
				Dim regValueKind As RegistryValueKind = regKey.GetValueKind(value)
				backupRootKey.SetValue(value, regValue, regValueKind)
			Next

			'Backup Subkeys...
			For Each subKeyName As String In regKey.GetSubKeyNames()
				' Recurses depth-first, creating each matching backup subkey before filling it, so
				' values land under the same relative path.
				Dim subKey As RegistryKey = regKey.OpenSubKey(subKeyName)
				Dim backupSubKey As RegistryKey = backupRootKey.CreateSubKey(subKeyName)
				DuplicatSubTree(subKey, backupSubKey)
			Next
		Catch ex As ArgumentNullException
		Catch ex As NullReferenceException
		End Try
	End Sub
#End Region
End Class
