Imports System.Threading

''' <summary>
''' The tool pages' base: an ExpandablePanel (the main window's page type) whose header label the pages
''' call al and whose icon they set with h.
''' </summary>
Public Class BaseShowControl
    Inherits ExpandablePanel

    Protected ReadOnly Property al() As Label
        Get
            Return _headerLabel
        End Get
    End Property

    Protected Sub h(ByVal icon As Icon)
        SetIcon(icon)
    End Sub

    Protected Sub v(ByVal title As String)
        SetTitle(title)
    End Sub
End Class

Namespace Forms
    ''' <summary>The scan pages' radar: the project's RadarControl, swept while a scan or clean-up runs.</summary>
    Public Class ProgressRadar
        Inherits RadarControl

        Public Sub RunCleaning(ByVal running As Boolean)
            SetRunning = running
        End Sub

        Public Sub Yo(ByVal running As Boolean)
            SetRunning = running
        End Sub
    End Class
End Namespace

Namespace Controls
    ''' <summary>The scan pages' link label; Yg and a take the hover image and colour the designers leave empty.</summary>
    Public Class HyperLinkLabel
        Inherits LinkLabel

        Public Sub Yg(ByVal value As Image)
            Image = value
        End Sub

        Public Sub a(ByVal value As Object)
        End Sub
    End Class
End Namespace

