' Stand-in for the background engine behind ConfigurationNotifier (ConfigurationNotifier.vb), which this repository
' does not hold. It does no device work: ProcessItem reports the item as a session, logs it and
' reports its stage, so the notifier's queue and events run. Cancel stops nothing.
Public Class ItemInfo
    Public ReadOnly Name As String
    Public Sub New(ByVal name As String)
        Me.Name = name
    End Sub
End Class

Public Class ItemState
    Public ReadOnly Identifier As String
    Public Sub New(ByVal identifier As String)
        Me.Identifier = identifier
    End Sub
End Class

Public MustInherit Class NotifyingBase
    Protected Sub ProcessItem(ByVal name As String, ByVal kind As Integer, ByVal priority As Integer, ByVal weight As Double)
        Dim item As New ItemInfo(name)
        OnSessionChanged(item)
        OnContextChanged(item, New ItemState(name))
        OnMessageLogged(name, New Object() {kind, priority, weight})
        OnStatusChanged(0UL, 0UL, kind)
    End Sub

    Protected Sub Cancel(ByVal cancel As Boolean)
    End Sub

    Protected Overridable Sub OnMessageLogged(ByVal s As String, ByVal args() As Object)
    End Sub
    Protected Overridable Sub OnSessionChanged(ByVal item As ItemInfo)
    End Sub
    Protected Overridable Sub OnErrorRaised(ByVal code As Int32, ByVal state As ItemState, ByVal text As String, ByVal args() As Object)
    End Sub
    Protected Overridable Sub OnStatusChanged(ByVal offset As ULong, ByVal length As ULong, ByVal stage As Int32)
    End Sub
    Protected Overridable Sub OnContextChanged(ByVal item As ItemInfo, ByVal state As ItemState)
    End Sub
    Protected Overridable Sub OnTimingReported(ByVal id As String, ByVal v1 As ULong, ByVal v2 As ULong, ByVal v3 As ULong, ByVal v4 As ULong)
    End Sub
End Class

Public Class TextEventArgs : Inherits EventArgs
    Public ReadOnly Text As String
    Public Sub New(ByVal text As String)
        Me.Text = text
    End Sub
End Class

Public Class ItemEventArgs : Inherits EventArgs
    Public ReadOnly Item As ItemInfo
    Public Sub New(ByVal item As ItemInfo)
        Me.Item = item
    End Sub
End Class

Public Class TransferEventArgs : Inherits EventArgs
    Public ReadOnly Code As Integer, State As ItemState, Text As String
    Public Sub New(ByVal code As Integer, ByVal state As ItemState, ByVal text As String)
        Me.Code = code : Me.State = state : Me.Text = text
    End Sub
End Class

Public Class ChunkEventArgs : Inherits EventArgs
    Public ReadOnly Offset As ULong, Length As ULong, Stage As ProgressStage
    Public Sub New(ByVal offset As ULong, ByVal length As ULong, ByVal stage As ProgressStage)
        Me.Offset = offset : Me.Length = length : Me.Stage = stage
    End Sub
End Class

Public Class SessionEventArgs : Inherits EventArgs
    Public ReadOnly Item As ItemInfo, State As ItemState
    Public Sub New(ByVal item As ItemInfo, ByVal state As ItemState)
        Me.Item = item : Me.State = state
    End Sub
End Class

Public Class ByteCountEventArgs : Inherits EventArgs
    Public ReadOnly First As ULong, Second As ULong, Third As ULong
    Public Sub New(ByVal first As ULong, ByVal second As ULong, ByVal third As ULong)
        Me.First = first : Me.Second = second : Me.Third = third
    End Sub
End Class
