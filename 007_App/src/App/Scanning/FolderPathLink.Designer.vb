Namespace App.Scanning
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FolderPathLink
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not components Is Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer = Nothing

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.linkFolder = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = ResourceText.FolderLabelText()
        Me.Label1.Size = New System.Drawing.Size(35, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = ResourceText.FolderLabelText()
        '
        'linkFolder
        '
        Me.linkFolder.AutoSize = True
        Me.linkFolder.Location = New System.Drawing.Point(3, 13)
        Me.linkFolder.Name = ResourceText.FolderLinkText()
        Me.linkFolder.Size = New System.Drawing.Size(55, 13)
        Me.linkFolder.TabIndex = 1
        Me.linkFolder.TabStop = True
        Me.linkFolder.Text = ResourceText.FolderLinkText()
        AddHandler Me.linkFolder.LinkClicked, New System.Windows.Forms.LinkLabelLinkClickedEventHandler(AddressOf Me.linkFolder_LinkClicked)
        '
        'FolderPathLink
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.linkFolder)
        Me.Controls.Add(Me.Label1)
        Me.DoubleBuffered = True
        Me.Name = ResourceText.FolderPathLinkName()
        Me.Size = New System.Drawing.Size(307, 29)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private Label1 As System.Windows.Forms.Label
    Private linkFolder As System.Windows.Forms.LinkLabel

End Class
End Namespace
