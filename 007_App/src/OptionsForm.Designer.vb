Partial Class OptionsForm
    Inherits BaseForm

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer = Nothing

    Private Sub InitializeComponent()
        Me.lnkClose = New IconLinkLabel()
        Me.lnkClearPage = New IconLinkLabel()
        Me.lnkClearAll = New IconLinkLabel()
        Me.lnkInvertPage = New IconLinkLabel()
        Me.lnkInvertAll = New IconLinkLabel()
        Me.OptionPanel = New PagingControl()
        MyBase.c.SuspendLayout()
        CType(MyBase.d, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(MyBase.e, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.i, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.j, System.ComponentModel.ISupportInitialize).BeginInit()
        MyBase.SuspendLayout()
        '
        'b
        '
        MyBase.b.Size = New System.Drawing.Size(583, 18)
        MyBase.b.Text = [Module].Decode("", 8)
        '
        'c
        '
        MyBase.c.Controls.Add(Me.lnkClose)
        MyBase.c.Controls.Add(Me.lnkClearPage)
        MyBase.c.Controls.Add(Me.lnkClearAll)
        MyBase.c.Controls.Add(Me.lnkInvertPage)
        MyBase.c.Controls.Add(Me.lnkInvertAll)
        MyBase.c.Controls.Add(Me.OptionPanel)
        MyBase.c.Size = New System.Drawing.Size(583, 476)
        '
        'd
        '
        MyBase.d.Location = New System.Drawing.Point(562, 0)
        '
        'e
        '
        MyBase.e.Location = New System.Drawing.Point(544, 0)
        MyBase.e.Visible = False
        '
        'f
        '
        MyBase.f.Location = New System.Drawing.Point(0, 326)
        MyBase.f.Size = New System.Drawing.Size(665, 5)
        '
        'g
        '
        MyBase.g.Size = New System.Drawing.Size(5, 309)
        '
        'h
        '
        Me.h.Location = New System.Drawing.Point(660, 18)
        Me.h.Size = New System.Drawing.Size(5, 309)
        '
        'i
        '
        Me.i.Location = New System.Drawing.Point(608, 0)
        '
        'j
        '
        Me.j.Location = New System.Drawing.Point(590, 0)
        '
        'lnkClose
        '
        Me.lnkClose.AutoSize = True
        Me.lnkClose.BackColor = System.Drawing.Color.Transparent
        Me.lnkClose.Icon = Nothing
        Me.lnkClose.LinkColor = System.Drawing.Color.FromArgb(238, 229, 89)
        Me.lnkClose.Location = New System.Drawing.Point(503, 453)
        Me.lnkClose.Name = [Module].Decode("", 8)
        Me.lnkClose.Size = New System.Drawing.Size(75, 13)
        Me.lnkClose.TabIndex = 5
        Me.lnkClose.TabStop = True
        Me.lnkClose.Text = [Module].Decode("", 8)
        Me.lnkClose.LinkAction = Nothing
        AddHandler Me.lnkClose.LinkClicked, AddressOf Me.lnkClose_LinkClicked
        '
        'lnkClearPage
        '
        Me.lnkClearPage.AutoSize = True
        Me.lnkClearPage.BackColor = System.Drawing.Color.Transparent
        Me.lnkClearPage.Icon = Nothing
        Me.lnkClearPage.LinkColor = System.Drawing.Color.FromArgb(238, 229, 89)
        Me.lnkClearPage.Location = New System.Drawing.Point(175, 436)
        Me.lnkClearPage.Name = [Module].Decode("", 8)
        Me.lnkClearPage.Size = New System.Drawing.Size(126, 13)
        Me.lnkClearPage.TabIndex = 4
        Me.lnkClearPage.TabStop = True
        Me.lnkClearPage.Text = [Module].Decode("", 8)
        Me.lnkClearPage.LinkAction = Nothing
        AddHandler Me.lnkClearPage.LinkClicked, AddressOf Me.lnkClearPage_LinkClicked
        '
        'lnkClearAll
        '
        Me.lnkClearAll.AutoSize = True
        Me.lnkClearAll.BackColor = System.Drawing.Color.Transparent
        Me.lnkClearAll.Icon = Nothing
        Me.lnkClearAll.LinkColor = System.Drawing.Color.FromArgb(238, 229, 89)
        Me.lnkClearAll.Location = New System.Drawing.Point(175, 453)
        Me.lnkClearAll.Name = [Module].Decode("", 8)
        Me.lnkClearAll.Size = New System.Drawing.Size(65, 13)
        Me.lnkClearAll.TabIndex = 3
        Me.lnkClearAll.TabStop = True
        Me.lnkClearAll.Text = [Module].Decode("", 8)
        Me.lnkClearAll.LinkAction = Nothing
        AddHandler Me.lnkClearAll.LinkClicked, AddressOf Me.lnkClearAll_LinkClicked
        '
        'lnkInvertPage
        '
        Me.lnkInvertPage.AutoSize = True
        Me.lnkInvertPage.BackColor = System.Drawing.Color.Transparent
        Me.lnkInvertPage.Icon = Nothing
        Me.lnkInvertPage.LinkColor = System.Drawing.Color.FromArgb(238, 229, 89)
        Me.lnkInvertPage.Location = New System.Drawing.Point(11, 436)
        Me.lnkInvertPage.Name = [Module].Decode("", 8)
        Me.lnkInvertPage.Size = New System.Drawing.Size(140, 13)
        Me.lnkInvertPage.TabIndex = 2
        Me.lnkInvertPage.TabStop = True
        Me.lnkInvertPage.Text = [Module].Decode("", 8)
        Me.lnkInvertPage.LinkAction = Nothing
        AddHandler Me.lnkInvertPage.LinkClicked, AddressOf Me.lnkInvertPage_LinkClicked
        '
        'lnkInvertAll
        '
        Me.lnkInvertAll.AutoSize = True
        Me.lnkInvertAll.BackColor = System.Drawing.Color.Transparent
        Me.lnkInvertAll.Icon = Nothing
        Me.lnkInvertAll.LinkColor = System.Drawing.Color.FromArgb(238, 229, 89)
        Me.lnkInvertAll.Location = New System.Drawing.Point(11, 453)
        Me.lnkInvertAll.Name = [Module].Decode("", 8)
        Me.lnkInvertAll.Size = New System.Drawing.Size(107, 13)
        Me.lnkInvertAll.TabIndex = 1
        Me.lnkInvertAll.TabStop = True
        Me.lnkInvertAll.Text = [Module].Decode("", 8)
        Me.lnkInvertAll.LinkAction = Nothing
        AddHandler Me.lnkInvertAll.LinkClicked, AddressOf Me.lnkInvertAll_LinkClicked
        '
        'OptionPanel
        '
        Me.OptionPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OptionPanel.BottomPadding = 0
        Me.OptionPanel.PageIndex = 0
        Me.OptionPanel.ItemSpacing = 0
        Me.OptionPanel.LeftPadding = 0
        Me.OptionPanel.Location = New System.Drawing.Point(3, 20)
        Me.OptionPanel.Name = [Module].Decode("", 8)
        Me.OptionPanel.Size = New System.Drawing.Size(575, 413)
        Me.OptionPanel.TabIndex = 0
        Me.OptionPanel.TopPadding = 0
        '
        'OptionsForm
        '
        MyBase.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        MyBase.a(New System.Drawing.Size(583, 476))
        MyBase.Name = [Module].Decode("", 8)
        MyBase.ShowInTaskbar = False
        MyBase.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = [Module].Decode("", 8)
        MyBase.c.ResumeLayout(False)
        MyBase.c.PerformLayout()
        CType(MyBase.d, System.ComponentModel.ISupportInitialize).EndInit()
        CType(MyBase.e, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.i, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.j, System.ComponentModel.ISupportInitialize).EndInit()
        MyBase.ResumeLayout(False)
    End Sub

    Public OptionPanel As PagingControl
    Private lnkInvertAll As IconLinkLabel
    Private lnkClearPage As IconLinkLabel
    Private lnkClearAll As IconLinkLabel
    Private lnkInvertPage As IconLinkLabel
    Private lnkClose As IconLinkLabel
End Class
