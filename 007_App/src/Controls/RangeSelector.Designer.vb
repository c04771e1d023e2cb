Namespace Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RangeSelector
  Inherits System.Windows.Forms.UserControl

  'UserControl overrides dispose to clean up the component list.
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing AndAlso components IsNot Nothing Then
      components.Dispose()
    End If
    MyBase.Dispose(disposing)
  End Sub

  'Required by the Windows Form Designer
  Private components As System.ComponentModel.IContainer

  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.lblHeader = New System.Windows.Forms.Label
    Me.flowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel
    Me.SuspendLayout()
    '
    'lblHeader
    '
    Me.lblHeader.AutoSize = True
    Me.lblHeader.Location = New System.Drawing.Point(3, 0)
    Me.lblHeader.Name = "lblHeader"
    Me.lblHeader.Size = New System.Drawing.Size(35, 13)
    Me.lblHeader.TabIndex = 1
    Me.lblHeader.Text = "label1"
    '
    'flowLayoutPanel
    '
    Me.flowLayoutPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.flowLayoutPanel.Location = New System.Drawing.Point(0, 16)
    Me.flowLayoutPanel.Name = "flowLayoutPanel"
    Me.flowLayoutPanel.Size = New System.Drawing.Size(346, 44)
    Me.flowLayoutPanel.TabIndex = 2
    '
    'UcRadioGroup
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.Controls.Add(Me.flowLayoutPanel)
    Me.Controls.Add(Me.lblHeader)
    Me.DoubleBuffered = True
    Me.Name = "UcRadioGroup"
    Me.Size = New System.Drawing.Size(346, 60)
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub

  Private lblHeader As Label
  Private flowLayoutPanel As FlowLayoutPanel

End Class
End Namespace
