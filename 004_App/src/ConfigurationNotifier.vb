Imports System.Threading

Public Class ConfigurationNotifier : Inherits NotifyingBase

    Private currentItem As ItemInfo
    Private currentId As String
    Private busy As Boolean
    Private items As ItemRecord()

    Public Event ItemProcessing As EventHandler(Of ItemEventArgs2)
    Public Event ItemProcessed As EventHandler(Of ItemEventArgs2)
    Public Event Finished As EventHandler

    Public Sub QueueItems(ByVal ParamArray records As ItemRecord())
        If busy = False Then
            currentId = Nothing
            currentItem = Nothing
            items = records
            busy = True
            ThreadPool.QueueUserWorkItem(New WaitCallback(AddressOf Devices), records)
        Else
            If items IsNot Nothing AndAlso items(0).ItemKind = SetupState.Initial Then
                SetBusy(True)
                QueueItems(records)
            End If
        End If
    End Sub

    Private Sub Devices(ByVal obj As Object)
        ' obj is this run's records: a run that a newer QueueItems replaced stops and leaves the new run's state alone.
        For Each di As ItemRecord In DirectCast(obj, ItemRecord())
            RaiseEvent ItemProcessing(Me, New ItemEventArgs2(di))
            MyBase.ProcessItem(di.ItemName, CInt(di.ItemKind), di.Priority, di.Weight)
            RaiseEvent ItemProcessed(Me, New ItemEventArgs2(di))
            If busy = False OrElse items IsNot obj Then
                Exit For
            End If
        Next
        If items IsNot obj Then Return
        busy = False
        currentId = Nothing
        currentItem = Nothing
        RaiseEvent Finished(Me, EventArgs.Empty)
    End Sub

    Public Sub SetBusy(ByVal cancel As Boolean)
        If busy = True Then
            busy = False
            MyBase.Cancel(cancel)
        End If
    End Sub

    Public Event MessageLogged As EventHandler(Of TextEventArgs)
    Protected Overrides Sub OnMessageLogged(ByVal s As String, ByVal args() As Object)
        RaiseEvent MessageLogged(Me, New TextEventArgs(s))
    End Sub

    Public Event SessionChanged As EventHandler(Of ItemEventArgs)
    Protected Overrides Sub OnSessionChanged(ByVal item As ItemInfo)
        currentItem = item
        RaiseEvent SessionChanged(Me, New ItemEventArgs(item))
    End Sub

    Public Event ErrorRaised As EventHandler(Of TransferEventArgs)
    Protected Overrides Sub OnErrorRaised(ByVal code As Int32, ByVal state As ItemState, ByVal text As String, ByVal args() As Object)
        currentId = state.Identifier
        RaiseEvent ErrorRaised(Me, New TransferEventArgs(code, state, text))
    End Sub

    Public Event StatusChanged As EventHandler(Of ChunkEventArgs)
    Protected Overrides Sub OnStatusChanged(ByVal offset As ULong, ByVal length As ULong, ByVal stage As Int32)
        RaiseEvent StatusChanged(Me, New ChunkEventArgs(offset, length, CType(stage, ProgressStage)))
    End Sub

    Public Event ContextChanged As EventHandler(Of SessionEventArgs)
    Protected Overrides Sub OnContextChanged(ByVal item As ItemInfo, ByVal state As ItemState)
        If currentItem Is Nothing Then
            currentItem = item
        End If
        currentId = state.Identifier
        RaiseEvent ContextChanged(Me, New SessionEventArgs(item, state))
    End Sub

    Public Event TimingReported As EventHandler(Of ByteCountEventArgs)
    Protected Overrides Sub OnTimingReported(ByVal id As String, ByVal v1 As ULong, ByVal v2 As ULong, ByVal v3 As ULong, ByVal v4 As ULong)
        currentId = id
        RaiseEvent TimingReported(Me, New ByteCountEventArgs(v1, v2, v3))
    End Sub

    Private Shared instance As ConfigurationNotifier
    Public Shared ReadOnly Property GetInstance As ConfigurationNotifier
        Get
            If Not instance Is Nothing Then
                Return instance
            Else
                instance = New ConfigurationNotifier
            End If
            Return instance
        End Get
    End Property
End Class

Public Class ItemEventArgs2 : Inherits EventArgs
    Public Item As ItemRecord
    Public Sub New(ByVal record As ItemRecord)
        Item = record
    End Sub
End Class

Public Class ItemRecord
    Public ItemName As String
    Public ItemKind As SetupState
    Public Weight As Double
    Public Priority As Int32 = 100
    Public Sub New(ByVal name As String, ByVal kind As SetupState, ByVal value As Double)
        ItemName = name
        ItemKind = kind
        Weight = value
    End Sub
End Class
