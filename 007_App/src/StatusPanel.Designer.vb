Partial Public Class StatusPanel
    Inherits System.Windows.Forms.UserControl

    Private _titleLabel As Label
    Private _primaryRow As HoverLinkPanel
    Private _secondaryRow As HoverLinkPanel
    Private _thirdRow As HoverLinkPanel
    Private _fourthRow As HoverLinkPanel
    Private _detailsLink As LinkLabel
    Private _primaryGauge As GaugeControl
    Private _secondaryGauge As GaugeControl
    Private _primaryGaugeLabel As Label
    Private _secondaryGaugeLabel As Label

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (Me.components Is Nothing) Then
                Me.components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        Me._titleLabel = New Label
        Me._detailsLink = New LinkLabel
        Me._primaryGaugeLabel = New Label
        Me._secondaryGaugeLabel = New Label
        Me._secondaryGauge = New GaugeControl
        Me._primaryGauge = New GaugeControl
        Me._fourthRow = New HoverLinkPanel
        Me._thirdRow = New HoverLinkPanel
        Me._secondaryRow = New HoverLinkPanel
        Me._primaryRow = New HoverLinkPanel
        Me.SuspendLayout()
        '
        '_titleLabel
        '
        Me._titleLabel.AutoSize = True
        Me._titleLabel.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._titleLabel.ForeColor = System.Drawing.Color.White
        Me._titleLabel.Location = New System.Drawing.Point(3, 0)
        Me._titleLabel.Name = ""
        Me._titleLabel.Size = New System.Drawing.Size(147, 17)
        Me._titleLabel.TabIndex = 0
        Me._titleLabel.Text = "HardDiskDrive"
        '
        '_detailsLink
        '
        Me._detailsLink.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._detailsLink.AutoEllipsis = True
        Me._detailsLink.Location = New System.Drawing.Point(269, 10)
        Me._detailsLink.Name = ""
        Me._detailsLink.Size = New System.Drawing.Size(58, 23)
        Me._detailsLink.TabIndex = 5
        Me._detailsLink.TabStop = True
        Me._detailsLink.Text = ""
        Me._detailsLink.TextAlign = System.Drawing.ContentAlignment.TopRight
        AddHandler Me._detailsLink.LinkClicked, AddressOf Me.DetailsLink_LinkClicked
        '
        '_primaryGaugeLabel
        '
        Me._primaryGaugeLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._primaryGaugeLabel.Location = New System.Drawing.Point(342, 8)
        Me._primaryGaugeLabel.Name = ""
        Me._primaryGaugeLabel.Size = New System.Drawing.Size(83, 17)
        Me._primaryGaugeLabel.TabIndex = 8
        Me._primaryGaugeLabel.Text = "ZZ K"
        Me._primaryGaugeLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_secondaryGaugeLabel
        '
        Me._secondaryGaugeLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._secondaryGaugeLabel.Location = New System.Drawing.Point(423, 6)
        Me._secondaryGaugeLabel.Name = ""
        Me._secondaryGaugeLabel.Size = New System.Drawing.Size(91, 19)
        Me._secondaryGaugeLabel.TabIndex = 9
        Me._secondaryGaugeLabel.Text = "ZZ K"
        Me._secondaryGaugeLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_secondaryGauge
        '
        Me._secondaryGauge.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._secondaryGauge.BackColor = System.Drawing.Color.Transparent
        Me._secondaryGauge.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
        Me._secondaryGauge.SetRunning(False)
        Me._secondaryGauge.Location = New System.Drawing.Point(431, 28)
        Me._secondaryGauge.Name = ""
        Me._secondaryGauge.Size = New System.Drawing.Size(80, 80)
        Me._secondaryGauge.TabIndex = 7
        Me._secondaryGauge.SetTargetValue(0.0R)
        '
        '_primaryGauge
        '
        Me._primaryGauge.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._primaryGauge.BackColor = System.Drawing.Color.Transparent
        Me._primaryGauge.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
        Me._primaryGauge.SetRunning(False)
        Me._primaryGauge.Location = New System.Drawing.Point(345, 28)
        Me._primaryGauge.Name = ""
        Me._primaryGauge.Size = New System.Drawing.Size(80, 80)
        Me._primaryGauge.TabIndex = 6
        Me._primaryGauge.SetTargetValue(0.0R)
        '
        '_fourthRow
        '
        Me._fourthRow.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._fourthRow.Cursor = System.Windows.Forms.Cursors.Default
        Me._fourthRow.IsHovered = False
        Me._fourthRow.Location = New System.Drawing.Point(0, 93)
        Me._fourthRow.Name = ""
        Me._fourthRow.Title = "3"
        Me._fourthRow.Size = New System.Drawing.Size(339, 13)
        Me._fourthRow.TabIndex = 4
        Me._fourthRow.Value = "100 50 40"
        '
        '_thirdRow
        '
        Me._thirdRow.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._thirdRow.Cursor = System.Windows.Forms.Cursors.Default
        Me._thirdRow.IsHovered = False
        Me._thirdRow.Location = New System.Drawing.Point(0, 74)
        Me._thirdRow.Name = ""
        Me._thirdRow.Title = "2"
        Me._thirdRow.Size = New System.Drawing.Size(339, 13)
        Me._thirdRow.TabIndex = 3
        Me._thirdRow.Value = "100 50 40"
        '
        '_secondaryRow
        '
        Me._secondaryRow.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._secondaryRow.Cursor = System.Windows.Forms.Cursors.Default
        Me._secondaryRow.IsHovered = False
        Me._secondaryRow.Location = New System.Drawing.Point(0, 55)
        Me._secondaryRow.Name = ""
        Me._secondaryRow.Title = "1"
        Me._secondaryRow.Size = New System.Drawing.Size(339, 13)
        Me._secondaryRow.TabIndex = 2
        Me._secondaryRow.Value = "100 50 40"
        '
        '_primaryRow
        '
        Me._primaryRow.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._primaryRow.Cursor = System.Windows.Forms.Cursors.Default
        Me._primaryRow.IsHovered = False
        Me._primaryRow.Location = New System.Drawing.Point(0, 36)
        Me._primaryRow.Name = ""
        Me._primaryRow.Title = "0"
        Me._primaryRow.Size = New System.Drawing.Size(339, 13)
        Me._primaryRow.TabIndex = 1
        Me._primaryRow.Value = "100 50 40"
        '
        'StatusPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me._secondaryGaugeLabel)
        Me.Controls.Add(Me._primaryGaugeLabel)
        Me.Controls.Add(Me._secondaryGauge)
        Me.Controls.Add(Me._primaryGauge)
        Me.Controls.Add(Me._detailsLink)
        Me.Controls.Add(Me._fourthRow)
        Me.Controls.Add(Me._thirdRow)
        Me.Controls.Add(Me._secondaryRow)
        Me.Controls.Add(Me._primaryRow)
        Me.Controls.Add(Me._titleLabel)
        Me.Name = ""
        Me.Size = New System.Drawing.Size(514, 108)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private components As System.ComponentModel.IContainer = Nothing

End Class
