' Modal countdown form that can only be closed after its timer runs out or after one of its links
' is clicked. The FormClosing handler cancels every close while canClose is False. Each timer tick
' lowers secondsLeft and rewrites the cancel link's text. At zero the timer sets canClose, enables
' the link, gives it final text and stops itself.
Namespace Forms
Partial Public Class CountdownForm
    Inherits __n6b86b273ff34fce19d6b804e.BaseForm

    Private secondsLeft As Integer
    Private canClose As Boolean

    Public Sub New()
        ' The link shows secondsLeft + 1, so it starts at 4 and the ticks then show 3, 2 and 1.
        secondsLeft = 3

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        Me.Text = String.Format(Global.Z.ResourceText.es(), __n6b86b273ff34fce19d6b804e.AppColors.__n0b0053ccb7365229a6c81103)
        subtitleLabel.Text = String.Format(Global.Z.ResourceText.et(), __n6b86b273ff34fce19d6b804e.AppColors.__n0b0053ccb7365229a6c81103)
        cancelLink.LinkColor = __n6b86b273ff34fce19d6b804e.AppColors.__n40afa235884f6b86f78a45c1
        specifyLink.LinkColor = __n6b86b273ff34fce19d6b804e.AppColors.__n2acf2ce8c33dc911f1eacdfb
        cancelLink.Text = Global.Z.ResourceText.eq() & (secondsLeft + 1) & Global.Z.ResourceText.er()
    End Sub
    Private Sub SpecifyLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Try
            Try : Process.Start(__n6b86b273ff34fce19d6b804e.AppColors.__nb60e6561af217ab31b8c3fb5) : Catch ex As Exception
                __n6b86b273ff34fce19d6b804e.ErrorReporter.WH(ex)
            End Try
        Finally
            ' canClose must be set before Close, or FormClosing would cancel the close.
            canClose = True
            Me.Close()
        End Try
    End Sub
    Private Sub CancelLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        canClose = True
        Me.Close()
    End Sub
    Private Sub CountDownTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' With secondsLeft at 3, the fourth tick finds 0 and ends the countdown.
        If (secondsLeft <= 0) Then
            canClose = True
            cancelLink.Enabled = True
            cancelLink.Text = Global.Z.ResourceText.ep()
            countDownTimer.Enabled = False
            Return
        End If
        secondsLeft -= 1
        cancelLink.Text = Global.Z.ResourceText.eq() & (secondsLeft + 1) & Global.Z.ResourceText.er()
    End Sub
    Private Sub CountdownForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        If (Not canClose) Then
            e.Cancel = True
        End If
    End Sub
    Public Function ShowModal() As System.Windows.Forms.DialogResult
        Return MyBase.ShowDialog()
    End Function
End Class
End Namespace
