Namespace RegistryCleanup
    Partial Class CleanupPanel
        Inherits BaseForm

#Region "Component Designer generated code"

        'Form overrides dispose to clean up the component list.
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso Not components Is Nothing Then
                components.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub

        'NOTE: The following procedure is required by the Component Designer
        'It can be modified using the Component Designer.  
        'Do not modify it using the code editor.
        Private Sub InitializeComponent()
            Me.tippedimage = New TweakLink
            Me.lblHelp = New TweakLink
            Me.Label5 = New System.Windows.Forms.Label
            Me.m_FlowLayoutPanelContainer = New OptionGrid
            Me.SuspendLayout()
            '
            'lNameAndStatus
            '
            Me.lNameAndStatus.Location = New System.Drawing.Point(0, 0)
            Me.lNameAndStatus.Size = New System.Drawing.Size(530, 18)
            Me.lNameAndStatus.Text = ResourceStrings.GetCleanupSectionName()
            '
            'tippedimage
            '
            Me.tippedimage.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.tippedimage.BackColor = System.Drawing.Color.Transparent
            Me.tippedimage.Enabled = False
            Me.tippedimage.LinkColor = System.Drawing.Color.Yellow
            Me.tippedimage.Location = New System.Drawing.Point(118, 30)
            Me.tippedimage.Name = ResourceStrings.GetRestoreLinkName()
            Me.tippedimage.Size = New System.Drawing.Size(142, 13)
            Me.tippedimage.TabIndex = 58
            Me.tippedimage.TabStop = True
            Me.tippedimage.Text = ResourceStrings.GetRestoreLinkText()
            Me.tippedimage.ToolTip = Nothing
            AddHandler Me.tippedimage.LinkClicked, AddressOf Me.tippedimage_LinkClicked
            '
            'lblHelp
            '
            Me.lblHelp.AutoSize = True
            Me.lblHelp.BackColor = System.Drawing.Color.Transparent
            Me.lblHelp.LinkColor = System.Drawing.Color.Yellow
            Me.lblHelp.Location = New System.Drawing.Point(15, 30)
            Me.lblHelp.Name = ResourceStrings.GetStartLinkName()
            Me.lblHelp.Size = New System.Drawing.Size(57, 13)
            Me.lblHelp.TabIndex = 50
            Me.lblHelp.TabStop = True
            Me.lblHelp.Text = ResourceStrings.GetStartLinkText()
            Me.lblHelp.ToolTip = Nothing
            AddHandler Me.lblHelp.LinkClicked, AddressOf Me.lblHelp_LinkClicked
            '
            'Label5
            '
            Me.Label5.AutoSize = True
            Me.Label5.Location = New System.Drawing.Point(15, 53)
            Me.Label5.Name = ResourceStrings.GetTitleLabelName()
            Me.Label5.Size = New System.Drawing.Size(108, 13)
            Me.Label5.TabIndex = 43
            Me.Label5.Text = ResourceStrings.GetSelectOptionsText()
            '
            'm_FlowLayoutPanelContainer
            '
            Me.m_FlowLayoutPanelContainer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.m_FlowLayoutPanelContainer.LeftMargin = 0
            Me.m_FlowLayoutPanelContainer.TopMargin = 0
            Me.m_FlowLayoutPanelContainer.HorizontalSpacing = 0
            Me.m_FlowLayoutPanelContainer.VerticalSpacing = 0
            Me.m_FlowLayoutPanelContainer.Location = New System.Drawing.Point(18, 69)
            Me.m_FlowLayoutPanelContainer.Name = ResourceStrings.GetOptionGridName()
            Me.m_FlowLayoutPanelContainer.Size = New System.Drawing.Size(507, 325)
            Me.m_FlowLayoutPanelContainer.TabIndex = 59
            Me.m_FlowLayoutPanelContainer.ItemStyle = 0
            '
            'CleanupPanel
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.SectionName = ResourceStrings.GetCleanupSectionName()
            Me.Controls.Add(Me.lblHelp)
            Me.Controls.Add(Me.m_FlowLayoutPanelContainer)
            Me.Controls.Add(Me.Label5)
            Me.Controls.Add(Me.tippedimage)
            Me.Name = ResourceStrings.GetCleanupPanelName()
            Me.Size = New System.Drawing.Size(528, 397)
            Me.Controls.SetChildIndex(Me.tippedimage, 0)
            Me.Controls.SetChildIndex(Me.Label5, 0)
            Me.Controls.SetChildIndex(Me.m_FlowLayoutPanelContainer, 0)
            Me.Controls.SetChildIndex(Me.lblHelp, 0)
            Me.Controls.SetChildIndex(Me.lNameAndStatus, 0)
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub
        Private components As System.ComponentModel.IContainer
        Private tippedimage As TweakLink
        Private m_FlowLayoutPanelContainer As OptionGrid
        Private lblHelp As TweakLink
        Private Label5 As System.Windows.Forms.Label

#End Region

    End Class
End Namespace
