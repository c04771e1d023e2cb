Imports System.IO
Imports System.Net
Imports System.Reflection
Imports System.Security.Principal

' What the update page (App.Scanning.UpdateForm) uses and nothing holds: its page base, link label and list,
' the update server address, the catalog, the items that download and install, the log window, the admin check,
' the blocked notice and the install-on-exit step.
' The server address is the url of the program's ZalrozoDTUpdateable attribute (006); with none, the catalog is empty.

''' <summary>A tool page with a description line under its header.</summary>
Public Class PageBase
    Inherits BaseShowControl
    Protected descriptionLabel As New Label()

    Public Sub New()
        Controls.Add(descriptionLabel)
    End Sub

    Public Sub SetCaption(ByVal text As String)
        descriptionLabel.Text = text
    End Sub
End Class

''' <summary>The colours of the pages' links and labels.</summary>
Partial Public Class ThemeColors
    Public Shared ReadOnly LinkColor As Color = AppColors.LinkColor
End Class

''' <summary>The page title format; its text is hidden, so the title is given back unchanged.</summary>
Public Class TitleText
    Public Shared Function Format(ByVal title As String) As String
        Return title
    End Function
End Class

''' <summary>A link label of the pages, with an icon and a tool tip.</summary>
Public Class ThemedLinkLabel
    Inherits LinkLabel

    Public Sub SetIcon(ByVal icon As Image)
        Image = icon
    End Sub

    Public Sub SetTip(ByVal tip As String)
    End Sub
End Class

''' <summary>The stored check of an update item, named with the item's index.</summary>
Public Class SystemChecks
    Inherits Forms.BooleanOption

    Public Sub New(ByVal uniqueValueName As String)
        MyBase.New(uniqueValueName)
    End Sub
End Class

''' <summary>The address of the update server: the url of the program's ZalrozoDTUpdateable attribute.</summary>
Public Class UpdateServer
    Public Shared Property Address As String = String.Empty

    Public Shared Sub Initialize()
        Dim program As Assembly = If(Assembly.GetEntryAssembly(), GetType(UpdateServer).Assembly)
        Dim info As ZalrozoDTUpdateable = CType(Attribute.GetCustomAttribute(program, GetType(ZalrozoDTUpdateable)), ZalrozoDTUpdateable)
        Address = If(info Is Nothing, String.Empty, info.Target)
    End Sub
End Class

''' <summary>The updates the server lists: one file address a line of its catalog.</summary>
Public Class UpdateCatalog
    Public ReadOnly Entries As New List(Of Uri)

    Public Sub Search()
        If UpdateServer.Address = "" Then Return
        Dim catalogUri As New Uri(UpdateServer.Address)
        Using client As New WebClient()
            For Each line As String In client.DownloadString(catalogUri).Split(New Char() {ChrW(13), ChrW(10)}, StringSplitOptions.RemoveEmptyEntries)
                Entries.Add(New Uri(catalogUri, line.Trim()))
            Next
        End Using
    End Sub
End Class

''' <summary>An update file with the check box of its stored option: downloaded when checked, then made ready to install.</summary>
Public Class UpdateItem
    Public Shared ReadOnly DownloadFolder As String = Path.Combine(AppInfo.DataFolder, "updates")
    Public Shared ReadOnly PendingFolder As String = Path.Combine(DownloadFolder, "pending")
    Private ReadOnly source As Uri
    Private ReadOnly [option] As SystemChecks
    Public ReadOnly NameLabel As Controls.ItemCheckBox

    Public Sub New(ByVal source As Uri, ByVal [option] As SystemChecks)
        Me.source = source
        Me.option = [option]
        NameLabel = New Controls.ItemCheckBox()
        NameLabel.Text = FileName
        NameLabel.SetItem([option])
    End Sub

    Private ReadOnly Property FileName As String
        Get
            Return Path.GetFileName(source.LocalPath)
        End Get
    End Property

    ''' <summary>Downloads the file when the item is checked; True when it was downloaded.</summary>
    Public Function TryUpdate() As Boolean
        [option].Value = NameLabel.Checked
        If Not NameLabel.Checked Then Return False
        Directory.CreateDirectory(DownloadFolder)
        Using client As New WebClient()
            client.DownloadFile(source, Path.Combine(DownloadFolder, FileName))
        End Using
        Return True
    End Function

    ''' <summary>Moves a downloaded file to the files that are installed when the program closes.</summary>
    Public Sub Install()
        Dim downloaded As String = Path.Combine(DownloadFolder, FileName)
        If Not File.Exists(downloaded) Then Exit Sub
        Directory.CreateDirectory(PendingFolder)
        Dim target As String = Path.Combine(PendingFolder, FileName)
        If File.Exists(target) Then File.Delete(target)
        File.Move(downloaded, target)
    End Sub
