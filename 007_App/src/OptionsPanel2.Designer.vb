Partial Public Class OptionsPanel2

    Private chkEnableCache As SettingCheckBox
    Private nodeSettingsTree As SettingCheckBox
    Private components As System.ComponentModel.IContainer = Nothing

    ''' <summary>
    ''' Releases the unmanaged resources used by the <see cref="T:System.Windows.Forms.ContainerControl" />
    ''' and optionally releases the managed resources.
    ''' </summary>
    ''' <param name="disposing">true to release both managed and unmanaged resources; false
    ''' to release only unmanaged resources.</param>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (Me.components Is Nothing) Then
                Me.components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary> 
    ''' Required method for Designer support - do not modify 
    ''' the contents of this method with the code editor.
    ''' </summary>
    Private Sub InitializeComponent()
        Me.chkEnableCache = New SettingCheckBox()
        Me.nodeSettingsTree = New SettingCheckBox()
        Me.SuspendLayout()

        ' 
        ' _headerLabel
        ' 
        Me._headerLabel.Size = New System.Drawing.Size(528, 18)
        Me._headerLabel.Text = "Cache"

        ' 
        ' chkEnableCache
        ' 
        Me.chkEnableCache.AutoSize = True
        Me.chkEnableCache.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.chkEnableCache.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkEnableCache.IsLoading = False
        Me.chkEnableCache.Location = New System.Drawing.Point(15, 30)
        Me.chkEnableCache.Name = ""
        Me.chkEnableCache.Size = New System.Drawing.Size(121, 17)
        Me.chkEnableCache.TabIndex = 6
        Me.chkEnableCache.Text = ""
        Me.chkEnableCache.Setting = Nothing
        Me.chkEnableCache.UseVisualStyleBackColor = True

        ' 
        ' nodeSettingsTree
        ' 
        Me.nodeSettingsTree.AutoSize = True
        Me.nodeSettingsTree.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.nodeSettingsTree.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.nodeSettingsTree.IsLoading = False
        Me.nodeSettingsTree.Location = New System.Drawing.Point(298, 30)
        Me.nodeSettingsTree.Name = ""
        Me.nodeSettingsTree.Size = New System.Drawing.Size(121, 17)
        Me.nodeSettingsTree.TabIndex = 7
        Me.nodeSettingsTree.Text = ""
        Me.nodeSettingsTree.Setting = Nothing
        Me.nodeSettingsTree.UseVisualStyleBackColor = True

        ' 
        ' CacheNode
        ' 
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.SetTitle("")
        Me.Controls.Add(Me.chkEnableCache)
        Me.Controls.Add(Me.nodeSettingsTree)
        Me.Name = "CacheNode"
        Me.Size = New System.Drawing.Size(526, 64)
        Me.Controls.SetChildIndex(Me.nodeSettingsTree, 0)
        Me.Controls.SetChildIndex(Me.chkEnableCache, 0)
        Me.Controls.SetChildIndex(Me._headerLabel, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
