Imports Microsoft.Win32

' Bases and small types that the root pages (scan pages, startup manager, HDD monitor, dialogs) use and that nothing in the repository holds.

''' <summary>
''' A scan page: each PageBinding runs its job when its check box is on; the findings are counted on the page,
''' and the checked ones that can be removed are removed by the page's second link.
''' </summary>
Public MustInherit Class ItemPanelBase(Of T As EventArgs)
    Inherits ExpandablePanel

    Private _running As Integer

    Protected Overridable Function GetItems() As List(Of PageBinding(Of T))
        Return GetEntries()
    End Function
    Protected Overridable Function GetEntries() As List(Of PageBinding(Of T))
        Return New List(Of PageBinding(Of T))
    End Function
    Protected Overridable Function GetTitle() As String
        Return ""
    End Function
    Protected Overridable Function GetIconBox() As RadarControl
        Return GetLogo()
    End Function
    Protected Overridable Function GetLogo() As RadarControl
        Return Nothing
    End Function
    Protected Overridable Function GetStatusLabel() As LinkLabel
        Return GetHeaderLink()
    End Function
    Protected Overridable Function GetHeaderLink() As LinkLabel
        Return Nothing
    End Function
    Protected Overridable Function GetLeftLabel() As LinkLabel
        Return GetPrimaryLink()
    End Function
    Protected Overridable Function GetPrimaryLink() As LinkLabel
        Return Nothing
    End Function
    Protected Overridable Function GetPaths() As String()
        Return GetSearchTerms()
    End Function
    Protected Overridable Function GetSearchTerms() As String()
        Return New String() {}
    End Function
    Protected Overridable Function ShowsSearchBox() As Boolean
        Return False
    End Function
    Protected Overridable Function IsHeaderChecked() As Boolean
        Return True
    End Function

    Public Sub New()
        AddHandler Me.HandleCreated, Sub(s, e) HookLinks()
    End Sub

    Private _hooked As Boolean
    Private Sub HookLinks()
        If _hooked Then Return
        _hooked = True
        If GetLeftLabel() IsNot Nothing Then AddHandler GetLeftLabel().LinkClicked, Sub(s, e) Reload()
        If GetStatusLabel() IsNot Nothing Then AddHandler GetStatusLabel().LinkClicked, Sub(s, e) RemoveChecked()
    End Sub

    ''' <summary>Starts the job of every binding whose check box is on.</summary>
    Protected Overridable Sub Reload()
        HookLinks()
        PairListStore.Load()
        For Each page As PageBinding(Of T) In GetItems()
            If page.IsChecked Then
                Threading.Interlocked.Increment(_running)
                If GetIconBox() IsNot Nothing Then GetIconBox().SetRunning = True
                page.Start(AddressOf OnPageFinished)
            End If
        Next
    End Sub

    Private Sub OnPageFinished()
        If Threading.Interlocked.Decrement(_running) = 0 AndAlso GetIconBox() IsNot Nothing Then
            Try
                If GetIconBox().IsHandleCreated Then GetIconBox().BeginInvoke(New MethodInvoker(Sub() GetIconBox().SetRunning = False))
            Catch ex As Exception
                ErrorLogger.a(ex)
            End Try
        End If
    End Sub

    ''' <summary>True while a job of the page runs.</summary>
    Public Function IsScanning() As Boolean
        Return _running > 0
    End Function

    ''' <summary>Runs (removes) every checked finding that can be removed; a failure is reported, not thrown.</summary>
    Public Sub RemoveChecked()
        PairListStore.Load()
        For Each page As PageBinding(Of T) In GetItems()
            For Each item As T In page.Items.ToArray()
                Dim removable As IRemovalItem = TryCast(item, IRemovalItem)
                If removable Is Nothing OrElse Not removable.IsEnabled Then Continue For
                Try
                    removable.Run()
                    page.Items.Remove(item)
                Catch ex As Exception
                    ErrorLogger.a(ex)
                End Try
            Next
            page.ShowCount()
        Next
        PairListStore.Save()
    End Sub

    ''' <summary>Shows the count of each binding again.</summary>
    Protected Sub RefreshPages()
        For Each page As PageBinding(Of T) In GetItems()
            page.ShowCount()
        Next
    End Sub

    Public Function GetPages() As List(Of PageBinding(Of T))
        Return GetItems()
    End Function

    Public Sub RunScan()
        Reload()
    End Sub
End Class

