Partial Public Class ResultsView
    Inherits ExpandablePanel

    Private _pager As PagingControl
    Private _refreshLink As System.Windows.Forms.LinkLabel
    Private _scanner As StartupScanner

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)

        If disposing Then
            If Not (Me.components Is Nothing) Then
                Me.components.Dispose()
            End If
        End If

        MyBase.Dispose(disposing)

    End Sub

    Private Sub InitializeComponent()
        Me._pager = New PagingControl()
        Me._refreshLink = New System.Windows.Forms.LinkLabel
        Me.SuspendLayout()
        '
        '_headerLabel
        '
        Me._headerLabel.Location = New System.Drawing.Point(0, 0)
        Me._headerLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._headerLabel.Size = New System.Drawing.Size(396, 15)
        Me._headerLabel.Text = ""
        '
        '_pager
        '
        Me._pager.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._pager.BottomPadding = 0
        Me._pager.PageIndex = 0
        Me._pager.ItemSpacing = 10
        Me._pager.LeftPadding = 15
        Me._pager.Location = New System.Drawing.Point(3, 58)
        Me._pager.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me._pager.Name = ""
        Me._pager.Size = New System.Drawing.Size(519, 335)
        Me._pager.TabIndex = 6
        Me._pager.TopPadding = 0
        '
        '_refreshLink
        '
        Me._refreshLink.AutoSize = True
        Me._refreshLink.Location = New System.Drawing.Point(15, 30)
        Me._refreshLink.Name = ""
        Me._refreshLink.Size = New System.Drawing.Size(44, 13)
        Me._refreshLink.TabIndex = 7
        Me._refreshLink.TabStop = True
        Me._refreshLink.Text = "LinkLabel1"
        AddHandler Me._refreshLink.LinkClicked, AddressOf Me.RefreshLink_LinkClicked
        '
        'ResultsView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.SetHeaderHeight(15)
        Me.SetTitle("")
        Me.Controls.Add(Me._pager)
        Me.Controls.Add(Me._refreshLink)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = ""
        Me.Size = New System.Drawing.Size(526, 397)
        Me.Controls.SetChildIndex(Me._refreshLink, 0)
        Me.Controls.SetChildIndex(Me._pager, 0)
        Me.Controls.SetChildIndex(Me._headerLabel, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private components As System.ComponentModel.IContainer = Nothing

End Class
