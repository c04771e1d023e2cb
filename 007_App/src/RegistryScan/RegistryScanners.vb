' Two registry scanners run by ScanBase: each StartScan override walks one area of the registry,
' updates the status label and reports findings through AddResult. MachineValueScanner reads every
' value under one HKLM key and reports those whose string data PathChecker.Exists accepts, either
' as it stands or appended to the System folder's parent. UninstallKeyScanner visits each
' uninstall entry under HKLM and then under HKCU, checks the entry and all its descendants with
' HasNoValues, and reports the entry only if none of them holds values. Both call CheckRunning
' between items and rethrow ControlFlowException, so a stop request ends the whole scan while
' other errors are only logged.
Imports System.IO
Imports Microsoft.Win32

Namespace RegistryScan
Public Class MachineValueScanner
    Inherits ScanBase

    Protected Overrides Sub StartScan()
        ScanMachineValues()
    End Sub
    
    ''' <summary>
    ''' Shared between the loop and the Finally that closes it; it is Nothing when OpenSubKey finds
    ''' no key.
    ''' </summary>
    Private currentKey As RegistryKey
    Private currentValueName As String
    Public Sub ScanMachineValues()
        GetStatusLabel().Text = Strings2.ValueScanStatus()
        GetStatusLabel().Refresh()

        CheckRunning()

        Try
        
            currentKey = Registry.LocalMachine.OpenSubKey(Strings2.ValueKeyPath())
        
            ' If the key is missing, currentKey is Nothing and this throws; the outer Catch logs
            ' it, and the scan ends with no results.
            For Each un As String In currentKey.GetValueNames
                currentValueName = un
            
                GetStatusLabel().Text = Strings2.ValueStatusPrefix() & currentValueName
                GetStatusLabel().Refresh()

                CheckRunning()
            
                Try
                    ' A missing value yields DefaultValueName. Data that is not a string makes
                    ' CType throw, and the inner Catch logs that before moving on to the next
                    ' value.
                    Dim val As String = CType(currentKey.GetValue(currentValueName, Strings2.DefaultValueName()), String)
                
                    ' When the data itself fails, it is tried again relative to the System
                    ' folder's parent: for C:\Windows\System32 that parent is C:\Windows, followed
                    ' by PathSeparator and then the data.
                    If PathChecker.Exists(val) Then
                        AddResult(Strings2.MachineKeyName(), Strings2.ValueKeyPath(), currentValueName, val, Strings2.ValueExplanation())
                    Else
                        'check in parent directory if contains child named as the registry value
                        If PathChecker.Exists(Directory.GetParent(System.Environment.GetFolderPath(Environment.SpecialFolder.System)).ToString + Strings2.PathSeparator() + val) Then
                            AddResult(Strings2.MachineKeyName(), Strings2.ValueKeyPath(), currentValueName, val, Strings2.ValueExplanation())
                        End If
                    End If
                
                Catch ex As ControlFlowException
                    Throw
                Catch ex As Exception
                    ErrorLogger.Log(ex)
                End Try
            Next
        
        Catch ex As ControlFlowException
            Throw
        Catch ex1 As Exception
            ErrorLogger.Log(ex1)
        Finally
            If currentKey IsNot Nothing Then currentKey.Close()
        End Try
    End Sub
