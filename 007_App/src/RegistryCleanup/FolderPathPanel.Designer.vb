Imports System.Windows.Forms
Imports System.Drawing

Namespace RegistryCleanup
Partial Public Class FolderPathPanel
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Clean up any resources being used.
    ''' </summary>
    ''' <param name="disposing"></param>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If (disposing) Then
            If (Not (Me.components) Is Nothing) Then
                Me.components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Private Sub InitializeComponent()
        Me.lblOptionName = New Label
        Me.llSelPath = New LinkLabel
        Me.SuspendLayout()
        '
        'lblOptionName
        '
        Me.lblOptionName.AutoSize = True
        Me.lblOptionName.Location = New Point(3, 0)
        Me.lblOptionName.Name = ResourceStrings.CaptionLabelText()
        Me.lblOptionName.Size = New Size(35, 13)
        Me.lblOptionName.TabIndex = 0
        Me.lblOptionName.Text = ResourceStrings.CaptionLabelText()
        '
        'llSelPath
        '
        Me.llSelPath.AutoSize = True
        Me.llSelPath.Location = New Point(3, 13)
        Me.llSelPath.Name = ResourceStrings.PathLinkText()
        Me.llSelPath.Size = New Size(55, 13)
        Me.llSelPath.TabIndex = 1
        Me.llSelPath.TabStop = True
        Me.llSelPath.Text = ResourceStrings.PathLinkText()
        '
        'FolderPathPanel
        '
        Me.AutoScaleDimensions = New SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = AutoScaleMode.Font
        Me.Controls.Add(Me.llSelPath)
        Me.Controls.Add(Me.lblOptionName)
        Me.DoubleBuffered = True
        Me.Name = ResourceStrings.FolderPathPanelName()
        Me.Size = New Size(307, 29)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private WithEvents llSelPath As System.Windows.Forms.LinkLabel
    Private WithEvents lblOptionName As System.Windows.Forms.Label
End Class
End Namespace
