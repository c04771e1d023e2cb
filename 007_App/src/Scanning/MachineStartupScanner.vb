' Scans two machine-wide registry keys, whose paths come from ResourceText, and records a startup
' entry for each value whose data is empty or whose folder plus value name gives a missing file.
' Both passes run the same way. The inherited CurrentKey and CurrentName fields hold the open key
' and the value being examined, and the tip label shows progress. CheckRunning is called before
' each value. A ScanAbortException is always rethrown, while any other error is logged and skips
' just that value or, when raised outside the value loop, the rest of that key.
Imports Microsoft.Win32
Imports Base
Imports Localization
Imports Removal

Namespace Scanning

    ''' <summary>
    ''' Checks that the files named by machine-wide registry entries exist
    ''' </summary>
    Public Class MachineStartupScanner
        Inherits RegistryRuleBase

#Region "Constructors"

        Public Sub New()
            MyBase.New()
            CheckObligatory = True
        End Sub

#End Region

#Region "Scan methods"

        Protected Overrides Sub StartScan()
            ScanLocalMachine()
        End Sub

        Public Sub ScanLocalMachine()
            Me.GetTipLabel().Text = ResourceText.ScanningStartupText()
            Me.GetTipLabel().Refresh()
            Me.CheckRunning()

            Dim strValue, strPath As String

            Try
                ' When the key is absent, OpenSubKey yields Nothing and the call to GetValueNames
                ' fails. The outer catch logs this, so a missing key produces no records and the
                ' Finally has nothing to close.
                CurrentKey = Registry.LocalMachine.OpenSubKey(ResourceText.FirstStartupKey())
                Dim ValNames As String() = CurrentKey.GetValueNames()
                For Each ValName As String In ValNames
                    CurrentName = ValName
                    Me.GetTipLabel().Text = ResourceText.ScanningFirstStartupText() & CurrentName
                    Me.GetTipLabel().Refresh()
                    Me.CheckRunning()

                    Try
                        ' GetValue returns its second argument when the value is absent, so a
                        ' missing value and an empty one both take the empty branch and are
                        ' recorded with no data.
                        strValue = CStr(CurrentKey.GetValue(CurrentName, ResourceText.EmptyText()))
                        If strValue = ResourceText.EmptyText() Then
                            Me.AddRecord(ResourceText.StartupCategory(), ResourceText.FirstStartupKey(), CurrentName, ResourceText.EmptyText(), ResourceText.MissingStartupFileReason())
                        Else
                            ' The value holds the folder, the value name the file
                            If strValue.EndsWith(ResourceText.KeySeparator()) Then
                                ' The value's data is taken as the folder and the value name as
                                ' the file. Data D ending in the separator is joined directly to
                                ' name N; data without it gets one separator inserted, so both
                                ' forms give D, one separator, N.
                                strPath = strValue & CurrentName
                            Else
                                strPath = strValue & ResourceText.KeySeparator() & CurrentName
                            End If
                            If FileHelper.IsMissingFile(strPath) Then
                                ' The record keeps the raw folder data, not the joined path that
                                ' was tested.
                                Me.AddRecord(ResourceText.StartupCategory(), ResourceText.FirstStartupKey(), CurrentName, strValue, ResourceText.MissingStartupFileReason())
                            End If
                        End If
                    Catch ex As ScanAbortException
                        Throw
                    Catch ex As Exception
                        ErrorReporter.LogException(ex)
                    End Try
                Next
            Catch ex As ScanAbortException
                Throw
            Catch ex As Exception
                ErrorReporter.LogException(ex)
            Finally
                ' CurrentKey is reused by the second pass below, so this key is closed before it
                ' is reassigned.
                If CurrentKey IsNot Nothing Then CurrentKey.Close()
            End Try

            Try
                ' Second pass, identical to the first but against the other key, with its own
                ' progress text and key name in each record.
                CurrentKey = Registry.LocalMachine.OpenSubKey(ResourceText.SecondStartupKey())
                Dim ValNames As String() = CurrentKey.GetValueNames()
                For Each ValName As String In ValNames
                    CurrentName = ValName
                    Me.GetTipLabel().Text = ResourceText.ScanningSecondStartupText() & CurrentName
                    Me.GetTipLabel().Refresh()
                    Me.CheckRunning()

                    Try
                        strValue = CStr(CurrentKey.GetValue(CurrentName, ResourceText.EmptyText()))
                        If strValue = ResourceText.EmptyText() Then
                            Me.AddRecord(ResourceText.StartupCategory(), ResourceText.SecondStartupKey(), CurrentName, ResourceText.EmptyText(), ResourceText.MissingStartupFileReason())
                        Else
                            If strValue.EndsWith(ResourceText.KeySeparator()) Then
                                strPath = strValue & CurrentName
                            Else
                                strPath = strValue & ResourceText.KeySeparator() & CurrentName
                            End If
                            If FileHelper.IsMissingFile(strPath) Then
                                Me.AddRecord(ResourceText.StartupCategory(), ResourceText.SecondStartupKey(), CurrentName, strValue, ResourceText.MissingStartupFileReason())
                            End If
                        End If
                    Catch ex As ScanAbortException
                        Throw
                    Catch ex As Exception
                        ErrorReporter.LogException(ex)
                    End Try
                Next
            Catch ex As ScanAbortException
                Throw
            Catch ex As Exception
                ErrorReporter.LogException(ex)
            Finally
                If CurrentKey IsNot Nothing Then CurrentKey.Close()
            End Try
        End Sub

#End Region
    End Class

End Namespace
