Namespace RegistryScan
    Partial Public Class NoticeForm
        Inherits Base

#Region "             -------------- COMPONENT INTERFACE ------------------               "
        Private components As System.ComponentModel.IContainer
        Private WithEvents progressDisplay As ScanProgressBar
        Private WithEvents lnkClose As LinkLabel

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                If (Not (components Is Nothing)) Then
                    components.Dispose()
                End If
            End If
            MyBase.Dispose(disposing)
        End Sub

        Private Sub InitializeComponent()
            Me.progressDisplay = New ScanProgressBar
            Me.lnkClose = New System.Windows.Forms.LinkLabel
            Me.SuspendLayout()
            '
            'progressDisplay
            '
            Me.progressDisplay.Location = New System.Drawing.Point(15, 30)
            Me.progressDisplay.Name = ScanStrings.ProgressDisplayName()
            Me.progressDisplay.Size = New System.Drawing.Size(408, 67)
            Me.progressDisplay.TabIndex = 0
            Me.progressDisplay.SetExplainText(Nothing)
            '
            'lnkClose
            '
            Me.lnkClose.AutoSize = True
            Me.lnkClose.Location = New System.Drawing.Point(215, 100)
            Me.lnkClose.Name = ScanStrings.CloseLinkName()
            Me.lnkClose.Size = New System.Drawing.Size(22, 13)
            Me.lnkClose.TabIndex = 1
            Me.lnkClose.TabStop = True
            Me.lnkClose.Text = ScanStrings.CloseLinkText()
            '
            'NoticeForm
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.ClientSize = New System.Drawing.Size(436, 129)
            Me.Controls.Add(Me.lnkClose)
            Me.Controls.Add(Me.progressDisplay)
            Me.Name = ScanStrings.NoticeFormName()
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            Me.Text = ScanStrings.NoticeFormTitle()
            Me.ResumeLayout(False)

        End Sub

#End Region

    End Class
End Namespace
