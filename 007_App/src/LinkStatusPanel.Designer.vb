Partial Class LinkStatusPanel
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        Me.llSmartView = New System.Windows.Forms.LinkLabel()
        Me.llPanic = New System.Windows.Forms.LinkLabel()
        Me.llInstallHDDObserver = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        '
        'llSmartView
        '
        Me.llSmartView.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.llSmartView.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.llSmartView.Location = New System.Drawing.Point(3, 0)
        Me.llSmartView.Name = "llSmartView"
        Me.llSmartView.Size = New System.Drawing.Size(162, 13)
        Me.llSmartView.TabIndex = 0
        Me.llSmartView.TabStop = True
        Me.llSmartView.Text = "отключить SMART просмотр"
        Me.llSmartView.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.llSmartView.Visible = False
        AddHandler Me.llSmartView.LinkClicked, AddressOf llSmartView_LinkClicked
        '
        'llPanic
        '
        Me.llPanic.BackColor = System.Drawing.Color.Transparent
        Me.llPanic.Dock = System.Windows.Forms.DockStyle.Fill
        Me.llPanic.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.llPanic.Location = New System.Drawing.Point(0, 0)
        Me.llPanic.Name = "llPanic"
        Me.llPanic.Size = New System.Drawing.Size(163, 20)
        Me.llPanic.TabIndex = 1
        Me.llPanic.TabStop = True
        Me.llPanic.Text = "Внимание"
        Me.llPanic.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.llPanic.Visible = False
        AddHandler Me.llPanic.LinkClicked, AddressOf llPanic_LinkClicked
        '
        'llInstallHDDObserver
        '
        Me.llInstallHDDObserver.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.llInstallHDDObserver.BackColor = System.Drawing.Color.Transparent
        Me.llInstallHDDObserver.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.llInstallHDDObserver.Location = New System.Drawing.Point(3, 35)
        Me.llInstallHDDObserver.Name = "llInstallHDDObserver"
        Me.llInstallHDDObserver.Size = New System.Drawing.Size(157, 17)
        Me.llInstallHDDObserver.TabIndex = 2
        Me.llInstallHDDObserver.TabStop = True
        Me.llInstallHDDObserver.Text = "Установить «HDD Observer»"
        Me.llInstallHDDObserver.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.llInstallHDDObserver.Visible = False
        AddHandler Me.llInstallHDDObserver.LinkClicked, AddressOf llInstallHDDObserver_LinkClicked
        '
        'LinkContainer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.llInstallHDDObserver)
        Me.Controls.Add(Me.llPanic)
        Me.Controls.Add(Me.llSmartView)
        Me.Name = "LinkContainer"
        Me.Size = New System.Drawing.Size(163, 20)
        Me.ResumeLayout(False)

    End Sub
    Private llSmartView As System.Windows.Forms.LinkLabel
    Private llPanic As System.Windows.Forms.LinkLabel
    Private llInstallHDDObserver As System.Windows.Forms.LinkLabel
    Private components As System.ComponentModel.IContainer = Nothing
End Class
