Partial Class EntryListForm
    Inherits BaseForm

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not Me.components Is Nothing Then
            Me.components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer = Nothing

    Private Sub InitializeComponent()
        Dim stringKey As Integer = 14

        Me.lstEntries = New PagingControl
        Me.lblWndDescrition = New Label
        Me.pnlBody.SuspendLayout()
        CType(Me.jhCloseBtn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.jhBtnBorder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MyZoomBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MyCloseBtn2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'jhPageHeader
        '
        Me.jhPageHeader.Size = New System.Drawing.Size(566, 18)
        Me.jhPageHeader.Text = [Module].Decode("", stringKey)
        '
        'pnlBody
        '
        Me.pnlBody.Controls.Add(Me.lblWndDescrition)
        Me.pnlBody.Controls.Add(Me.lstEntries)
        Me.pnlBody.Size = New System.Drawing.Size(566, 463)
        '
        'jhCloseBtn
        '
        Me.jhCloseBtn.Location = New System.Drawing.Point(545, 0)
        '
        'jhBtnBorder
        '
        Me.jhBtnBorder.Location = New System.Drawing.Point(527, 0)
        Me.jhBtnBorder.Visible = False
        '
        'jhBottomBorder
        '
        Me.jhBottomBorder.Location = New System.Drawing.Point(0, 338)
        Me.jhBottomBorder.Size = New System.Drawing.Size(669, 5)
        '
        'jhLeftBorder
        '
        Me.jhLeftBorder.Size = New System.Drawing.Size(5, 321)
        '
        'jhRightBorder
        '
        Me.jhRightBorder.Location = New System.Drawing.Point(664, 18)
        Me.jhRightBorder.Size = New System.Drawing.Size(5, 321)
        '
        'MyZoomBox
        '
        Me.MyZoomBox.Location = New System.Drawing.Point(612, 0)
        '
        'MyCloseBtn2
        '
        Me.MyCloseBtn2.Location = New System.Drawing.Point(594, 0)
        '
        'lstEntries
        '
        Me.lstEntries.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstEntries.BottomPadding = 0
        Me.lstEntries.PageIndex = 0
        Me.lstEntries.ItemSpacing = 0
        Me.lstEntries.LeftPadding = 0
        Me.lstEntries.Location = New System.Drawing.Point(3, 20)
        Me.lstEntries.Margin = New System.Windows.Forms.Padding(0, 0, 0, 0)
        Me.lstEntries.Name = [Module].Decode("", stringKey)
        Me.lstEntries.Size = New System.Drawing.Size(559, 411)
        Me.lstEntries.TabIndex = 0
        Me.lstEntries.TopPadding = 0
        '
        'lblWndDescrition
        '
        Me.lblWndDescrition.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblWndDescrition.AutoEllipsis = True
        Me.lblWndDescrition.Location = New System.Drawing.Point(3, 442)
        Me.lblWndDescrition.Name = [Module].Decode("", stringKey)
        Me.lblWndDescrition.Size = New System.Drawing.Size(407, 13)
        Me.lblWndDescrition.TabIndex = 1
        '
        'EntryListForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(566, 463)
        Me.Name = [Module].Decode("", stringKey)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = [Module].Decode("", stringKey)
        Me.pnlBody.ResumeLayout(False)
        CType(Me.jhCloseBtn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.jhBtnBorder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MyZoomBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MyCloseBtn2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Private lstEntries As PagingControl
    Private lblWndDescrition As System.Windows.Forms.Label

End Class