Namespace Jobs
    ''' <summary>The job queue under the name the scan pages use: a started page's key becomes the current job.</summary>
    Public Class JobQueue
        Inherits Global.T.JobQueue

        Public Overloads Shared Sub Enqueue(ByVal key As String)
            Begin(key)
        End Sub
    End Class
End Namespace

Namespace ListViews
    ''' <summary>The page half its pages fill in: the rows, radar, links and the page's run state.</summary>
    Partial Public MustInherit Class ScanPanel(Of T As {System.EventArgs, ICheckItemArgs})
        Private SourcesList As List(Of CheckItem(Of T))
        Private RadarsList As Forms.ProgressRadar
        Private CleanAllLink, BtnRunCleaning As Control
        Private InitializedTrace, IsNowClearing, IsNowHoldFinish As Boolean

        Protected MustOverride Function GetCheckBoxes() As List(Of CheckItem(Of T))
        Protected MustOverride Function GetRadar() As Forms.ProgressRadar
        Protected MustOverride Function GetClearAllLink() As Control
        Protected MustOverride Function GetStartScan() As Control
        Protected MustOverride Function GetOperationName() As String
        Protected MustOverride Function GetIdRegKeys() As String()
    End Class

    ''' <summary>
    ''' One row of a scan page: its check box, its scanner, the status label the scanner writes to, a
    ''' link with the number of findings that lists them (FileListForm) and a link that deletes this
    ''' row's checked findings.
    ''' </summary>
    Public Class CheckItem(Of T As {System.EventArgs, ICheckItemArgs})
        Private ReadOnly box As Controls.ItemCheckBox
        Private ReadOnly infoLink, actionLink As Control
        Private ReadOnly scanner As ScannerBase(Of T)
        Private ReadOnly found As New List(Of T)
        Private remover As Removal.CheckedItemRemover(Of T)
        Private Event CleanStart As EventHandler(Of T)
        Private Event CleanFinished As EventHandler

        Public Sub New(ByVal box As Controls.ItemCheckBox, ByVal infoLink As Control, ByVal status As Label, ByVal scanner As ScannerBase(Of T), ByVal radar As Forms.ProgressRadar, ByVal actionLink As Control)
            Me.box = box
            Me.infoLink = infoLink
            Me.actionLink = actionLink
            Me.scanner = scanner
            scanner.SetTipLabel(status)
            AddHandler scanner.FoundOrRemoved, AddressOf OnFound
            AddHandler scanner.Done, AddressOf OnDone
            AddHandler actionLink.Click, Sub() CleanSelected()
            AddHandler infoLink.Click, Sub() ShowFindings()
        End Sub

        Public Sub AddCleanStartHandler(ByVal handler As EventHandler(Of T))
            AddHandler CleanStart, handler
        End Sub

        Public Sub AddCleanFinishedHandler(ByVal handler As EventHandler)
            AddHandler CleanFinished, handler
        End Sub

        Public Function GetData() As Controls.ItemCheckBox
            Return box
        End Function

        Public Function GetDeleteCount() As Integer
            SyncLock found
                Return found.Count
            End SyncLock
        End Function

        Public Function IsInProgress() As Boolean
            Return scanner.IsRunning OrElse (remover IsNot Nothing AndAlso remover.IsRunning)
        End Function

        ''' <summary>Scans again when the row is ticked; an unticked row keeps its findings and does not run.</summary>
        Public Sub RunCleaning()
            If Not box.Checked OrElse IsInProgress() Then Return
            SyncLock found
                found.Clear()
            End SyncLock
            box.Enabled = False
            scanner.StartScanning()
        End Sub

        ''' <summary>Deletes the row's checked findings on the remover's thread; an unticked row keeps them.</summary>
        Public Sub CleanSelected()
            If Not box.Checked OrElse IsInProgress() OrElse GetDeleteCount() = 0 Then Return
            remover = New Removal.CheckedItemRemover(Of T)(found)
            AddHandler remover.FoundOrRemoved, AddressOf OnFound
            AddHandler remover.Done, AddressOf OnDone
            remover.StartScanning()
        End Sub

        ''' <summary>
        ''' Lists the row's findings with their check boxes; closing the list writes each box back to
        ''' its finding, so an unticked finding is kept by the clean.
        ''' </summary>
        Public Sub ShowFindings()
            If IsInProgress() Then Return
            Using form As New FileListForm()
                Dim registryRows As Boolean = GetType(T) Is GetType(Removal.RegistryItemFoundEventArgs)
                ' A column with a Tag sorts by number: the size.
                form.AddColumns(Array.ConvertAll(If(registryRows, {"Key", "Value", "Data", "Problem"}, {"Path", "Size", "Type", "Date"}), _
                                                 Function(text) New ColumnHeader() With {.Text = text, .Width = 170, .Tag = If(text = "Size", text, Nothing)}))
                SyncLock found
                    For Each item As T In found
                        form.AddItem(New ListViewItem(RowTexts(item)) With {.Tag = item, .Checked = item.IsChecked})
                    Next
                End SyncLock
                form.ShowDialog(box.FindForm())
            End Using
        End Sub

        Private Shared Function RowTexts(ByVal item As Object) As String()
            Dim registryItem = TryCast(item, Removal.RegistryItemFoundEventArgs)
            If registryItem IsNot Nothing Then Return {registryItem.RootName & "\" & registryItem.KeyPath, registryItem.ValueName, registryItem.Data, registryItem.Description}
            Dim file = DirectCast(item, TrashElementUIComponent)
            Return {file.Path, file.SizeText, file.Type, file.FileDate}
        End Function

        Public Sub CancelClear()
            scanner.StopScanning()
            If remover IsNot Nothing Then remover.StopScanning()
        End Sub

        Private Sub OnFound(ByVal sender As Object, ByVal e As T)
            If sender Is scanner Then
                SyncLock found
                    found.Add(e)
                End SyncLock
            End If
            OnUi(Sub()
                     infoLink.Text = GetDeleteCount().ToString()
                     infoLink.Enabled = GetDeleteCount() > 0
                     actionLink.Enabled = GetDeleteCount() > 0
                     RaiseEvent CleanStart(Me, e)
                 End Sub)
        End Sub

        Private Sub OnDone(ByVal sender As Object, ByVal e As EventArgs)
            OnUi(Sub() RaiseEvent CleanFinished(Me, EventArgs.Empty))
        End Sub

        Private Sub OnUi(ByVal action As MethodInvoker)
            If box.IsHandleCreated AndAlso box.InvokeRequired Then box.BeginInvoke(action) Else action()
        End Sub
    End Class
End Namespace

Namespace __n19581e27de7ced00ff1ce50b
    ''' <summary>The pages' drive list: the fixed drives of the disk engine front end.</summary>
    Public Class __n6b86b273ff34fce19d6b804e
        Public Shared Function __n535fa30d7e25dd8a49f15367() As Object()
            HDDObserver.Implementation.DF.DriveInfoEntry.LoadAll()
            Return Array.ConvertAll(HDDObserver.Implementation.DF.DriveInfoEntry.GetAll(), Function(d) CObj(New DriveEntry(d)))
        End Function
    End Class

    ''' <summary>A drive of the list; __na1a1a4171fba2d832f2c1ac9 gives its root folder.</summary>
    Public Class DriveEntry
        Public ReadOnly Entry As HDDObserver.Implementation.DF.DriveInfoEntry

        Public Sub New(ByVal entry As HDDObserver.Implementation.DF.DriveInfoEntry)
            Me.Entry = entry
        End Sub

        Public Function __na1a1a4171fba2d832f2c1ac9() As String
            Return Entry.GetName()
        End Function
    End Class
End Namespace

Namespace Dialogs
    ''' <summary>
    ''' One drive row of the junk-file page. VB names ignore case, so the page's y0Y/y0y is one link that
    ''' shows both the findings and the scanner's status, and y0x/y0X is the drive's clean link.
    ''' </summary>
    Public Class z
        Public ReadOnly y0z As New Controls.ItemCheckBox
        Public ReadOnly y0y As New Controls.HyperLinkLabel
        Public ReadOnly y0x As DriveLink

        Public Sub New(ByVal drive As Object)
            y0x = New DriveLink(drive)
            y0z.Text = y0x.__na1a1a4171fba2d832f2c1ac9()
        End Sub

        ''' <summary>Cancel of the settings dialog: puts the loaded values back into its changed option boxes.</summary>
        Public Shared Sub Ya()
            Dim form As Form = Form.ActiveForm
            If form IsNot Nothing Then RestoreAll(form)
        End Sub

        Private Shared Sub RestoreAll(ByVal parent As Control)
            For Each c As Control In parent.Controls
                Dim item = TryCast(c, IItemControl)
                If item IsNot Nothing AndAlso item.IsModified() Then item.Restore()
                RestoreAll(c)
            Next
        End Sub
    End Class

    ''' <summary>The clean link of a drive row; it also names the drive's root folder.</summary>
    Public Class DriveLink
        Inherits Controls.HyperLinkLabel
        Private ReadOnly drive As Object

        Public Sub New(ByVal drive As Object)
            Me.drive = drive
        End Sub

        Public Function __na1a1a4171fba2d832f2c1ac9() As String
            Return drive.__na1a1a4171fba2d832f2c1ac9()
        End Function
    End Class
End Namespace

Namespace Controls
    ''' <summary>The junk-file page's row list: each row's controls on one line.</summary>
    Public Class z
        Inherits Panel
        Private left, top, gap, rowHeight, indent As Integer

        Public Sub Yv(ByVal value As Integer)
            left = value
        End Sub
        Public Sub Yu(ByVal value As Integer)
            top = value
        End Sub
        Public Sub Yx(ByVal value As Integer)
            gap = value
        End Sub
        Public Sub Yt(ByVal value As Integer)
            rowHeight = value
        End Sub
        Public Sub Yw(ByVal value As Integer)
            indent = value
        End Sub

        Public Sub z0(ByVal rows As Dialogs.z())
            AutoScroll = True
            Dim y As Integer = top
            For Each row As Dialogs.z In rows
                Dim x As Integer = left + indent
                For Each c As Control In New Control() {row.y0z, row.y0y, row.y0x}
                    c.SetBounds(x, y, 120, rowHeight)
                    Controls.Add(c)
                    x += 120 + gap
                Next
                y += rowHeight + gap
            Next
        End Sub
    End Class
End Namespace
