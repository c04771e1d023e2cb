' Works on GroupView and HideFileExt under two LocalMachine Shell bag keys. IsEnabled combines two
' helper checks that also raise the co and cp flags as side effects, so the order reset, helpers,
' then tests matters. SetEnabled deletes both values from both keys for off, and for on it writes
' 3. Every exception is swallowed, so failures simply read as off or leave the keys unchanged.
Imports ITweak = Tweaks.IValuePairTweak
Imports Microsoft.Win32

Public Class RegistryFlagToggle
    Inherits RegistryHelper
    Implements ITweak

    Public Function PrimaryValueName() As String Implements ITweak.ValueName
        Return enc.lable_cachedexplgroupby
    End Function

    Public Function SecondaryValueName() As String Implements ITweak.AltValueName
        Return enc.category_advanced
    End Function

    Public Function IsEnabled() As Boolean Implements ITweak.IsEnabled

        ' The helpers only ever set these to True, so without this reset a True from an earlier
        ' call would persist.
        co = False
        cp = False
        ' These calls run only to set co and cp; their results are discarded, and the helpers run
        ' again in the tests below.
        AreKeysAdmissibleToChildReading()
        IsExplorerNew()

        ' When both flags are raised, the setting reads as off whatever the helpers return.
        If co = True AndAlso cp = True Then
            Return False
        End If

        ' Each helper call here reopens the key and may set its flag again.
        If (co = True AndAlso IsExplorerNew()) OrElse (AreKeysAdmissibleToChildReading() AndAlso cp = True) Then
            Return True
        End If

        Return AreKeysAdmissibleToChildReading() AndAlso IsExplorerNew()

    End Function

    Public Sub SetEnabled(ByVal value As Boolean) Implements ITweak.SetEnabled

        ' A missing key leaves OpenedKey as Nothing, and a denied write access throws; both are
        ' caught silently, so the caller gets no indication.
        Try

            If (value = False) Then

                OpenedKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Classes\Local Settings\Software\Microsoft\Windows\Shell\Bags\AllFolders\Shell", True)
                ' Passing False makes DeleteValue skip absent values instead of throwing.
                OpenedKey.DeleteValue("GroupView", False)
                OpenedKey.DeleteValue("HideFileExt", False)

                OpenedKey = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\Shell\Bags\AllFolders\Shell", True)
                OpenedKey.DeleteValue("GroupView", False)
                OpenedKey.DeleteValue("HideFileExt", False)
                Return
            End If

            OpenedKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Classes\Local Settings\Software\Microsoft\Windows\Shell\Bags\AllFolders\Shell", True)
            ' In a late-bound comparison, a missing value (Nothing) equals 0, so an absent
            ' GroupView is written as 3.
            If OpenedKey.GetValue("GroupView") = 0 Then
                ' An Integer passed to SetValue is stored as a DWORD.
                OpenedKey.SetValue("GroupView", &H3)
            ElseIf OpenedKey.GetValue("") = 0 Then
                OpenedKey.SetValue("HideFileExt", &H3)
            End If

            ' The second key follows the same rule as the first.
            OpenedKey = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\Shell\Bags\AllFolders\Shell", True)
            If OpenedKey.GetValue("GroupView") = 0 Then
                OpenedKey.SetValue("GroupView", &H3)
            ElseIf OpenedKey.GetValue("") = 0 Then
                OpenedKey.SetValue("HideFileExt", &H3)
            End If

        Catch
        End Try
    End Sub

#Region "ExplorerOlgGroupDisabled"

    ''' <summary>
    ''' Only AreKeysAdmissibleToChildReading sets co, only IsExplorerNew sets cp, and only IsEnabled
    ''' clears them.
    ''' </summary>
    Private co As Boolean
    Private cp As Boolean

    Private Function AreKeysAdmissibleToChildReading() As Boolean

        ' This default is what gets returned after Exit Function or a caught exception.
        AreKeysAdmissibleToChildReading = False
        Try
            OpenedKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Classes\Local Settings\Software\Microsoft\Windows\Shell\Bags\AllFolders\Shell")
            ' A missing value compares as Nothing <> 0, which is False, so co is set only when
            ' both values exist and are nonzero.
            If OpenedKey.GetValue("GroupView") <> 0 And OpenedKey.GetValue("HideFileExt") <> 0 Then
                co = True
                Exit Function
            End If

            If (OpenedKey.GetValue("") = 0 And OpenedKey.GetValue("", 0) = &H3) Or (OpenedKey.GetValue("") = 0 And OpenedKey.GetValue("", 0) = &H3) Then
                Return True
            End If
            Return False

        Catch
        End Try

    End Function

    Private Function IsExplorerNew() As Boolean

        IsExplorerNew = False

        Try
            ' This reads the same key as the other helper, not the second path that SetEnabled
            ' writes.
            OpenedKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Classes\Local Settings\Software\Microsoft\Windows\Shell\Bags\AllFolders\Shell")
            If OpenedKey.GetValue("") <> 0 And OpenedKey.GetValue("") <> 0 Then
                cp = True
                Exit Function
            End If

            If (OpenedKey.GetValue("GroupView") = 0 And OpenedKey.GetValue("GroupView", 0) = &H3) Or (OpenedKey.GetValue("HideFileExt") = 0 And OpenedKey.GetValue("GroupView", 0) = &H3) Then
                Return True
            End If
            Return False

        Catch
        End Try

    End Function

#End Region


    Private ReadOnly Property TweakName As String = DirectCast(Me, ITweak).ValueName() Implements NorlaRia.Interfaces.IBooleanTweaker.Name
    Private ReadOnly Property TweakDescription As String = DirectCast(Me, ITweak).AltValueName() Implements NorlaRia.Interfaces.IBooleanTweaker.Description
    Private Property TweakValue As Boolean Implements NorlaRia.Interfaces.IBooleanTweaker.Value
        Get
            Return DirectCast(Me, ITweak).IsEnabled()
        End Get
        Set(ByVal value As Boolean)
            DirectCast(Me, ITweak).SetEnabled(value)
        End Set
    End Property
End Class
