Namespace Controls
    Partial Public Class FolderPathControl
        Inherits System.Windows.Forms.UserControl

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If (disposing AndAlso (Not (Me.components) Is Nothing)) Then
                Me.components.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub

        Private components As System.ComponentModel.IContainer
        Private lblCaption As System.Windows.Forms.Label
        Private lnkPath As System.Windows.Forms.LinkLabel

        Private Sub InitializeComponent()
            Me.lblCaption = New System.Windows.Forms.Label
            Me.lnkPath = New System.Windows.Forms.LinkLabel
            Me.SuspendLayout()
            '
            'lblCaption
            '
            Me.lblCaption.AutoSize = True
            Me.lblCaption.Location = New System.Drawing.Point(3, 0)
            Me.lblCaption.Name = "Label1"
            Me.lblCaption.Size = New System.Drawing.Size(35, 13)
            Me.lblCaption.TabIndex = 0
            Me.lblCaption.Text = "Label1"
            '
            'lnkPath
            '
            Me.lnkPath.AutoSize = True
            Me.lnkPath.Location = New System.Drawing.Point(3, 13)
            Me.lnkPath.Name = Z.ResourceText.PathLinkText()
            Me.lnkPath.Size = New System.Drawing.Size(55, 13)
            Me.lnkPath.TabIndex = 1
            Me.lnkPath.TabStop = True
            Me.lnkPath.Text = Z.ResourceText.PathLinkText()
            AddHandler Me.lnkPath.LinkClicked, AddressOf Me.lnkPath_LinkClicked
            '
            'FolderPathControl
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.Controls.Add(Me.lnkPath)
            Me.Controls.Add(Me.lblCaption)
            Me.DoubleBuffered = True
            Me.Name = Z.ResourceText.FolderPathControlName()
            Me.Size = New System.Drawing.Size(307, 29)
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub

    End Class
End Namespace
