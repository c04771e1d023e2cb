Partial Class AboutDialog2
    Inherits ExpandablePanel

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer = Nothing

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AboutDialog2))
        Me.m_homepageLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.m_versionLabel = New System.Windows.Forms.Label()
        Me.m_descriptionLabel = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        '_headerLabel
        '
        Me._headerLabel.Location = New System.Drawing.Point(0, 0)
        Me._headerLabel.Size = New System.Drawing.Size(528, 18)
        Me._headerLabel.Text = "Visual Studio Integration Pack"
        '
        'm_homepageLinkLabel
        '
        Me.m_homepageLinkLabel.AutoSize = True
        Me.m_homepageLinkLabel.Location = New System.Drawing.Point(15, 50)
        Me.m_homepageLinkLabel.Name = "m_homepageLinkLabel"
        Me.m_homepageLinkLabel.Size = New System.Drawing.Size(96, 13)
        Me.m_homepageLinkLabel.TabIndex = 13
        Me.m_homepageLinkLabel.TabStop = True
        Me.m_homepageLinkLabel.Text = "Projekt: <link_name>"
        '
        'm_versionLabel
        '
        Me.m_versionLabel.AutoSize = True
        Me.m_versionLabel.Location = New System.Drawing.Point(15, 30)
        Me.m_versionLabel.Name = "m_versionLabel"
        Me.m_versionLabel.Size = New System.Drawing.Size(232, 13)
        Me.m_versionLabel.TabIndex = 12
        Me.m_versionLabel.Text = "Wersja <version_string> <version_string>"
        '
        'm_descriptionLabel
        '
        Me.m_descriptionLabel.Location = New System.Drawing.Point(15, 77)
        Me.m_descriptionLabel.Name = "m_descriptionLabel"
        Me.m_descriptionLabel.Size = New System.Drawing.Size(474, 40)
        Me.m_descriptionLabel.TabIndex = 11
        Me.m_descriptionLabel.Text = resources.GetString("m_descriptionLabel.Text")
        '
        'Aea
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.SetTitle(Decode("", 19))
        Me.Controls.Add(Me.m_homepageLinkLabel)
        Me.Controls.Add(Me.m_versionLabel)
        Me.Controls.Add(Me.m_descriptionLabel)
        Me.Name = "Aea"
        Me.Size = New System.Drawing.Size(526, 134)
        Me.Controls.SetChildIndex(Me._headerLabel, 0)
        Me.Controls.SetChildIndex(Me.m_descriptionLabel, 0)
        Me.Controls.SetChildIndex(Me.m_versionLabel, 0)
        Me.Controls.SetChildIndex(Me.m_homepageLinkLabel, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private m_homepageLinkLabel As System.Windows.Forms.LinkLabel
    Private m_versionLabel As System.Windows.Forms.Label
    Private m_descriptionLabel As System.Windows.Forms.Label

End Class
