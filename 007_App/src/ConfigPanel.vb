''' <summary>
''' Builds one page per drive for a paged view and hands the pieces to a base class through
''' overrides. Once the window handle exists, it reads the drives and wraps each one in a
''' ProfileItem for the paging control. It then turns every item that has a drive into a PageBinding
''' that scans that drive's name with the shared radar control, and calls RefreshPages.
''' </summary>
Public Class ConfigPanel

    Private pages As List(Of PageBinding(Of ItemInfo))

    Private drives As DriveEntry()

    Private profileItems As ProfileItem()

    Public Sub New()
        Me.InitializeComponent()
        Me.helpLink.LinkColor = Theme.HelpLinkText
        AddHandler Me.helpLink.LinkClicked, AddressOf Me.helpLink_LinkClicked
        ' Pages are built on HandleCreated rather than here, so GetItems returns Nothing until the
        ' handle exists, and a recreated handle rebuilds the drives, items and pages from scratch.
        AddHandler Me.HandleCreated, AddressOf Me.ConfigPanel_HandleCreated
        Me.SetIcon(ResourceLoader.GetIcon(""))
    End Sub

    Private Sub helpLink_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs)
        Call New HelpDialog().ShowDialog()
    End Sub

    Private Sub ConfigPanel_HandleCreated(ByVal sender As Object, ByVal e As EventArgs)
        Me.drives = DriveEntry.GetDrives()
        Me.BuildProfileItems()
        Me.pages = New List(Of PageBinding(Of ItemInfo))()
        For Each item As ProfileItem In Me.profileItems
            ' Items without a drive stay in the paging control but get no page, so pages can be
            ' shorter than profileItems; for example, three drives with one drive-less item give
            ' two pages.
            If item.Drive IsNot Nothing Then
                Me.pages.Add(New PageBinding(Of ItemInfo)(item.Title, item.Description, item.Image, New FileScanner(item.Drive.Name & ""), Me.radar, item.Options))
            End If
        Next
        Me.RefreshPages()
    End Sub

    Private Sub BuildProfileItems()
        ' The upper bound is Length - 1, so the array has one slot per drive; with zero drives
        ' this is New ProfileItem(-1) {}, an empty array, and the loop below does not run.
        Me.profileItems = New ProfileItem(Me.drives.Length - 1) {}
        For index As Integer = 0 To Me.drives.Length - 1
            Me.profileItems(index) = New ProfileItem(Me.drives(index))
        Next
        Me.pagingControl.SetItems(Me.profileItems)
    End Sub

    Protected Overrides Function GetItems() As List(Of PageBinding(Of ItemInfo))
        Return Me.pages
    End Function

    Protected Overrides Function GetTitle() As String
        Return ""
    End Function

    Protected Overrides Function GetIconBox() As RadarControl
        Return Me.radar
    End Function

    Protected Overrides Function GetStatusLabel() As LinkLabel
        Return Me.statusLink
    End Function

    Protected Overrides Function GetLeftLabel() As LinkLabel
        Return Me.leftLink
    End Function

    Protected Overrides Function GetPaths() As String()
        Dim paths As String() = New String(0) {}
        paths(0) = ""
        Return paths
    End Function

    Protected Overrides Sub Reload()
        ' The text is published before the base reload runs.
        MessageBus.PublishText("")
        MyBase.Reload()
    End Sub

    Protected Overrides Function ShowsSearchBox() As Boolean
        Return True
    End Function
End Class
