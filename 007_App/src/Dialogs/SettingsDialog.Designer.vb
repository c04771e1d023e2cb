Namespace Dialogs
Partial Class SettingsDialog
    Inherits BaseForm

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not components Is Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Private Sub InitializeComponent()
        icsEnergySaverDisableEvents = New Global.Controls.ItemCheckBox
        icsDepr = New Global.Controls.ItemCheckBox
        icsDeprAsYellow = New Global.Controls.ItemCheckBox
        icsMicrosoft = New Global.Controls.ItemCheckBox
        icsIntel = New Global.Controls.ItemCheckBox
        icsNvidia = New Global.Controls.ItemCheckBox
        sbtCancel = New DevExpress.XtraEditors.SimpleButton
        CType(icsEnergySaverDisableEvents.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(icsDepr.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(icsDeprAsYellow.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(icsMicrosoft.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(icsIntel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(icsNvidia.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()

        '
        'icsEnergySaverDisableEvents
        '
        icsEnergySaverDisableEvents.SetButtonStyle(System.Windows.Forms.FlatStyle.System)
        icsEnergySaverDisableEvents.SetUseBackgroundLoad(False)
        icsEnergySaverDisableEvents.Location = New System.Drawing.Point(300, 62)
        icsEnergySaverDisableEvents.Name = ResourceText.ji()
        icsEnergySaverDisableEvents.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        icsEnergySaverDisableEvents.Properties.Appearance.Options.UseBackColor = True
        icsEnergySaverDisableEvents.Properties.Caption = ResourceText.jj()
        icsEnergySaverDisableEvents.Properties.LookAndFeel.SkinName = ResourceText.ec()
        icsEnergySaverDisableEvents.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        icsEnergySaverDisableEvents.Size = New System.Drawing.Size(109, 18)
        icsEnergySaverDisableEvents.TabIndex = 0
        icsEnergySaverDisableEvents.SetItem(Nothing)
        icsEnergySaverDisableEvents.SetValidateOnChange(True)

        '
        'icsDepr
        '
        icsDepr.SetButtonStyle(System.Windows.Forms.FlatStyle.System)
        icsDepr.SetUseBackgroundLoad(False)
        icsDepr.Location = New System.Drawing.Point(15, 39)
        icsDepr.Name = ResourceText.jk()
        icsDepr.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        icsDepr.Properties.Appearance.Options.UseBackColor = True
        icsDepr.Properties.Caption = ResourceText.jl()
        icsDepr.Properties.LookAndFeel.SkinName = ResourceText.ec()
        icsDepr.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        icsDepr.Size = New System.Drawing.Size(152, 18)
        icsDepr.TabIndex = 1
        icsDepr.SetItem(Nothing)
        icsDepr.SetValidateOnChange(True)

        '
        'icsDeprAsYellow
        '
        icsDeprAsYellow.SetButtonStyle(System.Windows.Forms.FlatStyle.System)
        icsDeprAsYellow.SetUseBackgroundLoad(False)
        icsDeprAsYellow.Location = New System.Drawing.Point(300, 16)
        icsDeprAsYellow.Name = ResourceText.jm()
        icsDeprAsYellow.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        icsDeprAsYellow.Properties.Appearance.Options.UseBackColor = True
        icsDeprAsYellow.Properties.Caption = ResourceText.jn()
        icsDeprAsYellow.Properties.LookAndFeel.SkinName = ResourceText.ec()
        icsDeprAsYellow.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        icsDeprAsYellow.Size = New System.Drawing.Size(180, 18)
        icsDeprAsYellow.TabIndex = 2
        icsDeprAsYellow.SetItem(Nothing)
        icsDeprAsYellow.SetValidateOnChange(True)

        '
        'icsMicrosoft
        '
        icsMicrosoft.SetButtonStyle(System.Windows.Forms.FlatStyle.System)
        icsMicrosoft.SetUseBackgroundLoad(False)
        icsMicrosoft.Location = New System.Drawing.Point(15, 62)
        icsMicrosoft.Name = ResourceText.jo()
        icsMicrosoft.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        icsMicrosoft.Properties.Appearance.Options.UseBackColor = True
        icsMicrosoft.Properties.Caption = ResourceText.jp()
        icsMicrosoft.Properties.LookAndFeel.SkinName = ResourceText.ec()
        icsMicrosoft.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        icsMicrosoft.Size = New System.Drawing.Size(158, 18)
        icsMicrosoft.TabIndex = 5
        icsMicrosoft.SetItem(Nothing)
        icsMicrosoft.SetValidateOnChange(True)

        '
        'icsIntel
        '
        icsIntel.SetButtonStyle(System.Windows.Forms.FlatStyle.System)
        icsIntel.SetUseBackgroundLoad(False)
        icsIntel.Location = New System.Drawing.Point(300, 39)
        icsIntel.Name = ResourceText.jq()
        icsIntel.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        icsIntel.Properties.Appearance.Options.UseBackColor = True
        icsIntel.Properties.Caption = ResourceText.jr()
        icsIntel.Properties.LookAndFeel.SkinName = ResourceText.ec()
        icsIntel.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        icsIntel.Size = New System.Drawing.Size(82, 18)
        icsIntel.TabIndex = 3
        icsIntel.SetItem(Nothing)
        icsIntel.SetValidateOnChange(True)

        '
        'icsNvidia
        '
        icsNvidia.SetButtonStyle(System.Windows.Forms.FlatStyle.System)
        icsNvidia.SetUseBackgroundLoad(False)
        icsNvidia.Location = New System.Drawing.Point(15, 16)
        icsNvidia.Name = ResourceText.js()
        icsNvidia.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        icsNvidia.Properties.Appearance.Options.UseBackColor = True
        icsNvidia.Properties.Caption = ResourceText.jt()
        icsNvidia.Properties.LookAndFeel.SkinName = ResourceText.ec()
        icsNvidia.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        icsNvidia.Size = New System.Drawing.Size(88, 18)
        icsNvidia.TabIndex = 7
        icsNvidia.SetItem(Nothing)
        icsNvidia.SetValidateOnChange(False)
        AddHandler icsNvidia.CheckedChanged, AddressOf icsNvidia_CheckedChanged
        '
        'sbtCancel
        '
        sbtCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        sbtCancel.Location = New System.Drawing.Point(182, 89)
        sbtCancel.Name = ResourceText.gp()
        sbtCancel.Size = New System.Drawing.Size(120, 23)
        sbtCancel.TabIndex = 8
        sbtCancel.Text = ResourceText.gq()
        AddHandler sbtCancel.Click, AddressOf sbtCancel_Click

        '
        'SettingsDialog
        '
        Me.AcceptButton = sbtCancel
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.CancelButton = sbtCancel
        Me.ClientSize = New System.Drawing.Size(499, 122)
        Me.Controls.Add(sbtCancel)
        Me.Controls.Add(icsNvidia)
        Me.Controls.Add(icsMicrosoft)
        Me.Controls.Add(icsIntel)
        Me.Controls.Add(icsDeprAsYellow)
        Me.Controls.Add(icsDepr)
        Me.Controls.Add(icsEnergySaverDisableEvents)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = ResourceText.ju()
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = ResourceText.jv()
        CType(icsEnergySaverDisableEvents.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(icsDepr.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(icsDeprAsYellow.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(icsMicrosoft.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(icsIntel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(icsNvidia.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private icsEnergySaverDisableEvents As Global.Controls.ItemCheckBox
    Private icsDepr As Global.Controls.ItemCheckBox
    Private icsDeprAsYellow As Global.Controls.ItemCheckBox
    Private icsMicrosoft As Global.Controls.ItemCheckBox
    Private icsIntel As Global.Controls.ItemCheckBox
    Private icsNvidia As Global.Controls.ItemCheckBox

    Private sbtCancel As DevExpress.XtraEditors.SimpleButton
End Class
End Namespace
