Partial Public Class AboutDialog3
    Inherits ExpandablePanel

    Private AboutLabel As System.Windows.Forms.Label
    Private AboutLabelLeft As System.Windows.Forms.Label
    Private WebSiteLinkLabel As System.Windows.Forms.LinkLabel

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)

        If disposing Then
            If Not (Me.components Is Nothing) Then
                Me.components.Dispose()
            End If
        End If

        MyBase.Dispose(disposing)

    End Sub

    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AboutDialog3))
        Me.AboutLabel = New System.Windows.Forms.Label
        Me.AboutLabelLeft = New System.Windows.Forms.Label
        Me.WebSiteLinkLabel = New System.Windows.Forms.LinkLabel
        Me.SuspendLayout()
        '
        '_headerLabel
        '
        Me._headerLabel.Size = New System.Drawing.Size(528, 18)
        Me._headerLabel.Text = ""
        '
        'AboutLabel
        '
        Me.AboutLabel.Location = New System.Drawing.Point(15, 77)
        Me.AboutLabel.Name = ""
        Me.AboutLabel.Size = New System.Drawing.Size(474, 43)
        Me.AboutLabel.TabIndex = 6
        Me.AboutLabel.Text = resources.GetString("AboutLabel.Text")
        '
        'AboutLabelLeft
        '
        Me.AboutLabelLeft.AutoSize = True
        Me.AboutLabelLeft.Location = New System.Drawing.Point(15, 30)
        Me.AboutLabelLeft.Name = ""
        Me.AboutLabelLeft.Size = New System.Drawing.Size(197, 13)
        Me.AboutLabelLeft.TabIndex = 7
        Me.AboutLabelLeft.Text = ","
        '
        'WebSiteLinkLabel
        '
        Me.WebSiteLinkLabel.AutoSize = True
        Me.WebSiteLinkLabel.Location = New System.Drawing.Point(15, 50)
        Me.WebSiteLinkLabel.Name = ""
        Me.WebSiteLinkLabel.Size = New System.Drawing.Size(113, 13)
        Me.WebSiteLinkLabel.TabIndex = 8
        Me.WebSiteLinkLabel.TabStop = True
        Me.WebSiteLinkLabel.Text = "WebSite LinkLabel"
        '
        'AboutDialog3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.SetTitle("")
        Me.Controls.Add(Me.AboutLabel)
        Me.Controls.Add(Me.AboutLabelLeft)
        Me.Controls.Add(Me.WebSiteLinkLabel)
        Me.Name = ""
        Me.Size = New System.Drawing.Size(526, 127)
        Me.Controls.SetChildIndex(Me.WebSiteLinkLabel, 0)
        Me.Controls.SetChildIndex(Me.AboutLabelLeft, 0)
        Me.Controls.SetChildIndex(Me.AboutLabel, 0)
        Me.Controls.SetChildIndex(Me._headerLabel, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private components As System.ComponentModel.IContainer = Nothing

End Class
