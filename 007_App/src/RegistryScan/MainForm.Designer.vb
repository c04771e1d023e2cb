Namespace RegistryScan
Partial Class MainForm
    Inherits PropertyUserControl

    ''' <summary> 
    ''' Free any components being used. 
    ''' </summary> 
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    '''<summary> 
    '''Required method for Designer support - do not modify 
    '''the contents of this method with the code editor.
    '''</summary> 
    Private Sub InitializeComponent()
        Me.m_LinkShow = New ThemedLinkLabel()
        Me.m_LinkClear = New ThemedLinkLabel()
        Me.m_LabelDescription = New System.Windows.Forms.Label()
        Me.m_ListView = New ScanListView()
        Me.SuspendLayout()
        '
        'm_GroupHeader
        '
        Me.m_GroupHeader.Location = New System.Drawing.Point(0, 0)
        Me.m_GroupHeader.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.m_GroupHeader.Size = New System.Drawing.Size(398, 18)
        Me.m_GroupHeader.Text = ScanStrings.PageTitle()
        '
        'm_LinkShow
        '
        Me.m_LinkShow.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.m_LinkShow.BackColor = System.Drawing.Color.Transparent
        Me.m_LinkShow.Enabled = False
        Me.m_LinkShow.HoverImage = Nothing
        Me.m_LinkShow.LinkColor = System.Drawing.Color.Yellow
        Me.m_LinkShow.Location = New System.Drawing.Point(118, 30)
        Me.m_LinkShow.Name = ScanStrings.LinkRepairName()
        Me.m_LinkShow.Size = New System.Drawing.Size(142, 13)
        Me.m_LinkShow.TabIndex = 58
        Me.m_LinkShow.TabStop = True
        Me.m_LinkShow.Text = ScanStrings.LinkRepairText()
        Me.m_LinkShow.ToolTipText = Nothing
        AddHandler Me.m_LinkShow.LinkClicked, AddressOf Me.m_LinkShow_LinkClicked
        '
        'm_LinkClear
        '
        Me.m_LinkClear.AutoSize = True
        Me.m_LinkClear.BackColor = System.Drawing.Color.Transparent
        Me.m_LinkClear.HoverImage = Nothing
        Me.m_LinkClear.LinkColor = System.Drawing.Color.Yellow
        Me.m_LinkClear.Location = New System.Drawing.Point(15, 30)
        Me.m_LinkClear.Name = ScanStrings.LinkScanName()
        Me.m_LinkClear.Size = New System.Drawing.Size(57, 13)
        Me.m_LinkClear.TabIndex = 50
        Me.m_LinkClear.TabStop = True
        Me.m_LinkClear.Text = ScanStrings.LinkScanText()
        Me.m_LinkClear.ToolTipText = Nothing
        AddHandler Me.m_LinkClear.LinkClicked, AddressOf Me.m_LinkClear_LinkClicked
        '
        'm_LabelDescription
        '
        Me.m_LabelDescription.AutoSize = True
        Me.m_LabelDescription.Location = New System.Drawing.Point(15, 53)
        Me.m_LabelDescription.Name = ScanStrings.LabelDescriptionName()
        Me.m_LabelDescription.Size = New System.Drawing.Size(108, 13)
        Me.m_LabelDescription.TabIndex = 43
        Me.m_LabelDescription.Text = ScanStrings.LabelDescriptionText()
        '
        'm_ListView
        '
        Me.m_ListView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.m_ListView.BorderSize = 0
        Me.m_ListView.CellPadding = 0
        Me.m_ListView.HeaderHeight = 0
        Me.m_ListView.ItemSpacing = 0
        Me.m_ListView.Location = New System.Drawing.Point(18, 69)
        Me.m_ListView.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.m_ListView.Name = ScanStrings.ScanListName()
        Me.m_ListView.Size = New System.Drawing.Size(506, 324)
        Me.m_ListView.TabIndex = 59
        Me.m_ListView.TopOffset = 0
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.Caption = ScanStrings.PageTitle()
        Me.Controls.Add(Me.m_LinkClear)
        Me.Controls.Add(Me.m_ListView)
        Me.Controls.Add(Me.m_LabelDescription)
        Me.Controls.Add(Me.m_LinkShow)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = ScanStrings.PageName()
        Me.Size = New System.Drawing.Size(528, 397)
        Me.Controls.SetChildIndex(Me.m_LinkShow, 0)
        Me.Controls.SetChildIndex(Me.m_LabelDescription, 0)
        Me.Controls.SetChildIndex(Me.m_ListView, 0)
        Me.Controls.SetChildIndex(Me.m_LinkClear, 0)
        Me.Controls.SetChildIndex(Me.m_GroupHeader, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private m_LinkShow As ThemedLinkLabel
    Private m_LinkClear As ThemedLinkLabel
    Private m_LabelDescription As System.Windows.Forms.Label
    Private m_ListView As ScanListView

End Class
End Namespace
