Partial Public Class LinkListPanel2

    Private Title As System.Windows.Forms.Label
    Private ViewLine As System.Windows.Forms.FlowLayoutPanel

    Private components As System.ComponentModel.IContainer = Nothing

#Region "Освобождение ресурсов"

    ''' <summary>
    '''     Освобождение
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso (Not Me.components Is Nothing) Then
            Me.components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

#End Region

    Private Sub InitializeComponent()

        Me.Title = New System.Windows.Forms.Label()
        Me.ViewLine = New System.Windows.Forms.FlowLayoutPanel()
        Me.SuspendLayout()
        '
        'Title
        '
        Me.Title.AutoSize = True
        Me.Title.Location = New System.Drawing.Point(3, 0)
        Me.Title.Name = "Title"
        Me.Title.Size = New System.Drawing.Size(35, 13)
        Me.Title.TabIndex = 1
        Me.Title.Text = "label1"
        '
        'ViewLine
        '
        Me.ViewLine.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ViewLine.Location = New System.Drawing.Point(0, 16)
        Me.ViewLine.Name = "ViewLine"
        Me.ViewLine.Size = New System.Drawing.Size(346, 44)
        Me.ViewLine.TabIndex = 2
        '
        'Iview
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ViewLine)
        Me.Controls.Add(Me.Title)
        Me.DoubleBuffered = True
        Me.Name = "IView"
        Me.Size = New System.Drawing.Size(346, 60)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
