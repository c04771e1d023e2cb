Partial Class ScanForm
    Inherits Form

    Public ScanButton As System.Windows.Forms.Button
    Public OpenButton As System.Windows.Forms.Button
    Public ApplyButton As System.Windows.Forms.Button
    Public TitleColumn As System.Windows.Forms.ColumnHeader
    Public PathColumn As System.Windows.Forms.ColumnHeader
    Public StatusColumn As System.Windows.Forms.ColumnHeader
    Public IconList As System.Windows.Forms.ImageList
    Private TitleLabel As System.Windows.Forms.Label
    Private IconLabel As System.Windows.Forms.Label
    Public ItemList As System.Windows.Forms.ListView
    Private SaveDialog As System.Windows.Forms.SaveFileDialog
    Private TopMostTimer As System.Windows.Forms.Timer
    Private components As System.ComponentModel.IContainer
    Private StatusBar As System.Windows.Forms.StatusStrip
    Public StatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Public SelectAllButton As System.Windows.Forms.Button

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.IconLabel = New System.Windows.Forms.Label()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.ItemList = New System.Windows.Forms.ListView()
        Me.TitleColumn = New System.Windows.Forms.ColumnHeader()
        Me.StatusColumn = New System.Windows.Forms.ColumnHeader()
        Me.PathColumn = New System.Windows.Forms.ColumnHeader()
        Me.ApplyButton = New System.Windows.Forms.Button()
        Me.ScanButton = New System.Windows.Forms.Button()
        Me.OpenButton = New System.Windows.Forms.Button()
        Me.SaveDialog = New System.Windows.Forms.SaveFileDialog()
        Me.IconList = New System.Windows.Forms.ImageList(Me.components)
        Me.TopMostTimer = New System.Windows.Forms.Timer(Me.components)
        Me.StatusBar = New System.Windows.Forms.StatusStrip()
        Me.StatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SelectAllButton = New System.Windows.Forms.Button()
        Me.StatusBar.SuspendLayout()
        Me.SuspendLayout()
        Me.IconLabel.BackColor = System.Drawing.SystemColors.Control
        Me.IconLabel.Location = New System.Drawing.Point(9, 9)
        Me.IconLabel.Name = Decode("", 0)
        Me.IconLabel.Size = New System.Drawing.Size(43, 34)
        Me.IconLabel.TabIndex = 23
        Me.TitleLabel.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.TitleLabel.BackColor = System.Drawing.SystemColors.Control
        Me.TitleLabel.Font = New System.Drawing.Font(Decode("", 0), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(134, Byte))
        Me.TitleLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TitleLabel.Location = New System.Drawing.Point(58, 9)
        Me.TitleLabel.Name = Decode("", 0)
        Me.TitleLabel.Size = New System.Drawing.Size(708, 18)
        Me.TitleLabel.TabIndex = 21
        Me.TitleLabel.Text = Decode("", 0)
        Me.ItemList.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.ItemList.CheckBoxes = True
        Me.ItemList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.TitleColumn, Me.StatusColumn, Me.PathColumn})
        Me.ItemList.FullRowSelect = True
        Me.ItemList.HideSelection = False
        Me.ItemList.Location = New System.Drawing.Point(12, 78)
        Me.ItemList.MultiSelect = False
        Me.ItemList.Name = Decode("", 0)
        Me.ItemList.Size = New System.Drawing.Size(754, 432)
        Me.ItemList.TabIndex = 40
        Me.ItemList.UseCompatibleStateImageBehavior = False
        Me.ItemList.View = System.Windows.Forms.View.Details
        AddHandler Me.ItemList.SelectedIndexChanged, AddressOf Me.ItemList_SelectedIndexChanged
        AddHandler Me.ItemList.DoubleClick, AddressOf Me.ItemList_DoubleClick
        Me.TitleColumn.Text = Decode("", 0)
        Me.TitleColumn.Width = 450
        Me.StatusColumn.Text = Decode("", 0)
        Me.StatusColumn.Width = 90
        Me.PathColumn.Text = Decode("", 0)
        Me.PathColumn.Width = 185
        Me.ApplyButton.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.ApplyButton.BackColor = System.Drawing.SystemColors.Control
        Me.ApplyButton.Enabled = False
        Me.ApplyButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ApplyButton.Location = New System.Drawing.Point(591, 46)
        Me.ApplyButton.Name = Decode("", 0)
        Me.ApplyButton.Size = New System.Drawing.Size(84, 26)
        Me.ApplyButton.TabIndex = 39
        Me.ApplyButton.Text = Decode("", 0)
        Me.ApplyButton.UseVisualStyleBackColor = False
        AddHandler Me.ApplyButton.Click, AddressOf Me.ApplyButton_Click
        Me.ScanButton.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.ScanButton.BackColor = System.Drawing.SystemColors.Control
        Me.ScanButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ScanButton.Location = New System.Drawing.Point(500, 46)
        Me.ScanButton.Name = Decode("", 0)
        Me.ScanButton.Size = New System.Drawing.Size(84, 26)
        Me.ScanButton.TabIndex = 41
        Me.ScanButton.Text = Decode("", 0)
        Me.ScanButton.UseVisualStyleBackColor = False
        AddHandler Me.ScanButton.Click, AddressOf Me.ScanButton_Click
        Me.OpenButton.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.OpenButton.BackColor = System.Drawing.SystemColors.Control
        Me.OpenButton.Enabled = False
        Me.OpenButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.OpenButton.Location = New System.Drawing.Point(682, 46)
        Me.OpenButton.Name = Decode("", 0)
        Me.OpenButton.Size = New System.Drawing.Size(84, 26)
        Me.OpenButton.TabIndex = 43
        Me.OpenButton.Text = Decode("", 0)
        Me.OpenButton.UseVisualStyleBackColor = False
        AddHandler Me.OpenButton.Click, AddressOf Me.OpenButton_Click
        Me.IconList.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.IconList.ImageSize = New System.Drawing.Size(16, 16)
        Me.IconList.TransparentColor = System.Drawing.Color.Transparent
        AddHandler Me.TopMostTimer.Tick, AddressOf Me.TopMostTimer_Tick
        Me.StatusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel})
        Me.StatusBar.Location = New System.Drawing.Point(0, 521)
        Me.StatusBar.Name = Decode("", 0)
        Me.StatusBar.Size = New System.Drawing.Size(778, 22)
        Me.StatusBar.TabIndex = 46
        Me.StatusBar.Text = Decode("", 0)
        Me.StatusLabel.Name = Decode("", 0)
        Me.StatusLabel.Size = New System.Drawing.Size(182, 17)
        Me.StatusLabel.Text = Decode("", 0)
        Me.SelectAllButton.BackColor = System.Drawing.SystemColors.Control
        Me.SelectAllButton.Enabled = False
        Me.SelectAllButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.SelectAllButton.Location = New System.Drawing.Point(12, 46)
        Me.SelectAllButton.Name = Decode("", 0)
        Me.SelectAllButton.Size = New System.Drawing.Size(84, 26)
        Me.SelectAllButton.TabIndex = 47
        Me.SelectAllButton.Text = Decode("", 0)
        Me.SelectAllButton.UseVisualStyleBackColor = False
        AddHandler Me.SelectAllButton.Click, AddressOf Me.SelectAllButton_Click
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(778, 543)
        Me.Controls.Add(Me.SelectAllButton)
        Me.Controls.Add(Me.StatusBar)
        Me.Controls.Add(Me.TitleLabel)
        Me.Controls.Add(Me.ApplyButton)
        Me.Controls.Add(Me.IconLabel)
        Me.Controls.Add(Me.ScanButton)
        Me.Controls.Add(Me.ItemList)
        Me.Controls.Add(Me.OpenButton)
        Me.Font = New System.Drawing.Font(Decode("", 0), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(134, Byte))
        Me.Name = Decode("", 0)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = Decode("", 0)
        Me.StatusBar.ResumeLayout(False)
        Me.StatusBar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Me.components IsNot Nothing Then
            Me.components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
