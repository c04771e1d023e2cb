Partial Public Class MonitorPanel

    Private container As System.ComponentModel.IContainer = Nothing
    Private cpusGroup As PagingControl
    Private chkBoxAutoRefresh As SettingCheckBox
    Private lblAutoRefresh As LinkLabel
    Private autoRefreshTimer As System.Windows.Forms.Timer

    ''' <summary>
    ''' Releases the unmanaged resources used by the <see cref="T:System.Windows.Forms.ContainerControl" />
    ''' and optionally releases the managed resources.
    ''' </summary>
    ''' <param name="disposing">true to release both managed and unmanaged resources; false
    ''' to release only unmanaged resources.</param>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Disable timer to prevent it from calling our methods when we are disposing.
        Me.AutoRefresh = False

        If disposing Then
            If Me.container IsNot Nothing Then
                ' Dispose UI elements.
                Me.container.Dispose()
            End If
        End If

        ' Let base class dispose everything else.
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Builds UI.
    ''' </summary>
    Private Sub InitializeUI()
        Me.container = New System.ComponentModel.Container()
        Me.cpusGroup = New PagingControl()
        Me.chkBoxAutoRefresh = New SettingCheckBox()
        Me.lblAutoRefresh = New LinkLabel()
        Me.autoRefreshTimer = New System.Windows.Forms.Timer(Me.container)
        Me.SuspendLayout()

        ' 
        ' _headerLabel
        ' 
        Me._headerLabel.Location = New System.Drawing.Point(0, 0)
        Me._headerLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._headerLabel.Size = New System.Drawing.Size(591, 18)
        Me._headerLabel.Text = ""

        ' 
        ' cpusGroup
        '
        Me.cpusGroup.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.cpusGroup.BottomPadding = 0
        Me.cpusGroup.PageIndex = 0
        Me.cpusGroup.ItemSpacing = 30
        Me.cpusGroup.LeftPadding = 0
        Me.cpusGroup.Location = New System.Drawing.Point(3, 49)
        Me.cpusGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.cpusGroup.Name = "cpusTree"
        Me.cpusGroup.Size = New System.Drawing.Size(582, 349)
        Me.cpusGroup.TabIndex = 6
        Me.cpusGroup.TopPadding = 30

        ' 
        ' chkBoxAutoRefresh
        '
        Me.chkBoxAutoRefresh.AutoSize = True
        Me.chkBoxAutoRefresh.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.chkBoxAutoRefresh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkBoxAutoRefresh.IsLoading = False
        Me.chkBoxAutoRefresh.Location = New System.Drawing.Point(15, 30)
        Me.chkBoxAutoRefresh.Name = "chkBoxAutoRefresh"
        Me.chkBoxAutoRefresh.Size = New System.Drawing.Size(121, 17)
        Me.chkBoxAutoRefresh.TabIndex = 7
        Me.chkBoxAutoRefresh.Text = "Auto refresh every"
        Me.chkBoxAutoRefresh.Setting = Nothing
        Me.chkBoxAutoRefresh.UseVisualStyleBackColor = True

        ' Build the link
        Me.lblAutoRefresh.AutoSize = True
        Me.lblAutoRefresh.Location = New System.Drawing.Point(175, 32)
        Me.lblAutoRefresh.Name = "lblAutoRefresh"
        Me.lblAutoRefresh.Size = New System.Drawing.Size(43, 13)
        Me.lblAutoRefresh.TabIndex = 8
        Me.lblAutoRefresh.TabStop = True
        Me.lblAutoRefresh.Text = "Change..."

        ' 
        ' timer
        ' 
        Me.autoRefreshTimer.Interval = 30000
        AddHandler Me.autoRefreshTimer.Tick, AddressOf UpdateTimer_Tick

        ' 
        ' CPUNode
        ' 
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0F, 13.0F)
        Me.SetTitle("")

        ' Add controls to this panel.
        Me.Controls.Add(cpusGroup)
        Me.Controls.Add(chkBoxAutoRefresh)
        Me.Controls.Add(lblAutoRefresh)

        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "CPUNode"
        Me.Size = New System.Drawing.Size(589, 397)
        Me.Controls.SetChildIndex(Me.lblAutoRefresh, 0)
        Me.Controls.SetChildIndex(Me.chkBoxAutoRefresh, 0)
        Me.Controls.SetChildIndex(Me.cpusGroup, 0)
        Me.Controls.SetChildIndex(Me._headerLabel, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
