' Walks the keys named by UserSoftwareKey and MachineSoftwareKey for values whose names or string
' data fail ExclusionRules.IsInvalidPath. It also reports products under SoftwareKeyName that hold
' only default values, and empty keys under MachineClassesKeyName. StartScan runs ScanMachineKeys
' first, then ScanRegistryRoot for each hive, which checks the root's values and hands off to the
' recursive ScanSubKeys. ScanSubKeys skips paths matched by IsSkippedKey and sends keys ending in
' EncodedNamesSuffix to CheckValueNames, which tests ROT13-transformed value names. CurrentKey,
' CurrentName, CurrentValue and OnlyDefaultValues are shared across these calls, so the checks run
' one at a time.
Imports NorlaRia.Base

Namespace RegistryCleanup
Partial Public Class RegistryScanner : Inherits RegistryScannerBase

#Region "Simple Encryption/Decryption"

	''' <summary>
	''' Applies Rot13 to each character that IsLetterOrDigit accepts and copies the rest. ROT13 is
	''' its own inverse, so the same call encodes and decodes: abc1 becomes nop1, and nop1 becomes
	''' abc1. Digits and non-ASCII letters come back from Rot13 unchanged. On an ordinary exception
	''' it logs and returns EmptyValue.
	''' </summary>
	Private Function Encrypt(ByVal Source As String) As String
		Try
			Dim result As String = ResourceStrings.EmptyValue()
			For Each ch As Char In Source
				If IsLetterOrDigit(ch) Then
					result &= Rot13(ch)
				Else
					result &= ch
				End If
			Next
			Return result

		Catch cancelled As ScanCancelException
			Throw
		Catch ex As Exception
			MessageForm.LogException(ex)
		End Try
		Return ResourceStrings.EmptyValue()
	End Function


	''' <summary>
	''' What counts as a letter or digit is decided by the LetterPattern and DigitPattern regular
	''' expressions, not by Char.IsLetterOrDigit.
	''' </summary>
	Public Shared Function IsLetterOrDigit(ByVal Character As Char) As Boolean
		Dim bRet As Boolean = False
		Try
			If IsLetterChar(Character) OrElse IsDigitChar(Character) Then Return True
			Return False

		Catch cancelled As ScanCancelException
			Throw
		Catch ex As Exception
			MessageForm.LogException(ex)
		End Try
		Return bRet
	End Function

	Public Shared Function IsLetterChar(ByVal Character As Char) As Boolean
		If System.Text.RegularExpressions.Regex.IsMatch(Character.ToString(), ResourceStrings.LetterPattern()) Then
			Return True
		End If
		Return False
	End Function

	Public Shared Function IsDigitChar(ByVal Character As Char) As Boolean
		If System.Text.RegularExpressions.Regex.IsMatch(Character.ToString(), ResourceStrings.DigitPattern()) Then
			Return True
		End If
		Return False
	End Function


	''' <summary>
	''' Lowercases the relative path, then skips it when it contains SkipMarker anywhere or equals
	''' one of the 42 ExcludedKey strings exactly. Only the path is lowered, so those strings must
	''' be lowercase. They must also be full paths in the form ScanSubKeys builds, OutKey &amp;
	''' Backslash &amp; SubKeyName.
	''' </summary>
	Private Function IsSkippedKey(ByVal PathName As String) As Boolean
		PathName = PathName.ToLower

		If PathName.Contains(ResourceStrings.SkipMarker()) Then
			Return True
		End If

		' The whole condition is True only when the path differs from every excluded key, which
		' means the key is not skipped.
		If PathName.ToLower <> ResourceStrings.ExcludedKey1() AndAlso PathName <> ResourceStrings.ExcludedKey2() AndAlso
			PathName <> ResourceStrings.ExcludedKey3() AndAlso PathName <> ResourceStrings.ExcludedKey4() AndAlso
			PathName <> ResourceStrings.ExcludedKey5() AndAlso PathName <> ResourceStrings.ExcludedKey6() AndAlso
			PathName <> ResourceStrings.ExcludedKey7() AndAlso PathName <> ResourceStrings.ExcludedKey8() AndAlso
			PathName <> ResourceStrings.ExcludedKey9() AndAlso PathName <> ResourceStrings.ExcludedKey10() AndAlso
			PathName <> ResourceStrings.ExcludedKey11() AndAlso PathName <> ResourceStrings.ExcludedKey12() AndAlso
			PathName <> ResourceStrings.ExcludedKey13() AndAlso PathName <> ResourceStrings.ExcludedKey14() AndAlso
			PathName <> ResourceStrings.ExcludedKey15() AndAlso PathName <> ResourceStrings.ExcludedKey16() AndAlso
			PathName <> ResourceStrings.ExcludedKey17() AndAlso PathName <> ResourceStrings.ExcludedKey18() AndAlso
			PathName <> ResourceStrings.ExcludedKey19() AndAlso PathName <> ResourceStrings.ExcludedKey20() AndAlso
			PathName <> ResourceStrings.ExcludedKey21() AndAlso PathName <> ResourceStrings.ExcludedKey22() AndAlso
			PathName <> ResourceStrings.ExcludedKey23() AndAlso PathName <> ResourceStrings.ExcludedKey24() AndAlso
			PathName <> ResourceStrings.ExcludedKey25() AndAlso PathName <> ResourceStrings.ExcludedKey26() AndAlso
			PathName <> ResourceStrings.ExcludedKey27() AndAlso PathName <> ResourceStrings.ExcludedKey28() AndAlso
			PathName <> ResourceStrings.ExcludedKey29() AndAlso PathName <> ResourceStrings.ExcludedKey30() AndAlso
			PathName <> ResourceStrings.ExcludedKey31() AndAlso PathName <> ResourceStrings.ExcludedKey32() AndAlso
			PathName <> ResourceStrings.ExcludedKey33() AndAlso PathName <> ResourceStrings.ExcludedKey34() AndAlso
			PathName <> ResourceStrings.ExcludedKey35() AndAlso PathName <> ResourceStrings.ExcludedKey36() AndAlso
			PathName <> ResourceStrings.ExcludedKey37() AndAlso PathName <> ResourceStrings.ExcludedKey38() AndAlso
			PathName <> ResourceStrings.ExcludedKey39() AndAlso PathName <> ResourceStrings.ExcludedKey40() AndAlso
			PathName <> ResourceStrings.ExcludedKey41() AndAlso PathName <> ResourceStrings.ExcludedKey42() Then
			Return False
		End If

		Return True
	End Function


	''' <summary>
	''' Shifts ASCII letters 13 places within their case by code: 97 to 109 (a to m) move up, 110 to
	''' 122 (n to z) move down, and 65 to 90 do the same for capitals. Example: z (122) becomes 109,
	''' m; N (78) becomes 65, A. Other codes are written back unchanged.
	''' </summary>
	Private Function Rot13(ByVal Source As String) As String
		Try
			Dim result As String = ResourceStrings.EmptyValue()

			For CharIndex As Integer = 0 To Source.Length - 1
				Dim current As Char = Convert.ToChar(Source.Substring(CharIndex, 1))
				Dim code As Integer = Asc(current)
				If code >= 97 And code <= 109 Then
					code = code + 13
				ElseIf code >= 110 And code <= 122 Then
					code = code - 13
				ElseIf code >= 65 And code <= 77 Then
					code = code + 13
				ElseIf code >= 78 And code <= 90 Then
					code = code - 13
				End If

				result &= ChrW(code)
			Next

			Return result

		Catch cancelled As ScanCancelException
			Throw
		Catch ex As Exception
			MessageForm.LogException(ex)
		End Try
		Return ResourceStrings.EmptyValue()
	End Function

#End Region

	Private Sub CheckEmptyKey(ByVal BaseKey As Microsoft.Win32.RegistryKey, ByVal KeyName As String)
		Try
			' Results go under LocalMachineName whatever BaseKey is; ScanMachineKeys calls this
			' only with LocalMachine.
			If IsEmptyRegistryKey(BaseKey, KeyName) Then AddResult(ResourceStrings.LocalMachineName(), KeyName, ResourceStrings.EmptyValue(), ResourceStrings.EmptyValue(), ResourceStrings.EmptyKeyText(), ResourceStrings.KeySection())
		Catch cancelled As ScanCancelException
			Throw
		Catch ex As Exception
			MessageForm.LogException(ex)
		End Try
	End Sub


	''' <summary>
	''' Checks every descendant of OutKey, parent before children. OutKey itself is never checked,
	''' so a top-level class key is not reported here.
	''' </summary>
	Private Sub ScanEmptyKeys(ByVal BaseKey As Microsoft.Win32.RegistryKey, ByVal OutKey As String)
		Try
			For Each SubKeyName As String In ReadSubKeyNames(BaseKey.OpenSubKey(OutKey, False))
				Try
					CheckEmptyKey(BaseKey, OutKey & ResourceStrings.Backslash() & SubKeyName)
					ScanEmptyKeys(BaseKey, OutKey & ResourceStrings.Backslash() & SubKeyName)
				Catch cancelled As ScanCancelException
					Throw
				Catch ex As Exception
					MessageForm.LogException(ex)
				End Try
			Next
		Catch cancelled As ScanCancelException
			Throw
		Catch ex As Exception
			MessageForm.LogException(ex)
		End Try
	End Sub

	Private Sub CheckDefaultValue(ByVal BaseKey As Microsoft.Win32.RegistryKey, ByVal OutKey As String)
		Try
			' VB And does not short-circuit, so HasOnlyDefaultValue runs even when the flag is
			' already False; if it throws, the flag keeps its previous value.
			OnlyDefaultValues = OnlyDefaultValues And HasOnlyDefaultValue(BaseKey, OutKey)
		Catch cancelled As ScanCancelException
			Throw
		Catch ex As Exception
			MessageForm.LogException(ex)
		End Try
	End Sub

	''' <summary>
	''' Descends the whole subtree and ANDs each descendant into OnlyDefaultValues.
	''' </summary>
	Private Sub ScanDefaultValues(ByVal BaseKey As Microsoft.Win32.RegistryKey, ByVal OutKey As String)
		Try
			For Each SubKeyName As String In ReadSubKeyNames(BaseKey.OpenSubKey(OutKey, False))
				Try
					CheckDefaultValue(BaseKey, OutKey & ResourceStrings.Backslash() & SubKeyName)
					ScanDefaultValues(BaseKey, OutKey & ResourceStrings.Backslash() & SubKeyName)
				Catch cancelled As ScanCancelException
					Throw
				Catch ex As Exception
					MessageForm.LogException(ex)
				End Try
			Next
		Catch cancelled As ScanCancelException
			Throw
		Catch ex As Exception
			MessageForm.LogException(ex)
			' Forcing False here keeps a product whose subtree could not be listed from being
			' reported as empty.
			OnlyDefaultValues = False
		End Try
	End Sub


	''' <summary>
	''' Takes ownership of the opened key and disposes it after listing, so callers pass a freshly
	''' opened key and keep no reference to it.
	''' </summary>
	Private Shared Function ReadSubKeyNames(ByVal Key As Microsoft.Win32.RegistryKey) As String()
		Using Key
			Return Key.GetSubKeyNames()
		End Using
	End Function

	''' <summary>
	''' Closes the previous CurrentKey before reusing the field. Only String and ExpandString data
	''' reach CurrentValue; GetValue expands environment variables in ExpandString data. Other
	''' kinds, or a read that throws, leave CurrentValue as EmptyValue, so no data test runs.
	''' </summary>
	Private Sub CheckKeyValues(ByVal BaseKey As Microsoft.Win32.RegistryKey, ByVal OutKey As String)
		Try
			GetTipLabel().Text = ResourceStrings.ScanningKeyText() & OutKey
			If CurrentKey IsNot Nothing Then CurrentKey.Close()
			CurrentKey = BaseKey.OpenSubKey(OutKey, False)

			For Each ValueName As String In CurrentKey.GetValueNames
				Try
					If CurrentKey.GetValueKind(ValueName) = Microsoft.Win32.RegistryValueKind.String OrElse CurrentKey.GetValueKind(ValueName) = Microsoft.Win32.RegistryValueKind.ExpandString Then
						CurrentValue = CStr(CurrentKey.GetValue(ValueName))
					Else
						CurrentValue = ResourceStrings.EmptyValue()
					End If

				Catch ex As Exception
					MessageForm.LogException(ex)
					CurrentValue = ResourceStrings.EmptyValue()
				End Try

				Try
					' The name is tested first and the data only when the name passes, so each
					' value gives at most one result.
					If ExclusionRules.IsInvalidPath(ValueName) Then
						AddResult(BaseKey.Name, OutKey, ValueName, CurrentValue, ResourceStrings.InvalidPathText(), ResourceStrings.ValueSection())
						ThrowIfCancelled()
					ElseIf CurrentValue <> ResourceStrings.EmptyValue() AndAlso ExclusionRules.IsInvalidPath(CurrentValue) Then
						AddResult(BaseKey.Name, OutKey, ValueName, CurrentValue, ResourceStrings.InvalidPathText(), ResourceStrings.ValueSection())
						ThrowIfCancelled()
					End If
				Catch cancelled As ScanCancelException
					Throw
				Catch ex As Exception
					MessageForm.LogException(ex)
				End Try
			Next
		Catch cancelled As ScanCancelException
			Throw
		Catch ex As Exception
			MessageForm.LogException(ex)
		End Try
	End Sub

	''' <summary>
	''' Walks the tree depth-first; a skipped path is neither checked nor descended into. When
	''' OutKey equals EmptyValue, children are addressed by their bare name.
	''' </summary>
	Private Sub ScanSubKeys(ByVal BaseKey As Microsoft.Win32.RegistryKey, ByVal OutKey As String)
		Try
			' Opens for reading. If that is refused, the exception is logged and this subtree is
			' skipped.
			For Each SubKeyName As String In ReadSubKeyNames(BaseKey.OpenSubKey(OutKey, False))
				Try
					If Not IsSkippedKey(OutKey & ResourceStrings.Backslash() & SubKeyName) Then
						GetTipLabel().Text = ResourceStrings.ScanningKeyText() & OutKey & ResourceStrings.Backslash() & SubKeyName
						ThrowIfCancelled()
						If OutKey <> ResourceStrings.EmptyValue() Then
							' Keys whose lowercased full path ends with EncodedNamesSuffix get
							' their value names tested after ROT13 instead of their data; either
							' way the walk continues into their children.
							If String.Concat(OutKey, ResourceStrings.Backslash(), SubKeyName).ToLower.EndsWith(ResourceStrings.EncodedNamesSuffix()) Then
								CheckValueNames(BaseKey, String.Concat(OutKey, ResourceStrings.Backslash(), SubKeyName))
							Else
								CheckKeyValues(BaseKey, String.Concat(OutKey, ResourceStrings.Backslash(), SubKeyName))
							End If
							ScanSubKeys(BaseKey, String.Concat(OutKey, ResourceStrings.Backslash(), SubKeyName))
						Else
							CheckKeyValues(BaseKey, SubKeyName)
							ScanSubKeys(BaseKey, SubKeyName)
						End If
					End If
				Catch cancelled As ScanCancelException
					Throw
				Catch ex As Exception
					MessageForm.LogException(ex)
				End Try
			Next
		Catch cancelled As ScanCancelException
			Throw
		Catch ex As Exception
			MessageForm.LogException(ex)
		End Try
	End Sub

	''' <summary>
	''' Runs the machine product and class checks first, then the value walks of both roots; a
	''' cancel at any step skips the remaining steps.
	''' </summary>
	Protected Overrides Sub StartScan()
		ScanMachineKeys()
		ScanRegistryRoot(Microsoft.Win32.Registry.CurrentUser, ResourceStrings.UserSoftwareKey())
		ScanRegistryRoot(Microsoft.Win32.Registry.LocalMachine, ResourceStrings.MachineSoftwareKey())
	End Sub

	Public Sub ScanRegistryRoot(ByVal BaseKey As Microsoft.Win32.RegistryKey, ByVal OutKey As String)
		' ScanSubKeys checks only descendants, so the root's own values are checked here first.
		CheckKeyValues(BaseKey, OutKey)
		ScanSubKeys(BaseKey, OutKey)
	End Sub

	''' <summary>
	''' Runs in two phases. For each product, OnlyDefaultValues is ANDed over the product key and
	''' all its descendants; if it is still True, the product is reported empty. Example: P with
	''' child A and grandchild A\B is reported only when HasOnlyDefaultValue holds for P, A and A\B.
	''' </summary>
	Public Sub ScanMachineKeys()
		GetTipLabel().Text = ResourceStrings.ScanningSoftwareText()
		ThrowIfCancelled()

		Try
			CurrentKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(ResourceStrings.SoftwareKeyName(), False)
			For Each ProductName As String In CurrentKey.GetSubKeyNames
				CurrentName = ProductName
				GetTipLabel().Text = ResourceStrings.ScanningProductText() & CurrentName
				ThrowIfCancelled()
				CheckDefaultValue(Microsoft.Win32.Registry.LocalMachine, ResourceStrings.SoftwareKeyPrefix() & CurrentName)
				ScanDefaultValues(Microsoft.Win32.Registry.LocalMachine, ResourceStrings.SoftwareKeyPrefix() & CurrentName)
				If OnlyDefaultValues Then AddResult(ResourceStrings.LocalMachineName(), ResourceStrings.SoftwareKeyPrefix() & CurrentName, ResourceStrings.EmptyValue(), ResourceStrings.EmptyValue(), ResourceStrings.EmptyKeyText(), ResourceStrings.KeySection())
				' Resetting the flag gives the next product a fresh start.
				OnlyDefaultValues = True
			Next

		Catch cancelled As ScanCancelException
			Throw
		Catch ex As Exception
			MessageForm.LogException(ex)
			' Returning here means a failure in the product phase also skips the class phase.
			Return
		End Try

		GetTipLabel().Text = ResourceStrings.ScanningMachineClassesText()
		ThrowIfCancelled()

		Try
			CurrentKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(ResourceStrings.MachineClassesKeyName(), False)
			For Each ClassName As String In CurrentKey.GetSubKeyNames
				CurrentName = ClassName
				GetTipLabel().Text = ResourceStrings.ScanningMachineClassText() & CurrentName
				ThrowIfCancelled()
				' Only descendants of each class key are tested for emptiness.
				ScanEmptyKeys(Microsoft.Win32.Registry.LocalMachine, ResourceStrings.MachineClassesKeyPrefix() & CurrentName)
			Next
		Catch cancelled As ScanCancelException
			Throw
		Catch ex As Exception
			MessageForm.LogException(ex)
		End Try
	End Sub

	''' <summary>
	''' Tests each value name, after ROT13 through Encrypt, as a path; the result carries the raw
	''' name and the transformed text. The data of these values is not examined.
	''' </summary>
	Public Sub CheckValueNames(ByVal BaseKey As Microsoft.Win32.RegistryKey, ByVal OutKey As String)
		Try
			If CurrentKey IsNot Nothing Then CurrentKey.Close()
			' The key is opened with write access; if that is refused, the exception is logged and
			' none of its values are checked.
			CurrentKey = BaseKey.OpenSubKey(OutKey, True)
			For Each ValueName As String In CurrentKey.GetValueNames
				CurrentName = ValueName
				GetTipLabel().Text = ResourceStrings.ScanningKeyText() & OutKey & ResourceStrings.Backslash() & CurrentName
				ThrowIfCancelled()
				Try
					CurrentValue = Encrypt(CurrentName)
					If ExclusionRules.IsInvalidPath(CurrentValue) Then
						AddResult(BaseKey.Name, OutKey, CurrentName, CurrentValue, ResourceStrings.InvalidPathText(), ResourceStrings.ValueSection())
					End If
				Catch ex As Exception
					MessageForm.LogException(ex)
				End Try
			Next
		Catch cancelled As ScanCancelException
			Throw
		Catch ex As Exception
			MessageForm.LogException(ex)
		End Try
	End Sub

End Class
End Namespace
