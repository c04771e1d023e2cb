Partial Class LabelValueControl
    Inherits System.Windows.Forms.UserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer = Nothing

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    Private Sub InitializeComponent()
        Me.lblOpName = New System.Windows.Forms.Label()
        Me.txtOpVal = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'lblOpName
        '
        Me.lblOpName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblOpName.Location = New System.Drawing.Point(3, 0)
        Me.lblOpName.Name = "lblOpName"
        Me.lblOpName.Size = New System.Drawing.Size(126, 20)
        Me.lblOpName.TabIndex = 0
        Me.lblOpName.Text = "Label1"
        Me.lblOpName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtOpVal
        '
        Me.txtOpVal.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOpVal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOpVal.Location = New System.Drawing.Point(135, 0)
        Me.txtOpVal.Name = "txtOpVal"
        Me.txtOpVal.ReadOnly = True
        Me.txtOpVal.Size = New System.Drawing.Size(181, 20)
        Me.txtOpVal.TabIndex = 1
        Me.txtOpVal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelValueControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.txtOpVal)
        Me.Controls.Add(Me.lblOpName)
        Me.Name = "LabelValueControl"
        Me.Size = New System.Drawing.Size(316, 20)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private lblOpName As System.Windows.Forms.Label
    Private txtOpVal As System.Windows.Forms.TextBox

End Class