End Class
''' <summary>
''' Uninstallers side scanner is a classic (uninstall) leftovers scanner 
''' </summary>
''' <remarks></remarks>
Public Class UninstallKeyScanner
    Inherits ScanBase

    ''' <summary>
    ''' Folds one key into foundAny: once any checked key has values or cannot be opened, foundAny
    ''' stays False for the rest of the entry. Any other exception here is logged and leaves
    ''' foundAny unchanged.
    ''' </summary>
    Private Sub CheckSubKey(ByVal startKey As Microsoft.Win32.RegistryKey, ByVal subKeyName As String)
        Try
            CheckRunning()

            GetStatusLabel().Text = Strings2.SubKeyStatusPrefix() & subKeyName
            GetStatusLabel().Refresh()

            foundAny = foundAny And HasNoValues(startKey, subKeyName)
        Catch ex As ControlFlowException
            Throw
        Catch ex As Exception
            ErrorLogger.Log(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Depth-first walk below subKeyName: each child path is built from startKey's root, checked
    ''' with CheckSubKey, then descended into. A name containing SkippedSubKey is skipped together
    ''' with its whole subtree, and a failure on one child is logged without stopping its siblings.
    ''' </summary>
    Private Sub CheckChildren(ByVal startKey As Microsoft.Win32.RegistryKey, ByVal subKeyName As String)
        Try
            If subKeyName.Contains(Strings2.SkippedSubKey()) Then Return
            
            Using subkey = startKey.OpenSubKey(subKeyName)
            
            If subkey Is Nothing Then Return

            For Each item As String In subkey.GetSubKeyNames()
                Try
                    CheckRunning()

                    GetStatusLabel().Text = Strings2.SubKeyStatusPrefix() & subKeyName & Strings2.KeySeparator() & item
                    GetStatusLabel().Refresh()

                    CheckSubKey(startKey, subKeyName & Strings2.KeySeparator() & item)
                    CheckChildren(startKey, subKeyName & Strings2.KeySeparator() & item)

                Catch ex As ControlFlowException
                    Throw
                Catch ex As Exception
                    ErrorLogger.Log(ex)
                End Try
            Next
            End Using
        Catch ex As ControlFlowException
            Throw
        Catch ex As Exception
            ErrorLogger.Log(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Stays True while every key checked for the current uninstall entry has had no values; it is
    ''' reset to True after each entry.
    ''' </summary>
    Dim foundAny As Boolean

    Protected Overrides Sub StartScan()
        ScanUninstallKeys()
    End Sub

    Private currentKey As RegistryKey
    Private currentName As String
    Public Sub ScanUninstallKeys()
        foundAny = True
        GetStatusLabel().Text = Strings2.UninstallScanStatus()
        GetStatusLabel().Refresh()

        CheckRunning()
        
        Try
            currentKey = Registry.LocalMachine.OpenSubKey(Strings2.UninstallKeyPath())

            For Each item As String In currentKey.GetSubKeyNames
                currentName = item
                GetStatusLabel().Text = Strings2.UninstallStatusPrefix() & currentName
                GetStatusLabel().Refresh()

                CheckRunning()
                
                ' An entry whose lowercased name matches one of four ignored names is neither
                ' checked nor reported.
                If currentName.ToLower <> Strings2.IgnoredKeyName1() AndAlso _
                    currentName.ToLower <> Strings2.IgnoredKeyName2() AndAlso _
                    currentName.ToLower <> Strings2.IgnoredKeyName3() AndAlso _
                    currentName.ToLower <> Strings2.IgnoredKeyName4() Then

                    ' The entry key itself is checked first and then every descendant; foundAny is
                    ' read only after both.
                    CheckSubKey(Registry.LocalMachine, Strings2.UninstallKeyPrefix() & currentName)
                    CheckChildren(Registry.LocalMachine, Strings2.UninstallKeyPrefix() & currentName)
                    
                    If foundAny Then
                        AddResult(Strings2.MachineKeyName(), Strings2.UninstallKeyPrefix() & currentName, Strings2.DefaultValueName(), Strings2.DefaultValueName(), Strings2.UninstallExplanation())
                    End If
                    
                    foundAny = True
                End If
            Next
        Catch ex As ControlFlowException
            Throw
        Catch ex As Exception
            ErrorLogger.Log(ex)
        Finally
            If currentKey IsNot Nothing Then currentKey.Close()
        End Try
                    
        ' The second pass repeats the first for HKCU. A logged failure in the HKLM pass does not
        ' skip it, but a stop request does, because ControlFlowException leaves the method.
        Try
            currentKey = Registry.CurrentUser.OpenSubKey(Strings2.UninstallKeyPath())

            For Each item As String In currentKey.GetSubKeyNames
                currentName = item
                GetStatusLabel().Text = Strings2.UninstallStatusPrefix() & currentName
                GetStatusLabel().Refresh()

                CheckRunning()
                
                If currentName.ToLower <> Strings2.IgnoredKeyName1() AndAlso _
                    currentName.ToLower <> Strings2.IgnoredKeyName2() AndAlso _
                    currentName.ToLower <> Strings2.IgnoredKeyName3() AndAlso _
                    currentName.ToLower <> Strings2.IgnoredKeyName4() Then

                    CheckSubKey(Registry.CurrentUser, Strings2.UninstallKeyPrefix() & currentName)
                    CheckChildren(Registry.CurrentUser, Strings2.UninstallKeyPrefix() & currentName)
                    
                    If foundAny Then
                        AddResult(Strings2.UserKeyName(), Strings2.UninstallKeyPrefix() & currentName, Strings2.DefaultValueName(), Strings2.DefaultValueName(), Strings2.UninstallExplanation())
                    End If
                    
                    foundAny = True
                End If
            Next
        Catch ex As ControlFlowException
            Throw
        Catch ex As Exception
            ErrorLogger.Log(ex)
        Finally
            If currentKey IsNot Nothing Then currentKey.Close()
        End Try
    End Sub
End Class
End Namespace
