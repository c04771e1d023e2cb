Imports Ns = Z.ResourceText

Namespace Scanner
Partial Class RegistryScanPage
    Inherits Global.ListViews.ScanPanel(Of Global.Removal.RegistryItemFoundEventArgs)

    Private radar As Global.Forms.ProgressRadar
    Private itemCheckBox1 As Global.Controls.ItemCheckBox
    Private itemCheckBox2 As Global.Controls.ItemCheckBox
    Private itemCheckBox3 As Global.Controls.ItemCheckBox
    Private itemCheckBox4 As Global.Controls.ItemCheckBox
    Private itemCheckBox5 As Global.Controls.ItemCheckBox
    Private itemCheckBox6 As Global.Controls.ItemCheckBox
    Private itemCheckBox7 As Global.Controls.ItemCheckBox
    Private infoLink1 As Global.Controls.HyperLinkLabel
    Private infoLink2 As Global.Controls.HyperLinkLabel
    Private infoLink3 As Global.Controls.HyperLinkLabel
    Private infoLink4 As Global.Controls.HyperLinkLabel
    Private infoLink5 As Global.Controls.HyperLinkLabel
    Private infoLink6 As Global.Controls.HyperLinkLabel
    Private infoLink7 As Global.Controls.HyperLinkLabel
    Private statusLabel1 As System.Windows.Forms.Label
    Private statusLabel2 As System.Windows.Forms.Label
    Private statusLabel3 As System.Windows.Forms.Label
    Private statusLabel4 As System.Windows.Forms.Label
    Private statusLabel5 As System.Windows.Forms.Label
    Private statusLabel6 As System.Windows.Forms.Label
    Private statusLabel7 As System.Windows.Forms.Label
    Private actionLink6 As Global.Controls.HyperLinkLabel
    Private actionLink5 As Global.Controls.HyperLinkLabel
    Private actionLink4 As Global.Controls.HyperLinkLabel
    Private actionLink3 As Global.Controls.HyperLinkLabel
    Private actionLink2 As Global.Controls.HyperLinkLabel
    Private actionLink1 As Global.Controls.HyperLinkLabel
    Private actionLink7 As Global.Controls.HyperLinkLabel
    Private startScanButton As DevExpress.XtraEditors.SimpleButton
    Private clearAllButton As DevExpress.XtraEditors.SimpleButton
    Private scheduleCheckBox As Global.App.Dialogs.ScheduleCheckBox

