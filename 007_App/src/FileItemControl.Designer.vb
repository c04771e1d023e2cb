Partial Public Class FileItemControl
	Inherits System.Windows.Forms.UserControl

	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	Private components As System.ComponentModel.IContainer = Nothing

	Private lblManu As System.Windows.Forms.Label
	Private lblDSC As System.Windows.Forms.Label
	Private lblVer As System.Windows.Forms.Label
	Public SelectBox As CheckBaseControl
	Private lbdls As System.Windows.Forms.Label
	Private picIcon As System.Windows.Forms.PictureBox
	Private lnkName As System.Windows.Forms.LinkLabel
	Private lnkPath As System.Windows.Forms.LinkLabel

	Private Sub InitializeComponent()
		Dim sID As Int32 = 11
		Me.lblManu = New System.Windows.Forms.Label()
		Me.lblDSC = New System.Windows.Forms.Label()
		Me.lblVer = New System.Windows.Forms.Label()
		Me.lbdls = New System.Windows.Forms.Label()
		Me.picIcon = New System.Windows.Forms.PictureBox()
		Me.lnkName = New System.Windows.Forms.LinkLabel()
		Me.SelectBox = New CheckBaseControl()
		Me.lnkPath = New System.Windows.Forms.LinkLabel()
		CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'lblManu
		'
		Me.lblManu.BackColor = System.Drawing.Color.Transparent
		Me.lblManu.Location = New System.Drawing.Point(3, 20)
		Me.lblManu.Name = Decode("", sID)
		Me.lblManu.Size = New System.Drawing.Size(60, 13)
		Me.lblManu.TabIndex = 1
		Me.lblManu.Text = Decode("", sID)
		'
		'lblDSC
		'
		Me.lblDSC.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lblDSC.AutoEllipsis = True
		Me.lblDSC.BackColor = System.Drawing.Color.Transparent
		Me.lblDSC.Location = New System.Drawing.Point(3, 38)
		Me.lblDSC.Name = Decode("", sID)
		Me.lblDSC.Size = New System.Drawing.Size(387, 13)
		Me.lblDSC.TabIndex = 3
		Me.lblDSC.Text = Decode("", sID)
		'
		'lblVer
		'
		Me.lblVer.BackColor = System.Drawing.Color.Transparent
		Me.lblVer.Location = New System.Drawing.Point(69, 20)
		Me.lblVer.Name = Decode("", sID)
		Me.lblVer.Size = New System.Drawing.Size(79, 13)
		Me.lblVer.TabIndex = 4
		Me.lblVer.Text = Decode("", sID)
		'
		'lbdls
		'
		Me.lbdls.AutoEllipsis = True
		Me.lbdls.Location = New System.Drawing.Point(154, 20)
		Me.lbdls.Name = Decode("", sID)
		Me.lbdls.Size = New System.Drawing.Size(207, 13)
		Me.lbdls.TabIndex = 5
		Me.lbdls.Text = Decode("", sID)
		'
		'picIcon
		'
		Me.picIcon.Cursor = System.Windows.Forms.Cursors.Hand
		Me.picIcon.Location = New System.Drawing.Point(0, 0)
		Me.picIcon.Name = Decode("", sID)
		Me.picIcon.Size = New System.Drawing.Size(16, 16)
		Me.picIcon.TabIndex = 6
		Me.picIcon.TabStop = False
		AddHandler picIcon.Click, New System.EventHandler(AddressOf LaunchHTML)
		'
		'lnkName
		'
		Me.lnkName.AutoSize = True
		Me.lnkName.Location = New System.Drawing.Point(448, 18)
		Me.lnkName.Name = Decode("", sID)
		Me.lnkName.Size = New System.Drawing.Size(47, 13)
		Me.lnkName.TabIndex = 8
		Me.lnkName.TabStop = True
		Me.lnkName.Text = Decode("", sID)
		AddHandler lnkName.LinkClicked, New System.Windows.Forms.LinkLabelLinkClickedEventHandler(AddressOf ManageCheck)
		'
		'SelectBox
		'
		Me.SelectBox.AutoSize = True
		Me.SelectBox.BackColor = System.Drawing.Color.FromArgb((CType((CType(48, Byte)), Integer)), (CType((CType(60, Byte)), Integer)), (CType((CType(84, Byte)), Integer)))
		Me.SelectBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.SelectBox.Location = New System.Drawing.Point(367, 17)
		Me.SelectBox.Name = Decode("", sID)
		Me.SelectBox.Size = New System.Drawing.Size(62, 17)
		Me.SelectBox.TabIndex = 0
		Me.SelectBox.Text = Decode("", sID)
		Me.SelectBox.UseVisualStyleBackColor = True
		'
		'lnkPath
		'
		Me.lnkPath.AutoEllipsis = True
		Me.lnkPath.Location = New System.Drawing.Point(22, 3)
		Me.lnkPath.Name = Decode("", sID)
		Me.lnkPath.Size = New System.Drawing.Size(339, 13)
		Me.lnkPath.TabIndex = 9
		Me.lnkPath.TabStop = True
		Me.lnkPath.Text = Decode("", sID)
		AddHandler lnkPath.LinkClicked, New System.Windows.Forms.LinkLabelLinkClickedEventHandler(AddressOf ViewOnHDD)
		'
		'FileItemControl
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.Controls.Add(Me.lnkPath)
		Me.Controls.Add(Me.lnkName)
		Me.Controls.Add(Me.picIcon)
		Me.Controls.Add(Me.lbdls)
		Me.Controls.Add(Me.lblVer)
		Me.Controls.Add(Me.lblDSC)
		Me.Controls.Add(Me.lblManu)
		Me.Controls.Add(Me.SelectBox)
		Me.Name = Decode("", sID)
		Me.Size = New System.Drawing.Size(499, 36)
		CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub

End Class