''' <summary>One job of a scan page: its check box, caption link, count label, worker, page radar and result link.</summary>
Public Class PageBinding(Of T As EventArgs)

    Public ReadOnly Items As New List(Of T)
    Private ReadOnly _check As CheckBox
    Private ReadOnly _link As LinkLabel
    Private ReadOnly _count As Label
    Private ReadOnly _worker As WorkerBase(Of T)
    Private ReadOnly _radar As RadarControl
    Private ReadOnly _result As LinkLabel
    Private _done As MethodInvoker

    Public Sub New(ByVal check As CheckBox, ByVal link As LinkLabel, ByVal count As Label, ByVal worker As WorkerBase(Of T), ByVal radar As RadarControl, ByVal result As LinkLabel)
        _check = check : _link = link : _count = count : _worker = worker : _radar = radar : _result = result
        AddHandler _worker.Progress, AddressOf OnProgress
        AddHandler _worker.Finished, AddressOf OnFinished
    End Sub

    Private Sub OnProgress(ByVal sender As Object, ByVal e As T)
        SyncLock Items
            Items.Add(e)
        End SyncLock
    End Sub

    Public ReadOnly Property Worker() As WorkerBase(Of T)
        Get
            Return _worker
        End Get
    End Property

    Public ReadOnly Property IsChecked() As Boolean
        Get
            Return _check Is Nothing OrElse _check.Checked
        End Get
    End Property

    Public Sub Start(ByVal done As MethodInvoker)
        If _worker.IsRunning() Then Return
        _done = done
        Items.Clear()
        _worker.Start(True)
    End Sub

    Private Sub OnFinished(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If _count IsNot Nothing AndAlso _count.IsHandleCreated Then _count.BeginInvoke(New MethodInvoker(AddressOf ShowCount))
        Catch ex As Exception
            ErrorLogger.a(ex)
        End Try
        If _done IsNot Nothing Then _done()
    End Sub

    Public Sub ShowCount()
        If _count IsNot Nothing Then _count.Text = Items.Count.ToString()
    End Sub
End Class

''' <summary>A file or folder found by the junk-file scan.</summary>
Public Class ItemInfo
    Inherits EventArgs

    Public ReadOnly IsFile As Boolean
    Public ReadOnly Path As String
    Public ReadOnly SizeText As String
    Public ReadOnly Size As Long
    Public ReadOnly Description As String
    Public ReadOnly LastAccess As String

    Public Sub New(ByVal isFile As Boolean, ByVal path As String, ByVal sizeText As String, ByVal size As Long, ByVal description As String, ByVal lastAccess As String)
        Me.IsFile = isFile : Me.Path = path : Me.SizeText = sizeText : Me.Size = size : Me.Description = description : Me.LastAccess = lastAccess
    End Sub
End Class

''' <summary>The row of one drive on the junk-file page: check box, caption link, size label and result link.</summary>
Public Class ProfileItem
    Inherits Panel

    Public ReadOnly Drive As DriveEntry
    Public ReadOnly Title As New CheckBox() With {.Checked = True, .AutoSize = True}
    Public ReadOnly Description As New IconLinkLabel() With {.AutoSize = True, .Left = 20}
    Public ReadOnly Image As New Label() With {.AutoSize = True, .Left = 200}
    Public ReadOnly Options As New IconLinkLabel() With {.AutoSize = True, .Left = 300}

    Public Sub New(ByVal drive As DriveEntry)
        Me.Drive = drive
        Me.Height = 20
        Me.Width = 400
        Description.Text = drive.ToString()
        Controls.AddRange(New Control() {Title, Description, Image, Options})
    End Sub
End Class

''' <summary>A list of lines about a file, with its icon.</summary>
Public Class DetailsForm
    Inherits Form

    Public Sub New(ByVal lines As List(Of String), ByVal image As Image)
        Dim box As New ListBox() With {.Dock = DockStyle.Fill}
        box.Items.AddRange(lines.ToArray())
        Controls.Add(box)
        If image IsNot Nothing Then Controls.Add(New PictureBox() With {.Image = image, .Dock = DockStyle.Top, .Height = image.Height})
        Text = ""
        StartPosition = FormStartPosition.CenterParent
    End Sub
End Class

''' <summary>The help of the junk-file page (its text is hidden).</summary>
Public Class HelpDialog
    Inherits Form

    Public Sub New()
        Controls.Add(New Label() With {.Dock = DockStyle.Fill, .Text = ""})
        StartPosition = FormStartPosition.CenterParent
    End Sub
End Class

''' <summary>The check box of a paged check list.</summary>
Public Class CheckBaseControl
    Inherits CheckBox
End Class

