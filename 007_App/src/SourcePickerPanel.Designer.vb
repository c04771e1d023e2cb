Partial Class SourcePickerPanel
    Inherits ExpandablePanel

    'UserControl overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer = Nothing

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Me.DirList = New CategoryLinkPanel()
        Me.DirList2 = New CategoryLinkPanel()
        Me.SuspendLayout()
        '
        '_headerLabel
        '
        Me._headerLabel.Size = New System.Drawing.Size(528, 18)
        Me._headerLabel.Text = ""
        '
        'DirList
        '
        Me.DirList.Location = New System.Drawing.Point(15, 30)
        Me.DirList.Name = "DirList"
        Me.DirList.Size = New System.Drawing.Size(493, 49)
        Me.DirList.TabIndex = 6
        Me.DirList.SetGroup(Nothing)
        '
        'DirList2
        '
        Me.DirList2.Location = New System.Drawing.Point(30, 85)
        Me.DirList2.Name = "DirList2"
        Me.DirList2.Size = New System.Drawing.Size(493, 46)
        Me.DirList2.TabIndex = 7
        Me.DirList2.SetGroup(Nothing)
        '
        'SourcePickerPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.SetTitle("")
        Me.Controls.Add(Me.DirList)
        Me.Controls.Add(Me.DirList2)
        Me.Name = "FavDirsControl"
        Me.Size = New System.Drawing.Size(526, 87)
        Me.Controls.SetChildIndex(Me.DirList2, 0)
        Me.Controls.SetChildIndex(Me.DirList, 0)
        Me.Controls.SetChildIndex(Me._headerLabel, 0)
        Me.ResumeLayout(False)

    End Sub
    Private DirList As CategoryLinkPanel
    Private DirList2 As CategoryLinkPanel

End Class