#Region "Windows Form Designer generated code"

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()

        Me.radar = New Global.Forms.ProgressRadar
        Me.itemCheckBox1 = New Global.Controls.ItemCheckBox
        Me.itemCheckBox2 = New Global.Controls.ItemCheckBox
        Me.itemCheckBox3 = New Global.Controls.ItemCheckBox
        Me.itemCheckBox4 = New Global.Controls.ItemCheckBox
        Me.itemCheckBox5 = New Global.Controls.ItemCheckBox
        Me.itemCheckBox6 = New Global.Controls.ItemCheckBox
        Me.itemCheckBox7 = New Global.Controls.ItemCheckBox
        Me.infoLink1 = New Global.Controls.HyperLinkLabel
        Me.infoLink2 = New Global.Controls.HyperLinkLabel
        Me.infoLink3 = New Global.Controls.HyperLinkLabel
        Me.infoLink4 = New Global.Controls.HyperLinkLabel
        Me.infoLink5 = New Global.Controls.HyperLinkLabel
        Me.infoLink6 = New Global.Controls.HyperLinkLabel
        Me.infoLink7 = New Global.Controls.HyperLinkLabel
        Me.statusLabel1 = New System.Windows.Forms.Label
        Me.statusLabel2 = New System.Windows.Forms.Label
        Me.statusLabel3 = New System.Windows.Forms.Label
        Me.statusLabel4 = New System.Windows.Forms.Label
        Me.statusLabel5 = New System.Windows.Forms.Label
        Me.statusLabel6 = New System.Windows.Forms.Label
        Me.statusLabel7 = New System.Windows.Forms.Label
        Me.actionLink6 = New Global.Controls.HyperLinkLabel
        Me.actionLink5 = New Global.Controls.HyperLinkLabel
        Me.actionLink4 = New Global.Controls.HyperLinkLabel
        Me.actionLink3 = New Global.Controls.HyperLinkLabel
        Me.actionLink2 = New Global.Controls.HyperLinkLabel
        Me.actionLink1 = New Global.Controls.HyperLinkLabel
        Me.actionLink7 = New Global.Controls.HyperLinkLabel
        Me.startScanButton = New DevExpress.XtraEditors.SimpleButton
        Me.clearAllButton = New DevExpress.XtraEditors.SimpleButton
        Me.scheduleCheckBox = New Global.App.Dialogs.ScheduleCheckBox
        CType(Me.itemCheckBox1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.itemCheckBox2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.itemCheckBox3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.itemCheckBox4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.itemCheckBox5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.itemCheckBox6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.itemCheckBox7.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.scheduleCheckBox.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'al
        '
        Me.al.Location = New System.Drawing.Point(0, 0)
        Me.al.Size = New System.Drawing.Size(530, 18)
        Me.al.Text = Ns.[to]
        '
        'radar
        '
        Me.radar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.radar.BackColor = System.Drawing.Color.Transparent
        Me.radar.Yo(False)
        Me.radar.Location = New System.Drawing.Point(442, 63)
        Me.radar.Name = Ns.ds
        Me.radar.Size = New System.Drawing.Size(80, 80)
        Me.radar.TabIndex = 6
        '
        'itemCheckBox1
        '
        Me.itemCheckBox1.EditValue = True
        Me.itemCheckBox1.SetButtonStyle(System.Windows.Forms.FlatStyle.System)
        Me.itemCheckBox1.SetUseBackgroundLoad(False)
        Me.itemCheckBox1.Location = New System.Drawing.Point(18, 73)
        Me.itemCheckBox1.Name = Ns.tp
        Me.itemCheckBox1.Properties.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.itemCheckBox1.Properties.Appearance.Options.UseBackColor = True
        Me.itemCheckBox1.Properties.Caption = Ns.tq
        Me.itemCheckBox1.Properties.LookAndFeel.SkinName = Ns.ec
        Me.itemCheckBox1.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.itemCheckBox1.Size = New System.Drawing.Size(182, 18)
        Me.itemCheckBox1.TabIndex = 7
        Me.itemCheckBox1.SetItem(Nothing)
        Me.itemCheckBox1.SetValidateOnChange(False)
        '
        'itemCheckBox2
        '
        Me.itemCheckBox2.EditValue = True
        Me.itemCheckBox2.SetButtonStyle(System.Windows.Forms.FlatStyle.System)
        Me.itemCheckBox2.SetUseBackgroundLoad(False)
        Me.itemCheckBox2.Location = New System.Drawing.Point(18, 109)
        Me.itemCheckBox2.Name = Ns.tr
        Me.itemCheckBox2.Properties.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.itemCheckBox2.Properties.Appearance.Options.UseBackColor = True
        Me.itemCheckBox2.Properties.Caption = Ns.ts
        Me.itemCheckBox2.Properties.LookAndFeel.SkinName = Ns.ec
        Me.itemCheckBox2.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.itemCheckBox2.Size = New System.Drawing.Size(172, 18)
        Me.itemCheckBox2.TabIndex = 9
        Me.itemCheckBox2.SetItem(Nothing)
        Me.itemCheckBox2.SetValidateOnChange(False)
        '
        'itemCheckBox3
        '
        Me.itemCheckBox3.EditValue = True
        Me.itemCheckBox3.SetButtonStyle(System.Windows.Forms.FlatStyle.System)
        Me.itemCheckBox3.SetUseBackgroundLoad(False)
        Me.itemCheckBox3.Location = New System.Drawing.Point(18, 145)
        Me.itemCheckBox3.Name = Ns.tt
        Me.itemCheckBox3.Properties.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.itemCheckBox3.Properties.Appearance.Options.UseBackColor = True
        Me.itemCheckBox3.Properties.Caption = Ns.tu
        Me.itemCheckBox3.Properties.LookAndFeel.SkinName = Ns.ec
        Me.itemCheckBox3.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.itemCheckBox3.Size = New System.Drawing.Size(150, 18)
        Me.itemCheckBox3.TabIndex = 11
        Me.itemCheckBox3.SetItem(Nothing)
        Me.itemCheckBox3.SetValidateOnChange(False)
        '
        'itemCheckBox4
        '
        Me.itemCheckBox4.EditValue = True
        Me.itemCheckBox4.SetButtonStyle(System.Windows.Forms.FlatStyle.System)
        Me.itemCheckBox4.SetUseBackgroundLoad(False)
        Me.itemCheckBox4.Location = New System.Drawing.Point(18, 181)
        Me.itemCheckBox4.Name = Ns.tv
        Me.itemCheckBox4.Properties.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.itemCheckBox4.Properties.Appearance.Options.UseBackColor = True
        Me.itemCheckBox4.Properties.Caption = Ns.tw
        Me.itemCheckBox4.Properties.LookAndFeel.SkinName = Ns.ec
        Me.itemCheckBox4.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.itemCheckBox4.Size = New System.Drawing.Size(162, 18)
        Me.itemCheckBox4.TabIndex = 12
        Me.itemCheckBox4.SetItem(Nothing)
        Me.itemCheckBox4.SetValidateOnChange(False)
        '
        'itemCheckBox5
        '
        Me.itemCheckBox5.EditValue = True
        Me.itemCheckBox5.SetButtonStyle(System.Windows.Forms.FlatStyle.System)
        Me.itemCheckBox5.SetUseBackgroundLoad(False)
        Me.itemCheckBox5.Location = New System.Drawing.Point(18, 217)
        Me.itemCheckBox5.Name = Ns.tx
        Me.itemCheckBox5.Properties.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.itemCheckBox5.Properties.Appearance.Options.UseBackColor = True
        Me.itemCheckBox5.Properties.Caption = Ns.ty
        Me.itemCheckBox5.Properties.LookAndFeel.SkinName = Ns.ec
        Me.itemCheckBox5.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.itemCheckBox5.Size = New System.Drawing.Size(172, 18)
        Me.itemCheckBox5.TabIndex = 13
        Me.itemCheckBox5.SetItem(Nothing)
        Me.itemCheckBox5.SetValidateOnChange(False)
        '
        'itemCheckBox6
        '
        Me.itemCheckBox6.EditValue = True
        Me.itemCheckBox6.SetButtonStyle(System.Windows.Forms.FlatStyle.System)
        Me.itemCheckBox6.SetUseBackgroundLoad(False)
        Me.itemCheckBox6.Location = New System.Drawing.Point(18, 253)
        Me.itemCheckBox6.Name = Ns.tz
        Me.itemCheckBox6.Properties.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.itemCheckBox6.Properties.Appearance.Options.UseBackColor = True
        Me.itemCheckBox6.Properties.Caption = Ns.aaa
        Me.itemCheckBox6.Properties.LookAndFeel.SkinName = Ns.ec
        Me.itemCheckBox6.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.itemCheckBox6.Size = New System.Drawing.Size(74, 18)
        Me.itemCheckBox6.TabIndex = 14
        Me.itemCheckBox6.SetItem(Nothing)
        Me.itemCheckBox6.SetValidateOnChange(False)
        '
        'itemCheckBox7
        '
        Me.itemCheckBox7.EditValue = True
        Me.itemCheckBox7.SetButtonStyle(System.Windows.Forms.FlatStyle.System)
        Me.itemCheckBox7.SetUseBackgroundLoad(False)
        Me.itemCheckBox7.Location = New System.Drawing.Point(18, 289)
        Me.itemCheckBox7.Name = Ns.aab
        Me.itemCheckBox7.Properties.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.itemCheckBox7.Properties.Appearance.Options.UseBackColor = True
        Me.itemCheckBox7.Properties.Caption = Ns.aac
        Me.itemCheckBox7.Properties.LookAndFeel.SkinName = Ns.ec
        Me.itemCheckBox7.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.itemCheckBox7.Size = New System.Drawing.Size(75, 18)
        Me.itemCheckBox7.TabIndex = 15
        Me.itemCheckBox7.SetItem(Nothing)
        Me.itemCheckBox7.SetValidateOnChange(False)
        '
        'infoLink1
        '
        Me.infoLink1.AutoEllipsis = True
        Me.infoLink1.AutoSize = True
        Me.infoLink1.BackColor = System.Drawing.Color.Transparent
        Me.infoLink1.Enabled = False
        Me.infoLink1.Yg(Nothing)
        Me.infoLink1.LinkColor = System.Drawing.Color.Blue
        Me.infoLink1.Location = New System.Drawing.Point(292, 75)
        Me.infoLink1.Name = Ns.aad
        Me.infoLink1.Size = New System.Drawing.Size(49, 13)
        Me.infoLink1.TabIndex = 17
        Me.infoLink1.TabStop = True
        Me.infoLink1.Text = Ns.mb
        Me.infoLink1.a(Nothing)
        '
        'infoLink2
        '
        Me.infoLink2.AutoEllipsis = True
        Me.infoLink2.AutoSize = True
        Me.infoLink2.BackColor = System.Drawing.Color.Transparent
        Me.infoLink2.Enabled = False
        Me.infoLink2.Yg(Nothing)
        Me.infoLink2.LinkColor = System.Drawing.Color.Blue
        Me.infoLink2.Location = New System.Drawing.Point(292, 111)
        Me.infoLink2.Name = Ns.aae
        Me.infoLink2.Size = New System.Drawing.Size(49, 13)
        Me.infoLink2.TabIndex = 18
        Me.infoLink2.TabStop = True
        Me.infoLink2.Text = Ns.mb
        Me.infoLink2.a(Nothing)
        '
        'infoLink3
        '
        Me.infoLink3.AutoEllipsis = True
        Me.infoLink3.AutoSize = True
        Me.infoLink3.BackColor = System.Drawing.Color.Transparent
        Me.infoLink3.Enabled = False
        Me.infoLink3.Yg(Nothing)
        Me.infoLink3.LinkColor = System.Drawing.Color.Blue
        Me.infoLink3.Location = New System.Drawing.Point(292, 149)
        Me.infoLink3.Name = Ns.aaf
        Me.infoLink3.Size = New System.Drawing.Size(49, 13)
        Me.infoLink3.TabIndex = 20
        Me.infoLink3.TabStop = True
        Me.infoLink3.Text = Ns.mb
        Me.infoLink3.a(Nothing)
        '
        'infoLink4
        '
        Me.infoLink4.AutoEllipsis = True
        Me.infoLink4.AutoSize = True
        Me.infoLink4.BackColor = System.Drawing.Color.Transparent
        Me.infoLink4.Enabled = False
        Me.infoLink4.Yg(Nothing)
        Me.infoLink4.LinkColor = System.Drawing.Color.Blue
        Me.infoLink4.Location = New System.Drawing.Point(292, 185)
        Me.infoLink4.Name = Ns.aag
        Me.infoLink4.Size = New System.Drawing.Size(49, 13)
        Me.infoLink4.TabIndex = 21
        Me.infoLink4.TabStop = True
        Me.infoLink4.Text = Ns.mb
        Me.infoLink4.a(Nothing)
        '
        'infoLink5
        '
        Me.infoLink5.AutoEllipsis = True
        Me.infoLink5.AutoSize = True
        Me.infoLink5.BackColor = System.Drawing.Color.Transparent
        Me.infoLink5.Enabled = False
        Me.infoLink5.Yg(Nothing)
        Me.infoLink5.LinkColor = System.Drawing.Color.Blue
        Me.infoLink5.Location = New System.Drawing.Point(292, 221)
        Me.infoLink5.Name = Ns.aah
        Me.infoLink5.Size = New System.Drawing.Size(49, 13)
        Me.infoLink5.TabIndex = 22
        Me.infoLink5.TabStop = True
        Me.infoLink5.Text = Ns.mb
        Me.infoLink5.a(Nothing)
        '
        'infoLink6
        '
        Me.infoLink6.AutoEllipsis = True
        Me.infoLink6.AutoSize = True
        Me.infoLink6.BackColor = System.Drawing.Color.Transparent
        Me.infoLink6.Enabled = False
        Me.infoLink6.Yg(Nothing)
        Me.infoLink6.LinkColor = System.Drawing.Color.Blue
        Me.infoLink6.Location = New System.Drawing.Point(292, 257)
        Me.infoLink6.Name = Ns.aai
        Me.infoLink6.Size = New System.Drawing.Size(49, 13)
        Me.infoLink6.TabIndex = 23
        Me.infoLink6.TabStop = True
        Me.infoLink6.Text = Ns.mb
        Me.infoLink6.a(Nothing)
        '
        'infoLink7
        '
        Me.infoLink7.AutoEllipsis = True
        Me.infoLink7.AutoSize = True
        Me.infoLink7.BackColor = System.Drawing.Color.Transparent
        Me.infoLink7.Enabled = False
        Me.infoLink7.Yg(Nothing)
        Me.infoLink7.LinkColor = System.Drawing.Color.Blue
        Me.infoLink7.Location = New System.Drawing.Point(292, 293)
        Me.infoLink7.Name = Ns.aaj
        Me.infoLink7.Size = New System.Drawing.Size(49, 13)
        Me.infoLink7.TabIndex = 24
        Me.infoLink7.TabStop = True
        Me.infoLink7.Text = Ns.mb
        Me.infoLink7.a(Nothing)
        '
        'statusLabel1
        '
        Me.statusLabel1.AutoEllipsis = True
        Me.statusLabel1.BackColor = System.Drawing.Color.Transparent
        Me.statusLabel1.Location = New System.Drawing.Point(45, 93)
        Me.statusLabel1.Name = Ns.aak
        Me.statusLabel1.Size = New System.Drawing.Size(378, 13)
        Me.statusLabel1.TabIndex = 26
        Me.statusLabel1.Text = Ns.ik
        '
        'statusLabel2
        '
        Me.statusLabel2.AutoEllipsis = True
        Me.statusLabel2.BackColor = System.Drawing.Color.Transparent
        Me.statusLabel2.Location = New System.Drawing.Point(45, 129)
        Me.statusLabel2.Name = Ns.aal
        Me.statusLabel2.Size = New System.Drawing.Size(378, 13)
        Me.statusLabel2.TabIndex = 27
        Me.statusLabel2.Text = Ns.ik
        '
        'statusLabel3
        '
        Me.statusLabel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.statusLabel3.AutoEllipsis = True
        Me.statusLabel3.BackColor = System.Drawing.Color.Transparent
        Me.statusLabel3.Location = New System.Drawing.Point(45, 165)
        Me.statusLabel3.Name = Ns.aam
        Me.statusLabel3.Size = New System.Drawing.Size(477, 13)
        Me.statusLabel3.TabIndex = 29
        Me.statusLabel3.Text = Ns.ik
        '
        'statusLabel4
        '
        Me.statusLabel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.statusLabel4.AutoEllipsis = True
        Me.statusLabel4.BackColor = System.Drawing.Color.Transparent
        Me.statusLabel4.Location = New System.Drawing.Point(45, 201)
        Me.statusLabel4.Name = Ns.aan
        Me.statusLabel4.Size = New System.Drawing.Size(477, 13)
        Me.statusLabel4.TabIndex = 30
        Me.statusLabel4.Text = Ns.ik
        '
        'statusLabel5
        '
        Me.statusLabel5.AutoEllipsis = True
        Me.statusLabel5.BackColor = System.Drawing.Color.Transparent
        Me.statusLabel5.Location = New System.Drawing.Point(45, 237)
        Me.statusLabel5.Name = Ns.aao
        Me.statusLabel5.Size = New System.Drawing.Size(475, 13)
        Me.statusLabel5.TabIndex = 31
        Me.statusLabel5.Text = Ns.ik
        '
        'statusLabel6
        '
        Me.statusLabel6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.statusLabel6.AutoEllipsis = True
        Me.statusLabel6.BackColor = System.Drawing.Color.Transparent
        Me.statusLabel6.Location = New System.Drawing.Point(45, 273)
        Me.statusLabel6.Name = Ns.aap
        Me.statusLabel6.Size = New System.Drawing.Size(477, 13)
        Me.statusLabel6.TabIndex = 32
        Me.statusLabel6.Text = Ns.ik
        '
        'statusLabel7
        '
        Me.statusLabel7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.statusLabel7.AutoEllipsis = True
        Me.statusLabel7.BackColor = System.Drawing.Color.Transparent
        Me.statusLabel7.Location = New System.Drawing.Point(45, 309)
        Me.statusLabel7.Name = Ns.aaq
        Me.statusLabel7.Size = New System.Drawing.Size(477, 13)
        Me.statusLabel7.TabIndex = 33
        Me.statusLabel7.Text = Ns.ik
        '
        'actionLink6
        '
        Me.actionLink6.BackColor = System.Drawing.Color.Transparent
        Me.actionLink6.Enabled = False
        Me.actionLink6.Yg(Nothing)
        Me.actionLink6.LinkColor = System.Drawing.Color.Blue
        Me.actionLink6.Location = New System.Drawing.Point(390, 258)
        Me.actionLink6.Name = Ns.aar
        Me.actionLink6.Size = New System.Drawing.Size(48, 17)
        Me.actionLink6.TabIndex = 39
        Me.actionLink6.TabStop = True
        Me.actionLink6.Text = Ns.hp
        Me.actionLink6.a(Nothing)
        '
        'actionLink5
        '
        Me.actionLink5.BackColor = System.Drawing.Color.Transparent
        Me.actionLink5.Enabled = False
        Me.actionLink5.Yg(Nothing)
        Me.actionLink5.LinkColor = System.Drawing.Color.Blue
        Me.actionLink5.Location = New System.Drawing.Point(390, 222)
        Me.actionLink5.Name = Ns.aas
        Me.actionLink5.Size = New System.Drawing.Size(48, 17)
        Me.actionLink5.TabIndex = 38
        Me.actionLink5.TabStop = True
        Me.actionLink5.Text = Ns.hp
        Me.actionLink5.a(Nothing)
        '
        'actionLink4
        '
        Me.actionLink4.BackColor = System.Drawing.Color.Transparent
        Me.actionLink4.Enabled = False
        Me.actionLink4.Yg(Nothing)
        Me.actionLink4.LinkColor = System.Drawing.Color.Blue
        Me.actionLink4.Location = New System.Drawing.Point(390, 186)
        Me.actionLink4.Name = Ns.aat
        Me.actionLink4.Size = New System.Drawing.Size(48, 17)
        Me.actionLink4.TabIndex = 37
        Me.actionLink4.TabStop = True
        Me.actionLink4.Text = Ns.hp
        Me.actionLink4.a(Nothing)
        '
        'actionLink3
        '
        Me.actionLink3.BackColor = System.Drawing.Color.Transparent
        Me.actionLink3.Enabled = False
        Me.actionLink3.Yg(Nothing)
        Me.actionLink3.LinkColor = System.Drawing.Color.Blue
        Me.actionLink3.Location = New System.Drawing.Point(390, 150)
        Me.actionLink3.Name = Ns.aau
        Me.actionLink3.Size = New System.Drawing.Size(48, 17)
        Me.actionLink3.TabIndex = 36
        Me.actionLink3.TabStop = True
        Me.actionLink3.Text = Ns.hp
        Me.actionLink3.a(Nothing)
        '
        'actionLink2
        '
        Me.actionLink2.BackColor = System.Drawing.Color.Transparent
        Me.actionLink2.Enabled = False
        Me.actionLink2.Yg(Nothing)
        Me.actionLink2.LinkColor = System.Drawing.Color.Blue
        Me.actionLink2.Location = New System.Drawing.Point(390, 112)
        Me.actionLink2.Name = Ns.aav
        Me.actionLink2.Size = New System.Drawing.Size(48, 17)
        Me.actionLink2.TabIndex = 35
        Me.actionLink2.TabStop = True
        Me.actionLink2.Text = Ns.hp
        Me.actionLink2.a(Nothing)
        '
        'actionLink1
        '
        Me.actionLink1.BackColor = System.Drawing.Color.Transparent
        Me.actionLink1.Enabled = False
        Me.actionLink1.Yg(Nothing)
        Me.actionLink1.LinkColor = System.Drawing.Color.Blue
        Me.actionLink1.Location = New System.Drawing.Point(390, 76)
        Me.actionLink1.Name = Ns.aaw
        Me.actionLink1.Size = New System.Drawing.Size(48, 17)
        Me.actionLink1.TabIndex = 34
        Me.actionLink1.TabStop = True
        Me.actionLink1.Text = Ns.hp
        Me.actionLink1.a(Nothing)
        '
        'actionLink7
        '
        Me.actionLink7.BackColor = System.Drawing.Color.Transparent
        Me.actionLink7.Enabled = False
        Me.actionLink7.Yg(Nothing)
        Me.actionLink7.LinkColor = System.Drawing.Color.Blue
        Me.actionLink7.Location = New System.Drawing.Point(390, 292)
        Me.actionLink7.Name = Ns.aax
        Me.actionLink7.Size = New System.Drawing.Size(48, 17)
        Me.actionLink7.TabIndex = 40
        Me.actionLink7.TabStop = True
        Me.actionLink7.Text = Ns.hp
        Me.actionLink7.a(Nothing)
        '
        'startScanButton
        '
        Me.startScanButton.Location = New System.Drawing.Point(20, 30)
        Me.startScanButton.Name = Ns.du
        Me.startScanButton.Size = New System.Drawing.Size(120, 23)
        Me.startScanButton.TabIndex = 43
        Me.startScanButton.Text = Ns.dv
        '
        'clearAllButton
        '
        Me.clearAllButton.Location = New System.Drawing.Point(272, 30)
        Me.clearAllButton.Name = Ns.dy
        Me.clearAllButton.Size = New System.Drawing.Size(120, 23)
        Me.clearAllButton.TabIndex = 44
        Me.clearAllButton.Text = Ns.dz
        '
        'scheduleCheckBox
        '
        Me.scheduleCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.scheduleCheckBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.scheduleCheckBox.SetButtonStyle(System.Windows.Forms.FlatStyle.Flat)
        Me.scheduleCheckBox.SetUseBackgroundLoad(False)
        Me.scheduleCheckBox.Location = New System.Drawing.Point(3, 328)
        Me.scheduleCheckBox.Name = Ns.ea
        Me.scheduleCheckBox.Properties.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.scheduleCheckBox.Properties.Appearance.Options.UseBackColor = True
        Me.scheduleCheckBox.Properties.Caption = Ns.eb
        Me.scheduleCheckBox.Properties.LookAndFeel.SkinName = Ns.ec
        Me.scheduleCheckBox.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.scheduleCheckBox.SetKeyPrefix(Nothing)
        Me.scheduleCheckBox.Size = New System.Drawing.Size(519, 18)
        Me.scheduleCheckBox.TabIndex = 45
        Me.scheduleCheckBox.SetItem(Nothing)
        Me.scheduleCheckBox.SetValidateOnChange(False)
        '
        'ScanForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.v(Ns.[to])
        Me.Controls.Add(Me.scheduleCheckBox)
        Me.Controls.Add(Me.clearAllButton)
        Me.Controls.Add(Me.startScanButton)
        Me.Controls.Add(Me.actionLink7)
        Me.Controls.Add(Me.actionLink6)
        Me.Controls.Add(Me.actionLink5)
        Me.Controls.Add(Me.actionLink4)
        Me.Controls.Add(Me.actionLink3)
        Me.Controls.Add(Me.actionLink2)
        Me.Controls.Add(Me.actionLink1)
        Me.Controls.Add(Me.statusLabel7)
        Me.Controls.Add(Me.statusLabel6)
        Me.Controls.Add(Me.statusLabel5)
        Me.Controls.Add(Me.statusLabel4)
        Me.Controls.Add(Me.statusLabel3)
        Me.Controls.Add(Me.statusLabel2)
        Me.Controls.Add(Me.statusLabel1)
        Me.Controls.Add(Me.infoLink7)
        Me.Controls.Add(Me.infoLink6)
        Me.Controls.Add(Me.infoLink5)
        Me.Controls.Add(Me.infoLink4)
        Me.Controls.Add(Me.infoLink3)
        Me.Controls.Add(Me.infoLink2)
        Me.Controls.Add(Me.infoLink1)
        Me.Controls.Add(Me.itemCheckBox7)
        Me.Controls.Add(Me.itemCheckBox6)
        Me.Controls.Add(Me.itemCheckBox5)
        Me.Controls.Add(Me.itemCheckBox4)
        Me.Controls.Add(Me.itemCheckBox3)
        Me.Controls.Add(Me.itemCheckBox2)
        Me.Controls.Add(Me.radar)
        Me.Controls.Add(Me.itemCheckBox1)
        Me.Name = Ns.aay
        Me.Size = New System.Drawing.Size(528, 349)
        Me.Controls.SetChildIndex(Me.itemCheckBox1, 0)
        Me.Controls.SetChildIndex(Me.radar, 0)
        Me.Controls.SetChildIndex(Me.al, 0)
        Me.Controls.SetChildIndex(Me.itemCheckBox2, 0)
        Me.Controls.SetChildIndex(Me.itemCheckBox3, 0)
        Me.Controls.SetChildIndex(Me.itemCheckBox4, 0)
        Me.Controls.SetChildIndex(Me.itemCheckBox5, 0)
        Me.Controls.SetChildIndex(Me.itemCheckBox6, 0)
        Me.Controls.SetChildIndex(Me.itemCheckBox7, 0)
        Me.Controls.SetChildIndex(Me.infoLink1, 0)
        Me.Controls.SetChildIndex(Me.infoLink2, 0)
        Me.Controls.SetChildIndex(Me.infoLink3, 0)
        Me.Controls.SetChildIndex(Me.infoLink4, 0)
        Me.Controls.SetChildIndex(Me.infoLink5, 0)
        Me.Controls.SetChildIndex(Me.infoLink6, 0)
        Me.Controls.SetChildIndex(Me.infoLink7, 0)
        Me.Controls.SetChildIndex(Me.statusLabel1, 0)
        Me.Controls.SetChildIndex(Me.statusLabel2, 0)
        Me.Controls.SetChildIndex(Me.statusLabel3, 0)
        Me.Controls.SetChildIndex(Me.statusLabel4, 0)
        Me.Controls.SetChildIndex(Me.statusLabel5, 0)
        Me.Controls.SetChildIndex(Me.statusLabel6, 0)
        Me.Controls.SetChildIndex(Me.statusLabel7, 0)
        Me.Controls.SetChildIndex(Me.actionLink1, 0)
        Me.Controls.SetChildIndex(Me.actionLink2, 0)
        Me.Controls.SetChildIndex(Me.actionLink3, 0)
        Me.Controls.SetChildIndex(Me.actionLink4, 0)
        Me.Controls.SetChildIndex(Me.actionLink5, 0)
        Me.Controls.SetChildIndex(Me.actionLink6, 0)
        Me.Controls.SetChildIndex(Me.actionLink7, 0)
        Me.Controls.SetChildIndex(Me.startScanButton, 0)
        Me.Controls.SetChildIndex(Me.clearAllButton, 0)
        Me.Controls.SetChildIndex(Me.scheduleCheckBox, 0)
        CType(Me.itemCheckBox1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.itemCheckBox2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.itemCheckBox3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.itemCheckBox4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.itemCheckBox5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.itemCheckBox6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.itemCheckBox7.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.scheduleCheckBox.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
End Namespace
