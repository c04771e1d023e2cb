Partial Class MessageForm
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code"

    Private gbProgress As DevExpress.XtraEditors.GroupControl

    Private lblProgress As System.Windows.Forms.Label

    Private components As System.ComponentModel.IContainer = Nothing

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub


    Private Sub InitializeComponent()

        Me.gbProgress = New DevExpress.XtraEditors.GroupControl
        Me.lblProgress = New System.Windows.Forms.Label
        CType(Me.gbProgress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbProgress.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbProgress
        '
        Me.gbProgress.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowOnly
        Me.gbProgress.Controls.Add(Me.lblProgress)
        Me.gbProgress.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbProgress.Location = New System.Drawing.Point(0, 0)
        Me.gbProgress.Name = "gbProgress"
        Me.gbProgress.Size = New System.Drawing.Size(372, 81)
        Me.gbProgress.TabIndex = 0

        Me.lblProgress.Location = New System.Drawing.Point(12, 20)
        Me.lblProgress.Name = "lblProgress"
        Me.lblProgress.Size = New System.Drawing.Size(348, 52)
        Me.lblProgress.TabIndex = 0
        Me.lblProgress.Text = "Trying to detect changes..."
        Me.lblProgress.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

        '
        'MessageForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(372, 81)
        Me.Controls.Add(Me.gbProgress)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "NorlaRiaProgress"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Detecting"
        CType(Me.gbProgress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbProgress.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
