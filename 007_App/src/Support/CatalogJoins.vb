' The main program's catalog (001, assembly NorlaRia) names the Friend RegistryScan toggles.
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("NorlaRia")>

' The control factory under the one-letter name that the main program's catalog (001) calls it by.
Partial Module ControlFactory

    Public Function a(ByVal p_setting As IBooleanTweaker) As Control
        Return CreateControl(p_setting)
    End Function

    ' The flag marks a tweak of its own section's kind; the control is the same.
    Public Function a(ByVal p_setting As IBooleanTweaker, ByVal p_flag As Boolean) As Control
        Return CreateControl(p_setting)
    End Function

    ' A tweak that applies only where p_enabled holds is shown disabled elsewhere.
    Public Function a(ByVal p_setting As Object, ByVal p_flag As Boolean, ByVal p_enabled As Boolean) As Control
        Dim _control As Control = CreateControl(CType(p_setting, IBooleanTweaker))
        _control.Enabled = p_enabled
        Return _control
    End Function

    Public Function a(ByVal p_source As IFolderTweaker) As Control
        Return CreateControl(p_source)
    End Function

    Public Function a(ByVal p_options As IIntervalSelecter) As Control
        Return CreateControl(p_options)
    End Function

    Public Function a(ByVal p_source As IProgramsLauncher) As Control
        Return CreateControl(p_source)
    End Function

    Public Function a(ByVal p_sources As IProgramsLauncher()) As Control()
        Return CreateControls(p_sources)
    End Function

    ' A select tweak: the link list of its values (the set one is bold; a click sets another).
    Public Function a(ByVal p_select As ISelectTweaker) As Control
        Dim _panel As New CategoryLinkPanel()
        _panel.SetGroup(p_select)
        Return _panel
    End Function

End Module

' The links that the exit dialogs' handlers (App\Scanning) answer; their designer halves lost them. Captions are hidden: blank.
Namespace App.Scanning

    Partial Public Class ConfirmDialog
        Public Sub New()
            DialogLinks.Add(Me, 40, AddressOf linkOk_LinkClicked)
            DialogLinks.Add(Me, 70, AddressOf linkCancel_LinkClicked)
        End Sub
    End Class

    Partial Public Class InfoDialog
        Public Sub New()
            DialogLinks.Add(Me, 40, AddressOf OnCloseLinkClicked)
        End Sub
    End Class

    ' A blank caption holds no link area, so the link keeps a fixed size and a click on it answers as a link click.
    Friend Module DialogLinks
        Public Function Add(ByVal form As Form, ByVal top As Integer, ByVal handler As LinkLabelLinkClickedEventHandler) As LinkLabel
            Dim link As New LinkLabel With {.Top = top, .Left = 12, .Size = New Size(120, 20)}
            AddHandler link.Click, Sub(sender, e) handler(link, New LinkLabelLinkClickedEventArgs(link.Links(0)))
            form.Controls.Add(link)
            link.BringToFront()
            Return link
        End Function
    End Module

End Namespace


' The folder-view select's texts (Presets.DefaultOptions): a string table that the repository does not hold; its texts are
' hidden, so each is empty.
Namespace Controller
    Public Class Strings
        Public Const ShellExtensionTweakType As String = ""
        Public Const SettingsDefaultValue As String = "", ToRecommend As String = ""
        Public Const Security As String = "", LeaveSecurity As String = ""
        Public Const SimpleFolders As String = "", ToReturn As String = ""
    End Class
End Namespace

' The page requests under the names the main program (001) gives them: it subscribes with b and calls q once its window shows.
Partial Public NotInheritable Class ComponentRegistry
    Public Shared Sub b(ByVal handler As EventHandler)
        AddHandler OpenRequested, handler
    End Sub

    ' Nothing the code holds says what more is done once the window shows.
    Public Shared Sub q()
    End Sub
End Class