''' <summary>Calls the registered refresh callbacks of the pages.</summary>
Public Module EventHub
    Private ReadOnly _callbacks As New List(Of EventCallback)

    Public Sub b(ByVal callback As EventCallback)
        _callbacks.Add(callback)
    End Sub

    Public Sub a()
        For Each callback As EventCallback In _callbacks.ToArray()
            callback()
        Next
    End Sub
End Module

''' <summary>Icons of files (the startup manager and the file details use it).</summary>
Public Class IconExtractor
    Public Enum IconFlags
        SmallIcon
        LargeIcon
    End Enum

    Public Shared Function ExtractIcon(ByVal path As String, ByVal flags As IconFlags, ByVal fallback As String) As Icon
        Return IconHelper.GetIcon(path, If(flags = IconFlags.SmallIcon, IconHelper.IconSize.Small, IconHelper.IconSize.Large), fallback)
    End Function

    Public Shared Function GetIcon(ByVal path As String, ByVal flags As IconFlags, ByVal fallback As String) As Icon
        Return ExtractIcon(path, flags, fallback)
    End Function

    Public Shared Function a(ByVal path As String, ByVal flags As IconFlags, ByVal fallback As String) As Icon
        Return ExtractIcon(path, flags, fallback)
    End Function
End Class

''' <summary>Base of the registry toggles: the hive they work on, the key last opened, and 0/1 flags read and written in that hive.</summary>
Public Class RegistryAccessBase
    Public Shared RootKey As RegistryKey = Registry.CurrentUser
    Public Shared CurrentKey As RegistryKey
    Public Shared ReadOnly Store As New RegistryFlags()

    Public Shared Property c() As RegistryKey
        Get
            Return RootKey
        End Get
        Set(ByVal value As RegistryKey)
            RootKey = value
        End Set
    End Property

    Public Shared ReadOnly Property Accessor() As RegistryFlags
        Get
            Return Store
        End Get
    End Property

    Public Shared ReadOnly Property a() As RegistryFlags
        Get
            Return Store
        End Get
    End Property
End Class

''' <summary>0/1 values under a key of RegistryAccessBase.RootKey.</summary>
Public Class RegistryFlags
    Public Function ReadFlag(ByVal defaultValue As Boolean, ByVal keyPath As String, ByVal valueName As String) As Boolean
        Return ReadFlag(RegistryAccessBase.RootKey, defaultValue, keyPath, valueName)
    End Function

    Public Sub WriteFlag(ByVal create As Boolean, ByVal keyPath As String, ByVal valueName As String, ByVal value As Boolean)
        WriteFlag(RegistryAccessBase.RootKey, create, keyPath, valueName, value)
    End Sub

    ''' <summary>The flag under a key of the given root: shared with RegistryAccessor, which keeps a root of its own.</summary>
    Public Shared Function ReadFlag(ByVal root As RegistryKey, ByVal defaultValue As Boolean, ByVal keyPath As String, ByVal valueName As String) As Boolean
        Using key As RegistryKey = root.OpenSubKey(keyPath)
            If key Is Nothing OrElse key.GetValue(valueName) Is Nothing Then Return defaultValue
            Return CInt(key.GetValue(valueName)) <> 0
        End Using
    End Function

    Public Shared Sub WriteFlag(ByVal root As RegistryKey, ByVal create As Boolean, ByVal keyPath As String, ByVal valueName As String, ByVal value As Boolean)
        Using key As RegistryKey = If(create, root.CreateSubKey(keyPath), root.OpenSubKey(keyPath, True))
            If key IsNot Nothing Then key.SetValue(valueName, If(value, 1, 0), RegistryValueKind.DWord)
        End Using
    End Sub

    Public Function GetFlag(ByVal keyPath As String, ByVal valueName As String) As Boolean
        Return ReadFlag(False, keyPath, valueName)
    End Function

    Public Sub SetFlag(ByVal keyPath As String, ByVal valueName As String, ByVal value As Boolean)
        WriteFlag(True, keyPath, valueName, value)
    End Sub

    Public Function a(ByVal keyPath As String, ByVal valueName As String) As Boolean
        Return GetFlag(keyPath, valueName)
    End Function

    Public Sub a(ByVal keyPath As String, ByVal valueName As String, ByVal value As Boolean)
        SetFlag(keyPath, valueName, value)
    End Sub
End Class




''' <summary>A list of defragmentation modes under a caption (DefragModeMenu).</summary>
Public Interface IDefragModeSource
    ReadOnly Property ControlName() As String
End Interface

''' <summary>A defragmentation mode: its caption, its key and whether it is the preselected one.</summary>
Public Class DefragMode
    Public ReadOnly Caption As String
    Public ReadOnly Key As String
    Public ReadOnly IsDefault As Boolean

    Public Sub New(ByVal caption As String, ByVal key As String, ByVal isDefault As Boolean)
        Me.Caption = caption : Me.Key = key : Me.IsDefault = isDefault
    End Sub
End Class

Public Class DefragModeOption
    Inherits DefragMode

    Public Sub New(ByVal caption As String, ByVal key As String, ByVal isDefault As Boolean)
        MyBase.New(caption, key, isDefault)
    End Sub
End Class
