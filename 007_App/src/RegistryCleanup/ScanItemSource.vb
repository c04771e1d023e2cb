' Supplies the list of drives to scan, together with a caption and tooltip taken from resources.
' LoadItems must run before GetItems returns anything. It fetches the logical drives, gives every
' node a reference to the whole array, and flags each drive whose root matches a permanent virtual
' disk path.
Namespace RegistryCleanup
''' <summary>
''' Source of drive scan items
''' </summary>
Friend Class ScanItemSource
    Implements IItemSource

#Region "Interface"

    Public Function GetCaption() As String Implements IItemSource.GetCaption
        Return ResourceStrings.DrivesCaption()
    End Function

    Public Function GetToolTip() As String Implements IItemSource.GetToolTip
        Return ResourceStrings.DrivesToolTip()
    End Function

    Public Function GetItems() As IScanItem() Implements IItemSource.GetItems
        ' Returns Nothing until LoadItems has run.
        Return m_items
    End Function

#End Region

#Region "Impl"
    Private m_items As IScanItem()

#End Region
#Region "ctor"

    Public Sub New()
    End Sub

    Public Sub LoadItems()
        m_items = VirtualDriveWrapper.GetLogicalDrives()
        For Each item As IScanItem In m_items
            ' Assumes every item from GetLogicalDrives is a SelectableNode; any other type throws
            ' InvalidCastException.
            Dim node As SelectableNode = CType(item, SelectableNode)
            node.AllNodes = CType(CObj(m_items), SelectableNode())
        Next

        ' mark the drives that are permanent virtual disks
        Dim permanentVHDDrives As List(Of String) = RecentCleaner.VirtualDriveWrapper.GetPermanentVirtualDisk()
        For Each drivePath As String In permanentVHDDrives
            For Each item As IScanItem In m_items
                Dim node As SelectableNode = CType(item, SelectableNode)
                ' Exact string match on the root; Exit For stops after the first matching drive
                ' for each path.
                If drivePath = node.Root.ToString Then
                    node.IsPermanentVirtual = True
                    Exit For
                End If
            Next
        Next
    End Sub

#End Region

End Class
End Namespace
