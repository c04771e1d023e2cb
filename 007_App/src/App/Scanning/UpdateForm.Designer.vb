Namespace App.Scanning
    Partial Class UpdateForm
        Inherits PageBase

#Region " Uvolneni zdroju "

        ''' <summary>
        '''     Mnozstvi zdroju chranenych jako private
        ''' </summary>
        ''' <remarks></remarks>
        Private components As System.ComponentModel.IContainer = Nothing

        ''' <summary>
        '''     Uvolneni zdroju
        ''' </summary>
        ''' <remarks></remarks>
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                If components Is Nothing = False Then
                    components.Dispose()
                End If
            End If
            MyBase.Dispose(disposing)
        End Sub

#End Region

        Private Sub InitializeComponent()
            Me.openFolderLink = New ThemedLinkLabel
            Me.updateLink = New ThemedLinkLabel
            Me.infoLabel = New System.Windows.Forms.Label
            Me.itemList = New UpdateItemList
            Me.SuspendLayout()
            '
            'descriptionLabel
            '
            Me.descriptionLabel.Location = New System.Drawing.Point(0, 0)
            Me.descriptionLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
            Me.descriptionLabel.Size = New System.Drawing.Size(398, 18)
            Me.descriptionLabel.Text = ResourceText.UpdateCaption()
            '
            'openFolderLink
            '
            Me.openFolderLink.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.openFolderLink.BackColor = System.Drawing.Color.Transparent
            Me.openFolderLink.Enabled = False
            Me.openFolderLink.SetIcon(Nothing)
            Me.openFolderLink.LinkColor = System.Drawing.Color.Yellow
            Me.openFolderLink.Location = New System.Drawing.Point(118, 30)
            Me.openFolderLink.Name = ResourceText.OpenFolderLinkName()
            Me.openFolderLink.Size = New System.Drawing.Size(142, 13)
            Me.openFolderLink.TabIndex = 58
            DirectCast(Me.openFolderLink, System.Windows.Forms.Label).TabStop = True
            Me.openFolderLink.Text = ResourceText.OpenFolderLinkText()
            Me.openFolderLink.SetTip(Nothing)
            AddHandler Me.openFolderLink.LinkClicked, AddressOf OnOpenFolderLinkClicked
            '
            'updateLink
            '
            Me.updateLink.AutoSize = True
            Me.updateLink.BackColor = System.Drawing.Color.Transparent
            Me.updateLink.SetIcon(Nothing)
            Me.updateLink.LinkColor = System.Drawing.Color.Yellow
            Me.updateLink.Location = New System.Drawing.Point(15, 30)
            Me.updateLink.Name = ResourceText.UpdateLinkName()
            Me.updateLink.Size = New System.Drawing.Size(57, 13)
            Me.updateLink.TabIndex = 50
            DirectCast(Me.updateLink, System.Windows.Forms.Label).TabStop = True
            Me.updateLink.Text = ResourceText.UpdateLinkText()
            Me.updateLink.SetTip(Nothing)
            AddHandler Me.updateLink.LinkClicked, AddressOf OnUpdateLinkClicked
            '
            'infoLabel
            '
            Me.infoLabel.AutoSize = True
            Me.infoLabel.Location = New System.Drawing.Point(15, 53)
            Me.infoLabel.Name = ResourceText.TipLabel()
            Me.infoLabel.Size = New System.Drawing.Size(108, 13)
            Me.infoLabel.TabIndex = 43
            Me.infoLabel.Text = ResourceText.UpdateInfoText()
            '
            'itemList
            '
            Me.itemList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.itemList.SetScrollOffset(0)
            Me.itemList.SetItemSpacing(0)
            Me.itemList.SetIndent(0)
            Me.itemList.SetBorderSize(0)
            Me.itemList.Location = New System.Drawing.Point(18, 69)
            Me.itemList.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
            Me.itemList.Name = ResourceText.ItemListName()
            Me.itemList.Size = New System.Drawing.Size(506, 324)
            Me.itemList.TabIndex = 59
            Me.itemList.SetFirstVisibleIndex(0)
            '
            'UpdateForm
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0F, 13.0F)
            SetCaption(ResourceText.UpdateCaption())
            Me.Controls.Add(Me.updateLink)
            Me.Controls.Add(Me.itemList)
            Me.Controls.Add(Me.infoLabel)
            Me.Controls.Add(Me.openFolderLink)
            Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
            Me.Name = ResourceText.UpdateFormName()
            Me.Size = New System.Drawing.Size(528, 397)
            Me.Controls.SetChildIndex(Me.openFolderLink, 0)
            Me.Controls.SetChildIndex(Me.infoLabel, 0)
            Me.Controls.SetChildIndex(Me.itemList, 0)
            Me.Controls.SetChildIndex(Me.updateLink, 0)
            Me.Controls.SetChildIndex(Me.descriptionLabel, 0)
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub

        Private openFolderLink As ThemedLinkLabel
        Private updateLink As ThemedLinkLabel
        Private infoLabel As System.Windows.Forms.Label
        Private itemList As UpdateItemList

    End Class
End Namespace
