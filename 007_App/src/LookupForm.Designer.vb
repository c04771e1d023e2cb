Partial Class LookupForm

    Private Button1 As System.Windows.Forms.Button
    Private ComboBox1 As System.Windows.Forms.ComboBox
    Private ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Private ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Private groupBox1 As System.Windows.Forms.GroupBox
    Private textBox1 As System.Windows.Forms.Label
    Private textBox2 As System.Windows.Forms.Label
    Private textBox3 As System.Windows.Forms.Label
    Private textBox4 As System.Windows.Forms.Label
    Private ListView1 As System.Windows.Forms.ListView
    Private LinkLabel2 As System.Windows.Forms.LinkLabel
    Private LinkLabel1 As System.Windows.Forms.LinkLabel
    Private LinkLabel3 As System.Windows.Forms.LinkLabel
    Private Panel2 As System.Windows.Forms.Panel

#Region "Windows Form Designer generated code"

	''' <summary>
	''' Required method for Designer support - do not modify
	''' the contents of this method with the code editor.
	''' </summary>
	Private Sub InitializeComponent()
		Me.Panel2 = New System.Windows.Forms.Panel
		Me.LinkLabel3 = New System.Windows.Forms.LinkLabel
		Me.textBox3 = New System.Windows.Forms.Label
		Me.textBox2 = New System.Windows.Forms.Label
		Me.textBox1 = New System.Windows.Forms.Label
		Me.LinkLabel2 = New System.Windows.Forms.LinkLabel
		Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
		Me.ListView1 = New System.Windows.Forms.ListView
		Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
		Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
		Me.groupBox1 = New System.Windows.Forms.GroupBox
		Me.textBox4 = New System.Windows.Forms.Label
		Me.ComboBox1 = New System.Windows.Forms.ComboBox
		Me.Button1 = New System.Windows.Forms.Button
		Me.Panel2.SuspendLayout()
		Me.groupBox1.SuspendLayout()
		Me.SuspendLayout()
		' 
		' Panel2
		' 
		Me.Panel2.Controls.Add(Me.LinkLabel3)
		Me.Panel2.Controls.Add(Me.textBox3)
		Me.Panel2.Controls.Add(Me.textBox2)
		Me.Panel2.Controls.Add(Me.textBox1)
		Me.Panel2.Controls.Add(Me.LinkLabel2)
		Me.Panel2.Controls.Add(Me.LinkLabel1)
		Me.Panel2.Controls.Add(Me.ListView1)
		Me.Panel2.Controls.Add(Me.groupBox1)
		Me.Panel2.Controls.Add(Me.Button1)
		Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Panel2.Location = New System.Drawing.Point(0, 0)
		Me.Panel2.Name = "Panel2"
		Me.Panel2.Size = New System.Drawing.Size(366, 364)
		Me.Panel2.TabIndex = 0
		' 
		' LinkLabel3
		' 
		Me.LinkLabel3.BackColor = System.Drawing.Color.Transparent
		Me.LinkLabel3.Location = New System.Drawing.Point(89, 132)
		Me.LinkLabel3.Name = "LinkLabel3"
		Me.LinkLabel3.Size = New System.Drawing.Size(264, 14)
		Me.LinkLabel3.TabIndex = 30
		Me.LinkLabel3.TabStop = True
		Me.LinkLabel3.Text = "My description"
		' 
		' textBox3
		' 
		Me.textBox3.AutoSize = True
		Me.textBox3.BackColor = System.Drawing.Color.Transparent
		Me.textBox3.Location = New System.Drawing.Point(13, 132)
		Me.textBox3.Name = "textBox3"
		Me.textBox3.Size = New System.Drawing.Size(75, 15)
		Me.textBox3.TabIndex = 29
		Me.textBox3.Text = "Description"
		' 
		' textBox2
		' 
		Me.textBox2.AutoSize = True
		Me.textBox2.BackColor = System.Drawing.Color.Transparent
		Me.textBox2.Location = New System.Drawing.Point(13, 107)
		Me.textBox2.Name = "textBox2"
		Me.textBox2.Size = New System.Drawing.Size(70, 15)
		Me.textBox2.TabIndex = 27
		Me.textBox2.Text = "Trust data"
		' 
		' textBox1
		' 
		Me.textBox1.AutoSize = True
		Me.textBox1.BackColor = System.Drawing.Color.Transparent
		Me.textBox1.Location = New System.Drawing.Point(13, 84)
		Me.textBox1.Name = "textBox1"
		Me.textBox1.Size = New System.Drawing.Size(62, 15)
		Me.textBox1.TabIndex = 25
		Me.textBox1.Text = "File name"
		' 
		' LinkLabel2
		' 
		Me.LinkLabel2.BackColor = System.Drawing.Color.Transparent
		Me.LinkLabel2.Location = New System.Drawing.Point(89, 107)
		Me.LinkLabel2.Name = "LinkLabel2"
		Me.LinkLabel2.Size = New System.Drawing.Size(264, 14)
		Me.LinkLabel2.TabIndex = 28
		Me.LinkLabel2.TabStop = True
		Me.LinkLabel2.Text = "Some trust data"
		AddHandler Me.LinkLabel2.Click, AddressOf Me.LinkLabel2Click
		' 
		' LinkLabel1
		' 
		Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
		Me.LinkLabel1.Location = New System.Drawing.Point(89, 84)
		Me.LinkLabel1.Name = "LinkLabel1"
		Me.LinkLabel1.Size = New System.Drawing.Size(264, 14)
		Me.LinkLabel1.TabIndex = 26
		Me.LinkLabel1.TabStop = True
		Me.LinkLabel1.Text = "kernel32.dll"
		' 
		' ListView1
		' 
		Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
		Me.ListView1.Location = New System.Drawing.Point(9, 160)
		Me.ListView1.Name = "ListView1"
		Me.ListView1.Size = New System.Drawing.Size(348, 164)
		Me.ListView1.TabIndex = 23
		Me.ListView1.UseCompatibleStateImageBehavior = False
		Me.ListView1.View = System.Windows.Forms.View.Details
		' 
		' ColumnHeader1
		' 
		Me.ColumnHeader1.Text = "Hash"
		Me.ColumnHeader1.Width = 117
		' 
		' ColumnHeader2
		' 
		Me.ColumnHeader2.Text = "Description"
		Me.ColumnHeader2.Width = 200
		' 
		' groupBox1
		' 
		Me.groupBox1.BackColor = System.Drawing.Color.Transparent
		Me.groupBox1.Controls.Add(Me.textBox4)
		Me.groupBox1.Controls.Add(Me.ComboBox1)
		Me.groupBox1.Location = New System.Drawing.Point(8, 9)
		Me.groupBox1.Name = "groupBox1"
		Me.groupBox1.Size = New System.Drawing.Size(350, 60)
		Me.groupBox1.TabIndex = 22
		Me.groupBox1.TabStop = False
		Me.groupBox1.Text = "Preset type"
		' 
		' textBox4
		' 
		Me.textBox4.Location = New System.Drawing.Point(32, 19)
		Me.textBox4.Name = "textBox4"
		Me.textBox4.Size = New System.Drawing.Size(38, 33)
		Me.textBox4.TabIndex = 4
		' 
		' ComboBox1
		' 
		Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboBox1.Location = New System.Drawing.Point(76, 24)
		Me.ComboBox1.Name = "ComboBox1"
		Me.ComboBox1.Size = New System.Drawing.Size(248, 23)
		Me.ComboBox1.TabIndex = 1
		AddHandler Me.ComboBox1.SelectedIndexChanged, AddressOf Me.ComboBox1SelectedIndexChanged
		' 
		' Button1
		' 
		Me.Button1.BackColor = System.Drawing.SystemColors.Control
		Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Button1.Location = New System.Drawing.Point(264, 330)
		Me.Button1.Name = "Button1"
		Me.Button1.Size = New System.Drawing.Size(88, 26)
		Me.Button1.TabIndex = 21
		Me.Button1.Text = "OK"
		Me.Button1.UseVisualStyleBackColor = False
		AddHandler Me.Button1.Click, AddressOf Me.Button1Click
		' 
		' LookupForm
		' 
		Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
		Me.ClientSize = New System.Drawing.Size(366, 364)
		Me.Controls.Add(Me.Panel2)
		Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, (CByte(134)))
		Me.MaximizeBox = False
		Me.Name = "SearchForm"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Form1"
		Me.Panel2.ResumeLayout(False)
		Me.Panel2.PerformLayout()
		Me.groupBox1.ResumeLayout(False)
		Me.ResumeLayout(False)
	End Sub
#End Region
End Class
