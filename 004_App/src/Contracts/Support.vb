Imports System.IO
Imports NorlaRia.Interfaces

' Hidden-string helpers: the payloads are not decoded here. Decode hands its text back unchanged,
' and the named string getters return String.Empty.
Public Module Module1
    Public Function Decode(ByVal text As String, ByVal seed As Integer) As String
        Return text
    End Function
End Module

Public Module ResourceText
    Public Function ResX(ByVal name As String) As String
        Return String.Empty
    End Function
End Module

Public Module enc
    Public ReadOnly Property category_advanced As String = String.Empty
    Public ReadOnly Property lable_allowlocalcraptoremote As String = String.Empty
    Public ReadOnly Property lable_cachedexplgroupby As String = String.Empty
    Public ReadOnly Property lable_disablehibernate As String = String.Empty
    Public ReadOnly Property lable_shownamepathtitle As String = String.Empty
    Public ReadOnly Property regkey_clsid As String = String.Empty
    Public ReadOnly Property regkey_controlpower As String = String.Empty
    Public ReadOnly Property regkey_expadv_ As String = String.Empty
    Public ReadOnly Property regvalue_fullpath As String = String.Empty
    Public ReadOnly Property regvalue_hiberfileenabled As String = String.Empty
    Public ReadOnly Property regvalue_hiberfilesizepercent As String = String.Empty
    Public ReadOnly Property regvalue_promptondelete As String = String.Empty
End Module

Public Module KeyNames
    Public ReadOnly Property CharmsHintText As String = String.Empty
    Public ReadOnly Property CurrentUserKey As String = String.Empty
    Public ReadOnly Property DisableCharmsHintValue As String = String.Empty
    Public ReadOnly Property DisableLockText As String = String.Empty
    Public ReadOnly Property DisableLockValue As String = String.Empty
    Public ReadOnly Property HitLockKey As String = String.Empty
    Public ReadOnly Property HitLockText As String = String.Empty
    Public ReadOnly Property HitLockValue As String = String.Empty
    Public ReadOnly Property TaskBarGlomText As String = String.Empty
    Public ReadOnly Property TaskBarGlomValue As String = String.Empty
End Module

Public Module Res
    Public ReadOnly Property RegValue_Explorer As String = String.Empty
    Public ReadOnly Property RegValue_FalseValue As String = String.Empty
    Public ReadOnly Property RegValue_HideFileExtension As String = String.Empty
    Public ReadOnly Property SettingsKeyPath As String = String.Empty
    Public ReadOnly Property StringToggleCaption As String = String.Empty
    Public ReadOnly Property StringToggleHint As String = String.Empty
    Public ReadOnly Property TweakDropDownItemsName As String = String.Empty
End Module

Public Module Logger
    Public Sub LogException(ByVal ex As Exception)
        Trace.WriteLine(ex.ToString())
    End Sub

    Public Sub Write(ByVal text As String)
        Trace.WriteLine(text)
    End Sub
End Module

Public Module ActivityLog
    Public Sub AddEntry(ByVal activity As String, ByVal time As String)
        Trace.WriteLine(time & " " & activity)
    End Sub
End Module

Public Module UiInvoker
    ' Runs the action on the thread of the first open form; the fallback runs when it fails.
    Public Sub RunOnUiThread(ByVal name As String, ByVal action As Action, ByVal fallback As Action)
        Try
            Dim form As Form = If(Application.OpenForms.Count > 0, Application.OpenForms(0), Nothing)
            If form IsNot Nothing AndAlso form.InvokeRequired Then
                form.Invoke(action)
            Else
                action()
            End If
        Catch ex As Exception
            Logger.LogException(ex)
            fallback()
        End Try
    End Sub
End Module

Public Module FileIcons
    Public Enum IconSize
        Small
        Large
    End Enum

    Public Function ExtractIcon(ByVal path As String, ByVal size As IconSize, ByVal fallback As Icon) As Icon
        Try
            Using icon As Icon = Icon.ExtractAssociatedIcon(path)
                Return New Icon(icon, If(size = IconSize.Small, SystemInformation.SmallIconSize, SystemInformation.IconSize))
            End Using
        Catch ex As Exception
            Return fallback
        End Try
    End Function
End Module

Public Module ResourceStreamReader
    Public Function GetResourceStream(ByVal name As String) As Stream
        Return GetType(ResourceStreamReader).Assembly.GetManifestResourceStream(name)
    End Function
End Module

Public Class CaseInsensitiveKeyComparer
    Implements IComparer(Of ComparableItem)

    Public Function Compare(ByVal x As ComparableItem, ByVal y As ComparableItem) As Integer Implements IComparer(Of ComparableItem).Compare
        Return String.Compare(x.Name, y.Name, StringComparison.OrdinalIgnoreCase)
    End Function
End Class