End Class

Namespace App.Scanning
    ''' <summary>The list of the update items' check boxes.</summary>
    Public Class UpdateItemList
        Inherits PagingControl

        Public Overloads Sub SetItems(ByVal items As UpdateItem())
            MyBase.SetItems(Array.ConvertAll(items, Function(item) CType(item.NameLabel, Control)))
        End Sub

        Public Sub SetScrollOffset(ByVal value As Integer)
            TopPadding = value
        End Sub

        Public Sub SetItemSpacing(ByVal value As Integer)
            ItemSpacing = value
        End Sub

        Public Sub SetIndent(ByVal value As Integer)
            LeftPadding = value
        End Sub

        Public Sub SetBorderSize(ByVal value As Integer)
            BottomPadding = value
        End Sub

        Public Sub SetFirstVisibleIndex(ByVal value As Integer)
            PageIndex = value
        End Sub
    End Class
End Namespace

''' <summary>The download log: the wait window with the item being downloaded.</summary>
Public Module UpdateLog
    Public Sub Begin(ByVal title As String)
        Forms.SplashForm.ShowSplash(title)
    End Sub

    Public Sub Write(ByVal text As String)
        Forms.SplashForm.SetMessage(text)
    End Sub

    Public Sub Finish()
        Forms.SplashForm.CloseSplash()
    End Sub
End Module

''' <summary>The settings kept by the pages (the settings store).</summary>
Public Class ConfigStore
    Public Shared Sub WriteText(ByVal key As String, ByVal text As String)
        SettingsStore.Write(key, text)
    End Sub
End Class

''' <summary>Removes a stored setting.</summary>
Public Class RegistryConfig
    Public Shared Sub DeleteValue(ByVal key As String)
        SettingsStore.Write(key, Nothing)
    End Sub
End Class

Public Class Permissions
    Public Shared Function HasAdminRights() As Boolean
        Return New WindowsPrincipal(WindowsIdentity.GetCurrent()).IsInRole(WindowsBuiltInRole.Administrator)
    End Function
End Class

''' <summary>The notice that updates need administrator rights; its text is hidden.</summary>
Public Class UpdateBlockedForm
    Inherits Form

    Public Sub New()
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
    End Sub
End Class

Public Enum ShutdownMode
    Normal
    InstallUpdates
End Enum

''' <summary>What the program does when it closes: with InstallUpdates it copies the pending update files into its folder.</summary>
Partial Public Class AppLifecycle
    Public Shared Property Mode As ShutdownMode

    Public Shared Sub Prepare(ByVal value As ShutdownMode)
        If value = ShutdownMode.InstallUpdates AndAlso Mode <> value Then AddHandler Application.ApplicationExit, AddressOf InstallPending
        Mode = value
    End Sub

    Private Shared Sub InstallPending(ByVal sender As Object, ByVal e As EventArgs)
        If Mode <> ShutdownMode.InstallUpdates OrElse Not Directory.Exists(UpdateItem.PendingFolder) Then Exit Sub
        For Each pending As String In Directory.GetFiles(UpdateItem.PendingFolder)
            Try
                File.Copy(pending, Path.Combine(AppDomain.CurrentDomain.BaseDirectory, Path.GetFileName(pending)), True)
                File.Delete(pending)
            Catch ex As Exception
                ErrorReporter.WriteLog(ex)
            End Try
        Next
    End Sub
End Class
