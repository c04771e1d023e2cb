Namespace Dialogs
Partial Class ItemScanView
    Inherits Global.ListViews.ScanPanel(Of Global.TrashElementUIComponent)

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not components Is Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Private itemsTree As Global.Controls.z
    Private radar As Global.Forms.ProgressRadar
    Private startScanButton As DevExpress.XtraEditors.SimpleButton
    Private settingsButton As DevExpress.XtraEditors.SimpleButton
    Private clearAllButton As DevExpress.XtraEditors.SimpleButton
    Private scheduleCheckBox As Global.App.Dialogs.ScheduleCheckBox

    Private Sub InitializeComponent()
        Me.itemsTree = New Global.Controls.z
        Me.radar = New Global.Forms.ProgressRadar
        Me.startScanButton = New DevExpress.XtraEditors.SimpleButton
        Me.settingsButton = New DevExpress.XtraEditors.SimpleButton
        Me.clearAllButton = New DevExpress.XtraEditors.SimpleButton
        Me.scheduleCheckBox = New Global.App.Dialogs.ScheduleCheckBox
        CType(Me.scheduleCheckBox.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.al.Location = New System.Drawing.Point(0, 0)
        Me.al.Size = New System.Drawing.Size(528, 18)
        Me.al.Text = Global.Z.ResourceText.dq()
        Me.itemsTree.Yv(0)
        Me.itemsTree.Yu(0)
        Me.itemsTree.Yx(15)
        Me.itemsTree.Yt(18)
        Me.itemsTree.Location = New System.Drawing.Point(0, 67)
        Me.itemsTree.Name = Global.Z.ResourceText.dr()
        Me.itemsTree.Size = New System.Drawing.Size(522, 307)
        Me.itemsTree.TabIndex = 6
        Me.itemsTree.Yw(0)
        Me.radar.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.radar.BackColor = System.Drawing.Color.Transparent
        Me.radar.Yo(False)
        Me.radar.Location = New System.Drawing.Point(442, 63)
        Me.radar.Name = Global.Z.ResourceText.ds()
        Me.radar.Size = New System.Drawing.Size(80, 80)
        Me.radar.TabIndex = 28
        Me.startScanButton.Location = New System.Drawing.Point(20, 30)
        Me.startScanButton.LookAndFeel.SkinName = Global.Z.ResourceText.dt()
        Me.startScanButton.Name = Global.Z.ResourceText.du()
        Me.startScanButton.Size = New System.Drawing.Size(120, 23)
        Me.startScanButton.TabIndex = 33
        Me.startScanButton.Text = Global.Z.ResourceText.dv()
        Me.settingsButton.Location = New System.Drawing.Point(146, 30)
        Me.settingsButton.LookAndFeel.SkinName = Global.Z.ResourceText.dt()
        Me.settingsButton.Name = Global.Z.ResourceText.dw()
        Me.settingsButton.Size = New System.Drawing.Size(120, 23)
        Me.settingsButton.TabIndex = 34
        Me.settingsButton.Text = Global.Z.ResourceText.dx()
        Me.clearAllButton.Location = New System.Drawing.Point(272, 30)
        Me.clearAllButton.LookAndFeel.SkinName = Global.Z.ResourceText.dt()
        Me.clearAllButton.Name = Global.Z.ResourceText.dy()
        Me.clearAllButton.Size = New System.Drawing.Size(120, 23)
        Me.clearAllButton.TabIndex = 35
        Me.clearAllButton.Text = Global.Z.ResourceText.dz()
        Me.scheduleCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.scheduleCheckBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.scheduleCheckBox.SetButtonStyle(System.Windows.Forms.FlatStyle.Flat)
        Me.scheduleCheckBox.SetUseBackgroundLoad(False)
        Me.scheduleCheckBox.Location = New System.Drawing.Point(3, 376)
        Me.scheduleCheckBox.Name = Global.Z.ResourceText.ea()
        Me.scheduleCheckBox.Properties.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.scheduleCheckBox.Properties.Appearance.Options.UseBackColor = True
        Me.scheduleCheckBox.Properties.Caption = Global.Z.ResourceText.eb()
        Me.scheduleCheckBox.Properties.LookAndFeel.SkinName = Global.Z.ResourceText.ec()
        Me.scheduleCheckBox.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.scheduleCheckBox.SetKeyPrefix(Nothing)
        Me.scheduleCheckBox.Size = New System.Drawing.Size(519, 18)
        Me.scheduleCheckBox.TabIndex = 36
        Me.scheduleCheckBox.SetItem(Nothing)
        Me.scheduleCheckBox.SetValidateOnChange(False)
        MyBase.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.v(Global.Z.ResourceText.dq())
        MyBase.Controls.Add(Me.radar)
        MyBase.Controls.Add(Me.scheduleCheckBox)
        MyBase.Controls.Add(Me.clearAllButton)
        MyBase.Controls.Add(Me.settingsButton)
        MyBase.Controls.Add(Me.startScanButton)
        MyBase.Controls.Add(Me.itemsTree)
        MyBase.Name = Global.Z.ResourceText.ed()
        MyBase.Size = New System.Drawing.Size(526, 397)
        MyBase.Controls.SetChildIndex(Me.itemsTree, 0)
        MyBase.Controls.SetChildIndex(Me.startScanButton, 0)
        MyBase.Controls.SetChildIndex(Me.al, 0)
        MyBase.Controls.SetChildIndex(Me.settingsButton, 0)
        MyBase.Controls.SetChildIndex(Me.clearAllButton, 0)
        MyBase.Controls.SetChildIndex(Me.scheduleCheckBox, 0)
        MyBase.Controls.SetChildIndex(Me.radar, 0)
        CType(Me.scheduleCheckBox.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
