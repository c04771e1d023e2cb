' Walks three branches of HKEY_CLASSES_ROOT, the class, type library and interface keys named by
' ResourceStrings, and reports entries whose references do not resolve. ScanClassesRoot lists each
' branch's immediate subkeys and hands each one to a recursive ScanXxxKey method. That method
' visits every descendant and passes its full path to the matching CheckXxxKey method. The check
' methods choose rules by the ending of the lowercased path and read the key's default value. They
' call AddResult when that value is unset, is GUID-shaped but AnonymousFile cannot find it, or is
' a path or key name that fails its test. Every level logs ordinary exceptions and carries on, but
' rethrows ScanCancelException, so a cancel raised by ThrowIfCancelled unwinds the whole scan.
Imports NorlaRia.Base

Namespace RegistryCleanup
Friend Class ClassesRootScanner : Inherits RegistryScannerBase

	''' <summary>
	''' Marks the scanner as enabled from construction; the flag itself is inherited from
	''' RegistryScannerBase.
	''' </summary>
	Public Sub New()
		ScanEnabled = True
	End Sub

#Region "AnonymousFile"

	''' <summary>
	''' Decides whether a GUID-shaped value resolves inside HKEY_CLASSES_ROOT. It returns True for
	''' the NullGuid value, or when a key exists under the class, interface or type library prefix,
	''' and False only when all three lookups miss. Callers report a result on False. An ordinary
	''' exception is logged and leaves bRet False, so a lookup that fails counts as unresolved; a
	''' cancel is rethrown.
	''' </summary>
	Private Function AnonymousFile(ByVal FileName As String) As Boolean
		Dim bRet As Boolean = False
		Try
			' The null GUID is accepted outright, so references to it are never reported.
			If FileName = ResourceStrings.NullGuid() Then Return True

			' The AndAlso chain stops at the first prefix whose key exists, so the later lookups
			' run only when the earlier ones miss.
			If Not ClassesRootKeyExists(ResourceStrings.ClassKeyPrefix() & FileName) AndAlso _
				Not ClassesRootKeyExists(ResourceStrings.InterfaceKeyPrefix() & FileName) AndAlso _
				Not ClassesRootKeyExists(ResourceStrings.TypeLibKeyPrefix() & FileName) Then Return False
			bRet = True
		Catch cancelled As ScanCancelException
			Throw
		Catch ex As Exception
			MessageForm.LogException(ex)
		End Try
		Return bRet
	End Function

	''' <summary>
	''' OpenSubKey returns Nothing for an absent key, and the Using block skips disposal of Nothing,
	''' so a missing key yields False instead of an exception; an existing key is closed at once.
	''' </summary>
	Private Function ClassesRootKeyExists(ByVal KeyName As String) As Boolean
		Using Key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(KeyName)
			Return Key IsNot Nothing
		End Using
	End Function

	''' <summary>
	''' Reads the value whose name is ResourceStrings.EmptyValue() and falls back to that same
	''' string when the value is absent, so callers detect "not set" by comparing with EmptyValue. A
	''' missing key leaves Key as Nothing, and the GetValue call then throws. CStr throws for data
	''' kinds it cannot convert. The calling check logs either error.
	''' </summary>
	Private Function ReadDefaultValue(ByVal KeyName As String) As String
		Using Key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(KeyName, False)
			Return CStr(Key.GetValue(ResourceStrings.EmptyValue(), ResourceStrings.EmptyValue()))
		End Using
	End Function

	''' <summary>
	''' Returns only the immediate child names; an absent key makes the call throw, which the caller
	''' logs before moving on.
	''' </summary>
	Private Function ReadSubKeyNames(ByVal KeyName As String) As String()
		Using Key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(KeyName, False)
			Return Key.GetSubKeyNames()
		End Using
	End Function

#End Region


	''' <summary>
	''' Runs three passes in fixed order: class keys, then type libraries, then interfaces. Each
	''' pass has its own outer Try, so a branch that cannot be listed is logged and the next pass
	''' still runs. Each entry has its own inner Try, so one bad entry is logged and the loop
	''' continues. Cancellation is checked before and after every entry.
	''' </summary>
	Private Sub ScanClassesRoot()
		GetTipLabel().Text = ResourceStrings.ScanningClassesRootText()
		ThrowIfCancelled()
		Try
			' The class pass sends the bare subkey name as ClassId alongside the full path;
			' CheckClassKey uses ClassId to report server problems against the top-level class key
			' rather than the nested key where they were found.
			Dim saFileExtensionSubKeys As String() = ReadSubKeyNames(ResourceStrings.ClassKeyName())
			For index As Integer = 0 To saFileExtensionSubKeys.Length - 1
				CurrentName = saFileExtensionSubKeys(index)
				GetTipLabel().Text = ResourceStrings.ScanningClassText() & CurrentName
				ThrowIfCancelled()

				Try
					ScanClassKey(CurrentName, ResourceStrings.ClassKeyPrefix() & CurrentName)
					ThrowIfCancelled()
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

		Try
			Dim saApplicationSubKeys As String() = ReadSubKeyNames(ResourceStrings.TypeLibKeyName())
			For index As Integer = 0 To saApplicationSubKeys.Length - 1
				CurrentName = saApplicationSubKeys(index)
				GetTipLabel().Text = ResourceStrings.ScanningTypeLibText() & CurrentName
				ThrowIfCancelled()

				Try
					' Type library and interface checks report the nested key itself, so only the
					' full path is passed.
					ScanTypeLibKey(ResourceStrings.TypeLibKeyPrefix() & CurrentName)
					ThrowIfCancelled()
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

		Try
			Dim saAllFilesSubKeys As String() = ReadSubKeyNames(ResourceStrings.InterfaceKeyName())
			For index As Integer = 0 To saAllFilesSubKeys.Length - 1
				CurrentName = saAllFilesSubKeys(index)
				GetTipLabel().Text = ResourceStrings.ScanningInterfaceText() & CurrentName
				ThrowIfCancelled()

				Try
					ScanInterfaceKey(ResourceStrings.InterfaceKeyPrefix() & CurrentName)
					ThrowIfCancelled()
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
	''' Applies every rule whose suffix matches the end of the lowercased path. The blocks are
	''' separate Ifs, not ElseIfs, and each has its own Try, so one failing read does not stop the
	''' rest. Only KeyName is lowered, so suffix strings must be lowercase to match. Example: for
	''' class X with descendant Y, ScanClassKey passes ClassId X and KeyName ClassKeyPrefix &amp; X
	''' &amp; Backslash &amp; Y.
	''' </summary>
	Private Sub CheckClassKey(ByVal ClassId As String, ByVal KeyName As String)
		Try
			Dim ExtensionKey As String
			If KeyName.ToLower.EndsWith(ResourceStrings.ServerSuffix()) Then

				' An empty server key is reported at its own path, separately from any problem
				' with its default value.
				If IsEmptyRegistryKey(Microsoft.Win32.Registry.ClassesRoot, KeyName) Then AddResult(ResourceStrings.ClassesRootName(), KeyName, ResourceStrings.EmptyValue(), ResourceStrings.EmptyValue(), ResourceStrings.EmptyServerKeyText(), ResourceStrings.KeySection())

				Try

					ExtensionKey = ReadDefaultValue(KeyName)
					' An unset server default value is not reported; only a value that is present
					' but does not resolve is reported.
					If ExtensionKey <> ResourceStrings.EmptyValue() Then
						' GUID-shaped values, bracketed by GuidStart and GuidEnd, go through
						' AnonymousFile, and anything else is judged as a file path by
						' IsInvalidPath. Both outcomes are reported against ClassKeyPrefix &
						' ClassId, not KeyName.
						If ExtensionKey.StartsWith(ResourceStrings.GuidStart()) AndAlso ExtensionKey.EndsWith(ResourceStrings.GuidEnd()) Then
							If Not AnonymousFile(ExtensionKey) Then AddResult(ResourceStrings.ClassesRootName(), ResourceStrings.ClassKeyPrefix() & ClassId, ResourceStrings.EmptyValue(), ExtensionKey, ResourceStrings.MissingServerText(), ResourceStrings.KeySection())
						Else
							If ExclusionRules.IsInvalidPath(ExtensionKey) Then AddResult(ResourceStrings.ClassesRootName(), ResourceStrings.ClassKeyPrefix() & ClassId, ResourceStrings.EmptyValue(), ExtensionKey, ResourceStrings.MissingServerText(), ResourceStrings.KeySection())
						End If
					End If

				Catch cancelled As ScanCancelException
					Throw
				Catch ex As Exception
					MessageForm.LogException(ex)
				End Try

			End If

			' ProgId values are tested three ways: unset is reported as empty, a GUID-shaped value
			' goes through AnonymousFile, and any other text must name an existing key directly
			' under HKEY_CLASSES_ROOT.
			If KeyName.ToLower.EndsWith(ResourceStrings.ProgIdSuffix()) Then
				Try
					ExtensionKey = ReadDefaultValue(KeyName)
					''-- The default value is not set
					If ExtensionKey = ResourceStrings.EmptyValue() Then
						AddResult(ResourceStrings.ClassesRootName(), KeyName, ResourceStrings.EmptyValue(), ResourceStrings.EmptyValue(), ResourceStrings.EmptyProgIdText(), ResourceStrings.KeySection())
					ElseIf ExtensionKey.StartsWith(ResourceStrings.GuidStart()) AndAlso ExtensionKey.EndsWith(ResourceStrings.GuidEnd()) Then
						If Not AnonymousFile(ExtensionKey) Then AddResult(ResourceStrings.ClassesRootName(), KeyName, ResourceStrings.EmptyValue(), ExtensionKey, ResourceStrings.MissingProgIdText(), ResourceStrings.KeySection())
					Else
						Try
							If Not ClassesRootKeyExists(ExtensionKey) Then
								AddResult(ResourceStrings.ClassesRootName(), KeyName, ResourceStrings.EmptyValue(), ExtensionKey, ResourceStrings.MissingProgIdText(), ResourceStrings.KeySection())
							End If
						Catch cancelled As ScanCancelException
							Throw
						Catch ex As Exception
							MessageForm.LogException(ex)
						End Try

					End If
				Catch cancelled As ScanCancelException
					Throw
				Catch ex As Exception
					MessageForm.LogException(ex)
				End Try
			End If

			' Uses the same three-way test as the ProgId block, but both failure cases share
			' InvalidReferenceText.
			If KeyName.ToLower.EndsWith(ResourceStrings.IndependentProgIdSuffix()) Then
				Try
					ExtensionKey = ReadDefaultValue(KeyName)
					''-- The default value is not set
					If ExtensionKey = ResourceStrings.EmptyValue() Then
						AddResult(ResourceStrings.ClassesRootName(), KeyName, ResourceStrings.EmptyValue(), ResourceStrings.EmptyValue(), ResourceStrings.EmptyIndependentProgIdText(), ResourceStrings.KeySection())
					ElseIf ExtensionKey.StartsWith(ResourceStrings.GuidStart()) AndAlso ExtensionKey.EndsWith(ResourceStrings.GuidEnd()) Then
						If Not AnonymousFile(ExtensionKey) Then AddResult(ResourceStrings.ClassesRootName(), KeyName, ResourceStrings.EmptyValue(), ExtensionKey, ResourceStrings.InvalidReferenceText(), ResourceStrings.KeySection())
					Else
						Try
							If Not ClassesRootKeyExists(ExtensionKey) Then
								AddResult(ResourceStrings.ClassesRootName(), KeyName, ResourceStrings.EmptyValue(), ExtensionKey, ResourceStrings.InvalidReferenceText(), ResourceStrings.KeySection())
							End If
						Catch cancelled As ScanCancelException
							Throw
						Catch ex As Exception
							MessageForm.LogException(ex)
						End Try
					End If
				Catch cancelled As ScanCancelException
					Throw
				Catch ex As Exception
					MessageForm.LogException(ex)
				End Try
			End If

			' Type library values are checked only when GUID-shaped; the ElseIf folds the
			' AnonymousFile test into its condition, so a non-GUID value passes silently.
			If KeyName.ToLower.EndsWith(ResourceStrings.TypeLibSuffix()) Then
				Try
					ExtensionKey = ReadDefaultValue(KeyName)
					''-- The default value is not set
					If ExtensionKey = ResourceStrings.EmptyValue() Then
						AddResult(ResourceStrings.ClassesRootName(), KeyName, ResourceStrings.EmptyValue(), ResourceStrings.EmptyValue(), ResourceStrings.EmptyTypeLibText(), ResourceStrings.KeySection())
					ElseIf ExtensionKey.StartsWith(ResourceStrings.GuidStart()) AndAlso ExtensionKey.EndsWith(ResourceStrings.GuidEnd()) AndAlso Not AnonymousFile(ExtensionKey) Then
						AddResult(ResourceStrings.ClassesRootName(), KeyName, ResourceStrings.EmptyValue(), ExtensionKey, ResourceStrings.InvalidReferenceText(), ResourceStrings.KeySection())
					End If
				Catch cancelled As ScanCancelException
					Throw
				Catch ex As Exception
					MessageForm.LogException(ex)
				End Try
			End If

			' The LocalServer, DefaultIcon and Handler blocks share one shape: an unset value is
			' reported as empty, and any other value is judged only as a path by IsInvalidPath,
			' with no GUID handling.
			If KeyName.ToLower.EndsWith(ResourceStrings.LocalServerSuffix()) Then
				Try
					ExtensionKey = ReadDefaultValue(KeyName)
					''- The default value is not set
					If ExtensionKey = ResourceStrings.EmptyValue() Then
						AddResult(ResourceStrings.ClassesRootName(), KeyName, ResourceStrings.EmptyValue(), ResourceStrings.EmptyValue(), ResourceStrings.EmptyLocalServerText(), ResourceStrings.KeySection())
					ElseIf ExclusionRules.IsInvalidPath(ExtensionKey) Then
						AddResult(ResourceStrings.ClassesRootName(), KeyName, ResourceStrings.EmptyValue(), ExtensionKey, ResourceStrings.MissingLocalServerText(), ResourceStrings.KeySection())
					End If
				Catch cancelled As ScanCancelException
					Throw
				Catch ex As Exception
					MessageForm.LogException(ex)
				End Try
			End If

			If KeyName.ToLower.EndsWith(ResourceStrings.DefaultIconSuffix()) Then
				Try
					ExtensionKey = ReadDefaultValue(KeyName)
					''- The default value is not set
					If ExtensionKey = ResourceStrings.EmptyValue() Then
						AddResult(ResourceStrings.ClassesRootName(), KeyName, ResourceStrings.EmptyValue(), ResourceStrings.EmptyValue(), ResourceStrings.EmptyDefaultIconText(), ResourceStrings.KeySection())
					ElseIf ExclusionRules.IsInvalidPath(ExtensionKey) Then
						AddResult(ResourceStrings.ClassesRootName(), KeyName, ResourceStrings.EmptyValue(), ExtensionKey, ResourceStrings.MissingDefaultIconText(), ResourceStrings.KeySection())
					End If
				Catch cancelled As ScanCancelException
					Throw
				Catch ex As Exception
					MessageForm.LogException(ex)
				End Try
			End If

			If KeyName.ToLower.EndsWith(ResourceStrings.HandlerSuffix()) Then
				Try
					ExtensionKey = ReadDefaultValue(KeyName)
					''- The default value is not set
					If ExtensionKey = ResourceStrings.EmptyValue() Then
						AddResult(ResourceStrings.ClassesRootName(), KeyName, ResourceStrings.EmptyValue(), ResourceStrings.EmptyValue(), ResourceStrings.EmptyHandlerText(), ResourceStrings.KeySection())
					ElseIf ExclusionRules.IsInvalidPath(ExtensionKey) Then
						AddResult(ResourceStrings.ClassesRootName(), KeyName, ResourceStrings.EmptyValue(), ExtensionKey, ResourceStrings.MissingHandlerText(), ResourceStrings.KeySection())
					End If
				Catch cancelled As ScanCancelException
					Throw
				Catch ex As Exception
					MessageForm.LogException(ex)
				End Try
			End If

			' TreatAs is checked only for GUID targets: unset is reported, a GUID-shaped value
			' that AnonymousFile cannot find is reported as invalid, and other text passes.
			If KeyName.ToLower.EndsWith(ResourceStrings.TreatAsSuffix()) Then
				Try
					ExtensionKey = ReadDefaultValue(KeyName)
					''- The default value is not set
					If ExtensionKey = ResourceStrings.EmptyValue() Then
						AddResult(ResourceStrings.ClassesRootName(), KeyName, ResourceStrings.EmptyValue(), ResourceStrings.EmptyValue(), ResourceStrings.EmptyTreatAsText(), ResourceStrings.KeySection())
					ElseIf ExtensionKey.StartsWith(ResourceStrings.GuidStart()) AndAlso ExtensionKey.EndsWith(ResourceStrings.GuidEnd()) AndAlso Not AnonymousFile(ExtensionKey) Then
						AddResult(ResourceStrings.ClassesRootName(), KeyName, ResourceStrings.EmptyValue(), ExtensionKey, ResourceStrings.InvalidTreatAsText(), ResourceStrings.KeySection())
					End If
				Catch cancelled As ScanCancelException
					Throw
				Catch ex As Exception
					MessageForm.LogException(ex)
				End Try
			End If

			' AutoConvert combines both tests: a GUID-shaped value goes to AnonymousFile, any
			' other non-empty value goes to IsInvalidPath, and either failure uses
			' InvalidAutoConvertText.
			If KeyName.ToLower.EndsWith(ResourceStrings.AutoConvertSuffix()) Then
				Try
					ExtensionKey = ReadDefaultValue(KeyName)
					''- The default value is not set
					If ExtensionKey = ResourceStrings.EmptyValue() Then
						AddResult(ResourceStrings.ClassesRootName(), KeyName, ResourceStrings.EmptyValue(), ResourceStrings.EmptyValue(), ResourceStrings.EmptyAutoConvertText(), ResourceStrings.KeySection())
					ElseIf ExtensionKey.StartsWith(ResourceStrings.GuidStart()) AndAlso ExtensionKey.EndsWith(ResourceStrings.GuidEnd()) Then
						If Not AnonymousFile(ExtensionKey) Then AddResult(ResourceStrings.ClassesRootName(), KeyName, ResourceStrings.EmptyValue(), ExtensionKey, ResourceStrings.InvalidAutoConvertText(), ResourceStrings.KeySection())
					ElseIf ExclusionRules.IsInvalidPath(ExtensionKey) Then
						AddResult(ResourceStrings.ClassesRootName(), KeyName, ResourceStrings.EmptyValue(), ExtensionKey, ResourceStrings.InvalidAutoConvertText(), ResourceStrings.KeySection())
					End If
				Catch cancelled As ScanCancelException
					Throw
				Catch ex As Exception
					MessageForm.LogException(ex)
				End Try
			End If

		Catch cancelled As ScanCancelException
			Throw
		Catch ex As Exception
			MessageForm.LogException(ex)
		End Try
	End Sub


	''' <summary>
	''' Walks every descendant of KeyName depth-first, checking each child before visiting its own
	''' children. ClassId is carried down unchanged, so findings at any depth still name the
	''' top-level class. A child that throws is logged and its siblings are still visited.
	''' </summary>
	Private Sub ScanClassKey(ByVal ClassId As String, ByVal KeyName As String)
		Try
			For Each SubKeyName As String In ReadSubKeyNames(KeyName)
				Try
					CheckClassKey(ClassId, KeyName & ResourceStrings.Backslash() & SubKeyName)
					ScanClassKey(ClassId, KeyName & ResourceStrings.Backslash() & SubKeyName)
					ThrowIfCancelled()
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
	''' Interface subkeys get two rules, and a non-GUID value is reported by neither. A GUID-shaped
	''' type library value is looked up only under TypeLibKeyPrefix, whereas AnonymousFile accepts a
	''' match under any of three prefixes. A GUID-shaped proxy stub value goes through
	''' AnonymousFile.
	''' </summary>
	Private Sub CheckInterfaceKey(ByVal KeyName As String)
		Try
			Dim ExtensionKey As String
			If KeyName.ToLower.EndsWith(ResourceStrings.TypeLibSuffix()) Then
				Try
					ExtensionKey = ReadDefaultValue(KeyName)
					''-- The default value is not set
					If ExtensionKey = ResourceStrings.EmptyValue() Then
						AddResult(ResourceStrings.ClassesRootName(), KeyName, ResourceStrings.EmptyValue(), ResourceStrings.EmptyValue(), ResourceStrings.EmptyTypeLibText(), ResourceStrings.KeySection())
					ElseIf ExtensionKey.StartsWith(ResourceStrings.GuidStart()) AndAlso ExtensionKey.EndsWith(ResourceStrings.GuidEnd()) Then
						Try
							If Not ClassesRootKeyExists(ResourceStrings.TypeLibKeyPrefix() & ExtensionKey) Then
								AddResult(ResourceStrings.ClassesRootName(), KeyName, ResourceStrings.EmptyValue(), ExtensionKey, ResourceStrings.MissingTypeLibText(), ResourceStrings.KeySection())
							End If
						Catch ex As Exception
							MessageForm.LogException(ex)
						End Try
					End If
				Catch ex As Exception
					MessageForm.LogException(ex)
				End Try
			End If

			If KeyName.ToLower.EndsWith(ResourceStrings.ProxyStubSuffix()) Then
				Try
					ExtensionKey = ReadDefaultValue(KeyName)
					''-- The default value is not set
					If ExtensionKey = ResourceStrings.EmptyValue() Then
						AddResult(ResourceStrings.ClassesRootName(), KeyName, ResourceStrings.EmptyValue(), ResourceStrings.EmptyValue(), ResourceStrings.EmptyProxyStubText(), ResourceStrings.KeySection())
					ElseIf ExtensionKey.StartsWith(ResourceStrings.GuidStart()) AndAlso ExtensionKey.EndsWith(ResourceStrings.GuidEnd()) AndAlso Not AnonymousFile(ExtensionKey) Then
						AddResult(ResourceStrings.ClassesRootName(), KeyName, ResourceStrings.EmptyValue(), ExtensionKey, ResourceStrings.InvalidProxyStubText(), ResourceStrings.KeySection())
					End If
				Catch ex As Exception
					MessageForm.LogException(ex)
				End Try
			End If

		Catch cancelled As ScanCancelException
			Throw
		Catch ex As Exception
			MessageForm.LogException(ex)
		End Try
	End Sub

	''' <summary>
	''' Recursion follows the same pattern as ScanClassKey. Child checks and deeper calls catch
	''' their own errors, so these handlers mostly see a failure to list this key's subkeys, which
	''' they log and then return.
	''' </summary>
	Private Sub ScanInterfaceKey(ByVal KeyName As String)
		Try
			Try
				For Each SubKeyName As String In ReadSubKeyNames(KeyName)
					CheckInterfaceKey(KeyName & ResourceStrings.Backslash() & SubKeyName)
					ScanInterfaceKey(KeyName & ResourceStrings.Backslash() & SubKeyName)
					ThrowIfCancelled()
				Next
			Catch cancelled As ScanCancelException
				Throw
			Catch ex As Exception
				MessageForm.LogException(ex)
			End Try
		Catch cancelled As ScanCancelException
			Throw
		Catch ex As Exception
			MessageForm.LogException(ex)
		End Try
	End Sub

	''' <summary>
	''' Handles the library path and help directory rules: an unset value is reported as empty, and
	''' any other value is judged as a file system path by IsInvalidPath.
	''' </summary>
	Private Sub CheckTypeLibKey(ByVal KeyName As String)
		Try
			Dim ExtensionKey As String
			If KeyName.ToLower.EndsWith(ResourceStrings.LibraryPathSuffix()) Then
				Try
					ExtensionKey = ReadDefaultValue(KeyName)
					''-- The default value is not set
					If ExtensionKey = ResourceStrings.EmptyValue() Then
						AddResult(ResourceStrings.ClassesRootName(), KeyName, ResourceStrings.EmptyValue(), ResourceStrings.EmptyValue(), ResourceStrings.EmptyLibraryPathText(), ResourceStrings.KeySection())
					Else
						' A one-character final segment is stripped before the test. Example:
						' C:\Libs\a.tlb\3 has file name "3", so C:\Libs\a.tlb is what
						' IsInvalidPath sees and what gets reported.
						If System.IO.Path.GetFileName(ExtensionKey).Length = 1 Then
							ExtensionKey = System.IO.Path.GetDirectoryName(ExtensionKey)
						End If
						If ExclusionRules.IsInvalidPath(ExtensionKey) Then
							AddResult(ResourceStrings.ClassesRootName(), KeyName, ResourceStrings.EmptyValue(), ExtensionKey, ResourceStrings.MissingLibraryPathText(), ResourceStrings.KeySection())
						End If
					End If
				Catch ex As Exception
					MessageForm.LogException(ex)
				End Try
			End If

			If KeyName.ToLower.EndsWith(ResourceStrings.HelpDirSuffix()) Then
				Try
					ExtensionKey = ReadDefaultValue(KeyName)
					''-- The default value is not set
					If ExtensionKey = ResourceStrings.EmptyValue() Then
						AddResult(ResourceStrings.ClassesRootName(), KeyName, ResourceStrings.EmptyValue(), ResourceStrings.EmptyValue(), ResourceStrings.EmptyHelpDirText(), ResourceStrings.KeySection())
					ElseIf ExclusionRules.IsInvalidPath(ExtensionKey) Then
						AddResult(ResourceStrings.ClassesRootName(), KeyName, ResourceStrings.EmptyValue(), ExtensionKey, ResourceStrings.MissingHelpDirText(), ResourceStrings.KeySection())
					End If
				Catch ex As Exception
					MessageForm.LogException(ex)
				End Try
			End If

		Catch cancelled As ScanCancelException
			Throw
		Catch ex As Exception
			MessageForm.LogException(ex)
		End Try
	End Sub

	''' <summary>
	''' Walks the subtree depth-first with no per-child Try; CheckTypeLibKey logs its own errors, so
	''' a listing failure here ends only this level and the caller's pass carries on.
	''' </summary>
	Private Sub ScanTypeLibKey(ByVal KeyName As String)
		Try
			For Each SubKeyName As String In ReadSubKeyNames(KeyName)
				CheckTypeLibKey(KeyName & ResourceStrings.Backslash() & SubKeyName)
				ScanTypeLibKey(KeyName & ResourceStrings.Backslash() & SubKeyName)
				ThrowIfCancelled()
			Next
		Catch cancelled As ScanCancelException
			Throw
		Catch ex As Exception
			MessageForm.LogException(ex)
		End Try
	End Sub


	''' <summary>
	''' Overrides the base scan hook; every finding of this scanner comes from the single
	''' ScanClassesRoot run.
	''' </summary>
	Protected Overrides Sub StartScan()
		ScanClassesRoot()
	End Sub

End Class
End Namespace
