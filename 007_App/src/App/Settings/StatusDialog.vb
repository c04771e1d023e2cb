' Shows one shared status dialog modally on its own thread, so the calling thread keeps running,
' and CloseDialog can close it from any thread. m_AllowClose is the single gate: FormClosing
' cancels every close until it is set. ShowModal and OnShown also check it, so a dialog closed
' before or during its display still goes away. The shared owner form is used for each later
' ShowDialog.
Imports System.Threading

Namespace App.Settings
    Partial Public Class StatusDialog
        Inherits FormBase

        ''' <summary>
        ''' One shared dialog; a new Show closes the earlier dialog and replaces the reference.
        ''' </summary>
        Private Shared m_Instance As StatusDialog
        Private Shared m_Owner As Form
        Private m_Callback As StatusCallback
        Private m_DoneCallback As StatusCallback
        Private m_AllowClose As Boolean

        ''' <summary>
        ''' Requires a current dialog. Calling it before Show or after CloseDialog throws a
        ''' NullReferenceException because m_Instance is Nothing.
        ''' </summary>
        Public Shared Sub SetStatusText(ByVal message As String)
            m_Instance.lblStatus.Text = message
        End Sub

        Public Shared Overloads Sub Show(ByVal message As String)
            CloseDialog()
            m_Instance = New StatusDialog()
            ' The local copy keeps the thread bound to this dialog even if a later Show or
            ' CloseDialog replaces m_Instance.
            Dim dialog As StatusDialog = m_Instance
            SetStatusText(message)
            Dim showThread As New Thread(New ThreadStart(Sub() ShowModal(dialog)))
            showThread.Start()
        End Sub

        Public Shared Sub ShowWithCallbacks(ByVal message As String, ByVal callback As StatusCallback, ByVal doneCallback As StatusCallback)
            CloseDialog()
            m_Instance = New StatusDialog()
            Dim dialog As StatusDialog = m_Instance
            m_Instance.m_Callback = callback
            m_Instance.m_DoneCallback = doneCallback
            SetStatusText(message)
            Dim showThread As New Thread(New ThreadStart(Sub() ShowModal(dialog)))
            showThread.Start()
        End Sub

        Private Shared Sub ShowModal(ByVal dialog As StatusDialog)
            ' Skips showing when CloseDialog already ran before this thread started.
            If Not dialog.m_AllowClose Then
                dialog.ShowDialog(m_Owner)
            End If
        End Sub

        Public Shared Sub CloseDialog()
            Dim dialog As StatusDialog = m_Instance
            If dialog IsNot Nothing Then
                dialog.m_AllowClose = True
                If dialog.IsHandleCreated Then
                    ' Close is marshalled to the thread that owns the handle. Without a handle,
                    ' the flag alone stops ShowModal or OnShown from keeping the dialog open.
                    dialog.BeginInvoke(New MethodInvoker(AddressOf dialog.Close))
                End If
                m_Instance = Nothing
            End If
        End Sub

        Public Shared Sub AttachOwner(ByVal owner As Form)
            m_Owner = owner
        End Sub

        Private Sub StatusDialog_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs)
            If Not m_AllowClose Then
                e.Cancel = True
            End If
        End Sub

        Protected Overrides Sub OnShown(ByVal e As EventArgs)
            MyBase.OnShown(e)
            ' Covers a CloseDialog that set the flag after ShowModal's check but before a handle
            ' existed, so no BeginInvoke was queued.
            If m_AllowClose Then
                Me.Close()
            End If
        End Sub

        Private Sub StartCallback(ByVal sender As Object, ByVal e As EventArgs)
            If m_Callback IsNot Nothing Then
                ' Runs cr on a separate named thread only when a callback was supplied.
                Dim callbackThread As New Thread(New ThreadStart(AddressOf cr))
                callbackThread.Name = Literals.cam()
                callbackThread.Start()
            End If
        End Sub

        Public Shared Function GetOwnerForm() As Form
            Return m_Owner
        End Function

        Public Shared Sub SetOwnerForm(ByVal owner As Form)
            m_Owner = owner
        End Sub

        Private Sub PaintAtOrigin(ByVal sender As Object, ByVal e As PaintEventArgs)
            Me.xx(e.Graphics, 0, 0)
        End Sub

        Private Sub PaintOffset(ByVal sender As Object, ByVal e As PaintEventArgs)
            Me.xx(e.Graphics, -1, -1)
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub
    End Class
End Namespace
