Imports Microsoft.Win32

Namespace App.Settings
	Partial Friend Class ClassesRootScanner
		Inherits ScannerBase

		Public Sub New()
			IsEnabled = True
		End Sub

		''' <summary>
		''' Any error opening the key is logged and the id is treated as missing, so the caller
		''' reports it.
		''' </summary>
		Private Function ClassIdExists(ByVal id As String) As Boolean
			Try
				Using key As RegistryKey = Registry.ClassesRoot.OpenSubKey(Literals.IdKeyPrefix & id)
					Return key IsNot Nothing
				End Using
			Catch ex As FatalException
				Throw
			Catch exception1 As Exception
				ErrorLogger.Log(exception1)
				Return False
			End Try
		End Function

		Private Function ReadSubKeyNames(ByVal path As String) As String()
			Using key As RegistryKey = Registry.ClassesRoot.OpenSubKey(path)
				Return key.GetSubKeyNames()
			End Using
		End Function

		Private Function ReadDefaultValue(ByVal path As String) As String
			Using key As RegistryKey = Registry.ClassesRoot.OpenSubKey(path)
				Return CType(key.GetValue(Literals.Blank, Literals.Blank), String)
			End Using
		End Function

		''' <summary>
		''' Sets foundValue once any string value under the key is non-blank; the caller resets the
		''' flag before walking a key's tree. Only data failing the path check is reported.
		''' </summary>
		Private Sub CheckKeyValues(ByVal path As String)
			StatusLabel().Text = Literals.CheckingKeyStatus & path
			StatusLabel().Refresh()
			ProcessEvents()
			Try
				CurrentKey = Registry.ClassesRoot.OpenSubKey(path)
				For Each valueName As String In CurrentKey.GetValueNames()
					CurrentValue = Literals.Blank
					Try
						If CurrentKey.GetValueKind(valueName) = RegistryValueKind.String Then

							CurrentValue = CType(CurrentKey.GetValue(valueName, Literals.Blank), String)
						End If
					Catch ex As FatalException
						Throw
					Catch exception1 As Exception
						ErrorLogger.Log(exception1)
					End Try
					If CurrentValue <> Literals.Blank Then
						foundValue = True

						If PathChecker.IsInvalidPath(CurrentValue) Then
							AddIssue(Literals.ClassesRootCategory, path, valueName, CurrentValue, Literals.InvalidFileIssue)
						End If
					End If
				Next valueName
				CurrentKey.Close()
			Catch ex As FatalException
				Throw
			Catch exception2 As Exception
				ErrorLogger.Log(exception2)
			End Try
		End Sub

		''' <summary>
		''' Depth-first walk: each subkey is checked, then its own subkeys. A key that cannot be
		''' opened makes GetSubKeyNames fail; the error is logged and that branch is skipped.
		''' </summary>
		Private Sub CheckSubKeyValues(ByVal path As String)
			Try
				For Each subKeyName As String In ReadSubKeyNames(path)
					CheckKeyValues(path & Literals.PathSeparator & subKeyName)
					CheckSubKeyValues(path & Literals.PathSeparator & subKeyName)
					ProcessEvents()
				Next subKeyName
			Catch ex As FatalException
				Throw
			Catch exception1 As Exception
				ErrorLogger.Log(exception1)
			End Try
		End Sub

		''' <summary>
		''' Overwrites keysEmpty, so it reflects only the most recently checked subkey.
		''' </summary>
		Private Sub CheckUserKey(ByVal path As String)
			keysEmpty = HasNoValues(Registry.CurrentUser, path)
		End Sub

		''' <summary>
		''' Stops as soon as any subkey has values; keysEmpty must be True on entry, which the
		''' caller restores after each top-level key.
		''' </summary>
		Private Sub CheckUserSubKeys(ByVal path As String)
			Try
				For Each subKeyName As String In Registry.CurrentUser.OpenSubKey(path).GetSubKeyNames()
					If Not keysEmpty Then Return
					CheckUserKey(path & Literals.PathSeparator & subKeyName)
					CheckUserSubKeys(path & Literals.PathSeparator & subKeyName)
					ProcessEvents()
				Next subKeyName
			Catch ex As FatalException
				Throw
			Catch exception1 As Exception
				ErrorLogger.Log(exception1)
			End Try
		End Sub

		''' <summary>
		''' Reads the Blank-named value once; a failed read leaves it Blank, so the checks below
		''' treat the key as lacking it.
		''' </summary>
		Private Sub CheckClassKey(ByVal path As String)
			StatusLabel().Text = Literals.CheckingKeyStatus & path
			StatusLabel().Refresh()
			ProcessEvents()
			Try
				Dim defaultValue As String = Literals.Blank
				Try
					defaultValue = ReadDefaultValue(path)
				Catch exception1 As Exception
					ErrorLogger.Log(exception1)
				End Try

				Try
					' Endings are compared against the lower-cased path, so each ending literal
					' must be lower case to ever match.
					If path.ToLower.EndsWith(Literals.DefaultEnding1) AndAlso defaultValue = Literals.Blank Then AddIssue(Literals.ClassesRootCategory, path, Literals.Blank, Literals.Blank, Literals.MissingDefaultIssue1)
					If path.ToLower.EndsWith(Literals.DefaultEnding2) AndAlso defaultValue = Literals.Blank Then AddIssue(Literals.ClassesRootCategory, path, Literals.Blank, Literals.Blank, Literals.MissingDefaultIssue2)

					If path.ToLower.EndsWith(Literals.IdReferenceEnding) Then
						If defaultValue = Literals.Blank Then
							AddIssue(Literals.ClassesRootCategory, path, Literals.Blank, Literals.Blank, Literals.EmptyIdReferenceIssue)
						Else
							' Only data shaped like an id, from IdStart to IdEnd, is looked up;
							' other non-blank data passes unchecked.
							If defaultValue.StartsWith(Literals.IdStart) AndAlso defaultValue.EndsWith(Literals.IdEnd) Then
								If ClassIdExists(defaultValue) Then
								Else
									AddIssue(Literals.ClassesRootCategory, path, Literals.Blank, Literals.Blank, Literals.InvalidIdReferenceIssue)
								End If
							Else
							End If
						End If
					End If

					If path.ToLower.EndsWith(Literals.KeyReferenceEnding) Then
						If defaultValue = Literals.Blank Then
							AddIssue(Literals.ClassesRootCategory, path, Literals.Blank, Literals.Blank, Literals.EmptyKeyReferenceIssue)
						Else
							' The data must name an existing ClassesRoot key; blank data is
							' reported separately above.
							If Not Registry.ClassesRoot.OpenSubKey(defaultValue) Is Nothing Then
							Else
								AddIssue(Literals.ClassesRootCategory, path, Literals.Blank, defaultValue, Literals.InvalidKeyReferenceIssue)
							End If
						End If
					End If

					If path.ToLower.EndsWith(Literals.EmptyKeyEnding1) AndAlso IsKeyEmpty(Registry.ClassesRoot, path) Then AddIssue(Literals.ClassesRootCategory, path, Literals.Blank, Literals.Blank, Literals.EmptyKeyIssue1)
					If path.ToLower.EndsWith(Literals.EmptyKeyEnding2) AndAlso IsKeyEmpty(Registry.ClassesRoot, path) Then AddIssue(Literals.ClassesRootCategory, path, Literals.Blank, Literals.Blank, Literals.EmptyKeyIssue2)
					If path.ToLower.EndsWith(Literals.EmptyKeyEnding3) AndAlso IsKeyEmpty(Registry.ClassesRoot, path) Then AddIssue(Literals.ClassesRootCategory, path, Literals.Blank, Literals.Blank, Literals.EmptyKeyIssue3)
					If path.ToLower.EndsWith(Literals.EmptyKeyEnding4) AndAlso IsKeyEmpty(Registry.ClassesRoot, path) Then AddIssue(Literals.ClassesRootCategory, path, Literals.Blank, Literals.Blank, Literals.EmptyKeyIssue4)

					' Subkeys named as ids must exist under IdKeyPrefix. Other subkeys need
					' non-blank data, and if that data is id-shaped, its id key must exist too.
					If path.ToLower.EndsWith(Literals.IdListEnding) Then
						For Each subKeyName As String In ReadSubKeyNames(path)
							If subKeyName.StartsWith(Literals.IdStart) AndAlso subKeyName.EndsWith(Literals.IdEnd) Then
								If Not Registry.ClassesRoot.OpenSubKey(Literals.IdKeyPrefix & subKeyName) Is Nothing Then
								Else
									AddIssue(Literals.ClassesRootCategory, path & Literals.PathSeparator & subKeyName, Literals.Blank, Literals.Blank, Literals.MissingIdIssue)
								End If
							Else
								defaultValue = ReadDefaultValue(path & Literals.PathSeparator & subKeyName)
								If defaultValue = Literals.Blank Then
									AddIssue(Literals.ClassesRootCategory, path & Literals.PathSeparator & subKeyName, Literals.Blank, Literals.Blank, Literals.MissingIdIssue)
								Else
									' Passes when the data is not id-shaped or its id key exists;
									' only id-shaped data without a key is reported.
									If Not (defaultValue.StartsWith(Literals.IdStart) AndAlso defaultValue.EndsWith(Literals.IdEnd)) OrElse Not Registry.ClassesRoot.OpenSubKey(Literals.IdKeyPrefix & defaultValue) Is Nothing Then
									Else
										AddIssue(Literals.ClassesRootCategory, path & Literals.PathSeparator & subKeyName, Literals.Blank, defaultValue, Literals.InvalidIdIssue)
									End If
								End If
							End If
						Next subKeyName
					End If
				Catch ex As FatalException
					Throw
				Catch exception2 As Exception
					ErrorLogger.Log(exception2)
				End Try

				' This value scan sits outside the try above, so it still runs when the reference
				' checks fail. Any non-blank string value sets foundClassValue for
				' ScanClassesRoot.
				CurrentKey = Registry.ClassesRoot.OpenSubKey(path)
				For Each valueName As String In CurrentKey.GetValueNames()
					CurrentValue = Literals.Blank
					Try
						If CurrentKey.GetValueKind(valueName) = RegistryValueKind.String Then

							CurrentValue = CType(CurrentKey.GetValue(valueName, Literals.Blank), String)
						End If
					Catch ex As FatalException
						Throw
					Catch exception3 As Exception
						ErrorLogger.Log(exception3)
					End Try
					If CurrentValue <> Literals.Blank Then
						foundClassValue = True

						If PathChecker.IsInvalidPath(CurrentValue) Then
							AddIssue(Literals.ClassesRootCategory, path, valueName, CurrentValue, Literals.InvalidClassFileIssue)
						End If
					End If
				Next valueName
				CurrentKey.Close()
			Catch ex As FatalException
				Throw
			Catch exception4 As Exception
				ErrorLogger.Log(exception4)
			End Try
		End Sub

		''' <summary>
		''' Same depth-first walk as CheckSubKeyValues, but running the full class checks on every
		''' subkey.
		''' </summary>
		Private Sub CheckClassSubKeys(ByVal path As String)
			Try
				For Each subKeyName As String In ReadSubKeyNames(path)
					CheckClassKey(path & Literals.PathSeparator & subKeyName)
					CheckClassSubKeys(path & Literals.PathSeparator & subKeyName)
					ProcessEvents()
				Next subKeyName
			Catch ex As FatalException
				Throw
			Catch exception1 As Exception
				ErrorLogger.Log(exception1)
			End Try
		End Sub

		''' <summary>
		''' ClassesRoot and the user class keys are fully scanned before the user value lists.
		''' </summary>
		Protected Overrides Sub StartScan()
			ScanClassesRoot()
			ScanUserKeysWithValues()
		End Sub

		''' <summary>
		''' Phase one walks each top-level ClassesRoot key except eight skipped names; phase two
		''' checks the keys under UserClassesKeyPath for emptiness.
		''' </summary>
		Public Sub ScanClassesRoot()
			StatusLabel().Text = Literals.ClassesRootScanStatus
			StatusLabel().Refresh()
			ProcessEvents()
			Try
				For Each keyName As String In Registry.ClassesRoot.GetSubKeyNames()
					CurrentKeyName = keyName
					Try
						' Names are lower-cased before comparing, so the skipped-key literals must
						' be lower case.
						If CurrentKeyName.ToLower <> Literals.SkippedKey1 AndAlso CurrentKeyName.ToLower <> Literals.SkippedKey2 AndAlso CurrentKeyName.ToLower <> Literals.SkippedKey3 AndAlso CurrentKeyName.ToLower <> Literals.SkippedKey4 AndAlso CurrentKeyName.ToLower <> Literals.SkippedKey5 AndAlso CurrentKeyName.ToLower <> Literals.SkippedKey6 AndAlso CurrentKeyName.ToLower <> Literals.SkippedKey7 AndAlso CurrentKeyName.ToLower <> Literals.SkippedKey8 Then
							StatusLabel().Text = Literals.CheckingClassStatus & CurrentKeyName
							StatusLabel().Refresh()
							ProcessEvents()

							' An empty top-level key is reported at once and not walked further.
							If IsKeyEmpty(Registry.ClassesRoot, CurrentKeyName) Then
								AddIssue(Literals.ClassesRootCategory, CurrentKeyName, Literals.Blank, Literals.Blank, Literals.EmptyClassKeyIssue)
							Else
								If Not CurrentKeyName.StartsWith(Literals.ReferencingKeyPrefix) Then
									' Reset per key so the flag tells whether this key's own tree
									' held a non-blank string value, not an earlier key's.
									foundClassValue = False

									CheckClassKey(CurrentKeyName)
									CheckClassSubKeys(CurrentKeyName)
									If foundClassValue Then
									Else
										AddIssue(Literals.ClassesRootCategory, CurrentKeyName, Literals.Blank, Literals.Blank, Literals.NoClassValuesIssue)
									End If
								Else
									' For prefixed keys, non-blank Blank-named data must name an
									' existing ClassesRoot key; without such data, the key's tree
									' must hold some non-blank string value.
									CurrentKey = Registry.ClassesRoot.OpenSubKey(CurrentKeyName)
									If CurrentKey.GetValue(Literals.Blank, Literals.Blank) <> Literals.Blank Then
										If Not Registry.ClassesRoot.OpenSubKey(CType(CurrentKey.GetValue(Literals.Blank, Literals.Blank), String)) Is Nothing Then
										Else
											AddIssue(Literals.ClassesRootCategory, CurrentKeyName, Literals.Blank, CType(CurrentKey.GetValue(Literals.Blank, Literals.Blank), String), Literals.InvalidReferenceIssue)
										End If
									Else
										foundValue = False
										CheckKeyValues(CurrentKeyName)
										CheckSubKeyValues(CurrentKeyName)
										If foundValue Then
										Else
											AddIssue(Literals.ClassesRootCategory, CurrentKeyName, Literals.Blank, Literals.Blank, Literals.NoValuesIssue)
										End If
									End If
								End If
							End If
						End If
					Catch ex As FatalException
						Throw
					Catch exception1 As Exception
						ErrorLogger.Log(exception1)
					End Try

				Next keyName
			Catch ex As FatalException
				Throw
			Catch exception2 As Exception
				ErrorLogger.Log(exception2)
			End Try
			StatusLabel().Text = Literals.UserClassesScanStatus
			StatusLabel().Refresh()
			ProcessEvents()
			Try
				' If UserClassesKeyPath is missing, OpenSubKey returns Nothing and the outer Catch
				' logs it, skipping this phase.
				For Each keyName As String In Registry.CurrentUser.OpenSubKey(Literals.UserClassesKeyPath).GetSubKeyNames()
					CurrentKeyName = keyName
					Try
						StatusLabel().Text = Literals.CheckingUserKeyStatus & CurrentKeyName
						StatusLabel().Refresh()
						ProcessEvents()
						If IsKeyEmpty(Registry.CurrentUser, Literals.UserClassesKeyPrefix & CurrentKeyName) Then
							AddIssue(Literals.CurrentUserCategory, Literals.UserClassesKeyPrefix & CurrentKeyName, Literals.Blank, Literals.Blank, Literals.EmptyUserKeyIssue)
						Else
							' A key with no values of its own is reported only when no subkey
							' anywhere below it has values either.
							If HasNoValues(Registry.CurrentUser, Literals.UserClassesKeyPrefix & CurrentKeyName) Then
								CheckUserSubKeys(Literals.UserClassesKeyPrefix & CurrentKeyName)
								If keysEmpty Then
									AddIssue(Literals.CurrentUserCategory, Literals.UserClassesKeyPrefix & CurrentKeyName, Literals.Blank, Literals.Blank, Literals.EmptyUserKeyIssue)
								End If
								' Restored for the next key because CheckUserSubKeys returns at
								' once while keysEmpty is False.
								keysEmpty = True
							End If
						End If
					Catch ex As FatalException
						Throw
					Catch exception3 As Exception
						ErrorLogger.Log(exception3)
					End Try
				Next keyName
			Catch ex As FatalException
				Throw
			Catch exception4 As Exception
				ErrorLogger.Log(exception4)
			End Try
		End Sub

		''' <summary>
		''' For each user class key both value lists are checked; a key where neither list exists or
		''' holds values is reported as a whole.
		''' </summary>
		Public Sub ScanUserKeysWithValues()
			StatusLabel().Text = Literals.UserValuesScanStatus
			StatusLabel().Refresh()
			ProcessEvents()
			Dim subKeyNames As String()
			Dim userKey As RegistryKey
			Dim foundFirstValues, foundSecondValues As Boolean
			Dim valueName, valueData As String
			Try
				CurrentKey = Registry.CurrentUser.OpenSubKey(Literals.UserClassesKeyPath)
				subKeyNames = CurrentKey.GetSubKeyNames()
				For index As Integer = 0 To subKeyNames.Length - 1
					foundFirstValues = False
					foundSecondValues = False
					CurrentKeyName = subKeyNames(index)
					StatusLabel().Text = Literals.CheckingUserValuesStatus & CurrentKeyName
					StatusLabel().Refresh()
					ProcessEvents()

					Try
						userKey = Registry.CurrentUser.OpenSubKey(Literals.UserClassesKeyPrefix & CurrentKeyName & Literals.FirstValueListKey)
						If userKey Is Nothing Then
							foundFirstValues = False
						ElseIf HasNoValues(Registry.CurrentUser, Literals.UserClassesKeyPrefix & CurrentKeyName & Literals.FirstValueListKey) Then
							foundFirstValues = False
						Else
							foundFirstValues = True

							For Each valueName In userKey.GetValueNames()
								Try
									' Every value except IgnoredValueName must hold data naming an
									' existing key under ApplicationKeyPrefix; blank data is
									' reported too.
									If valueName.ToLower <> Literals.IgnoredValueName Then
										valueData = CType(userKey.GetValue(valueName, Literals.Blank), String)
										If valueData = Literals.Blank Then
											AddIssue(Literals.CurrentUserCategory, Literals.UserClassesKeyPrefix & CurrentKeyName & Literals.FirstValueListKey, valueName, Literals.Blank, Literals.InvalidReferenceIssue)
										Else
											If Not Registry.ClassesRoot.OpenSubKey(Literals.ApplicationKeyPrefix & valueData) Is Nothing Then
											Else
												AddIssue(Literals.CurrentUserCategory, Literals.UserClassesKeyPrefix & CurrentKeyName & Literals.FirstValueListKey, valueName, valueData, Literals.InvalidReferenceIssue)
											End If
										End If
									End If
								Catch ex As FatalException
									Throw
								Catch exception1 As Exception
									ErrorLogger.Log(exception1)
								End Try
							Next valueName
						End If
					Catch ex As FatalException
						Throw
					Catch exception2 As Exception
						ErrorLogger.Log(exception2)
					End Try

					Try
						userKey = Registry.CurrentUser.OpenSubKey(Literals.UserClassesKeyPrefix & CurrentKeyName & Literals.SecondValueListKey)
						If userKey Is Nothing Then
							foundSecondValues = False
						ElseIf HasNoValues(Registry.CurrentUser, Literals.UserClassesKeyPrefix & CurrentKeyName & Literals.SecondValueListKey) Then
							foundSecondValues = False
						Else
							foundSecondValues = True

							For Each listedName As String In userKey.GetValueNames()
								Try
									' In this list the value names themselves must be existing
									' ClassesRoot keys; the data is never read.
									If Not Registry.ClassesRoot.OpenSubKey(listedName) Is Nothing Then
									Else
										AddIssue(Literals.CurrentUserCategory, Literals.UserClassesKeyPrefix & CurrentKeyName & Literals.SecondValueListKey, listedName, Literals.Blank, Literals.InvalidReferenceIssue)
									End If
								Catch ex As FatalException
									Throw
								Catch exception3 As Exception
									ErrorLogger.Log(exception3)
								End Try
							Next listedName
						End If
					Catch ex As FatalException
						Throw
					Catch exception4 As Exception
						ErrorLogger.Log(exception4)
					End Try

					' Both flags are reset per key, so this reflects only the current key's two
					' lists.
					If Not foundFirstValues AndAlso Not foundSecondValues Then AddIssue(Literals.CurrentUserCategory, Literals.UserClassesKeyPrefix & CurrentKeyName, Literals.Blank, Literals.Blank, Literals.InvalidReferenceIssue)
				Next index
			Catch ex As FatalException
				Throw
			Catch exception5 As Exception
				ErrorLogger.Log(exception5)
			End Try
		End Sub

	End Class
End Namespace
