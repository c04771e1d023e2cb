Namespace App.Scanning
    Partial Class LinkListPanel
        Inherits UserControl

        ''' <summary>
        ''' Uvolní prostředky použité aplikací.
        ''' </summary>
        ''' <param name="disposing">Hodnota true, pokud by mely byt uvolneny spravovane prostredky, jinak false.</param>
        ''' <remarks></remarks>
        Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
            MyBase.Dispose(disposing)
        End Sub

        ''' <summary>
        ''' Požadováno Návrhářem formulářů systému Windows.
        ''' </summary>
        ''' <remarks></remarks>
        Private components As System.ComponentModel.IContainer = Nothing

        ''' <summary>
        ''' Vyžadováno metodou pro Návrháře formulářů systému Windows
        ''' Nepoužívejte editor kódu k úpravě.
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub InitializeComponent()
            titleLabel = New Label
            linkPanel = New FlowLayoutPanel
            Me.SuspendLayout()
            ' 
            'titleLabel 
            ' 
            titleLabel.AutoSize = True
            titleLabel.Location = New System.Drawing.Point(3, 0)
            titleLabel.Name = ResourceText.TipLabel()
            titleLabel.Size = New System.Drawing.Size(35, 13)
            titleLabel.TabIndex = 1
            titleLabel.Text = ResourceText.TipLabel()
            ' 
            'linkPanel 
            ' 
            linkPanel.Anchor = CType((((AnchorStyles.Top Or AnchorStyles.Bottom) _
                            Or AnchorStyles.Left) _
                            Or AnchorStyles.Right), AnchorStyles)
            linkPanel.Location = New System.Drawing.Point(0, 16)
            linkPanel.Name = ResourceText.LinkPanelName()
            linkPanel.Size = New System.Drawing.Size(346, 44)
            linkPanel.TabIndex = 2
            ' 
            'LinkListPanel 
            ' 
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0F, 13.0F)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.Controls.Add(linkPanel)
            Me.Controls.Add(titleLabel)
            Me.DoubleBuffered = True
            Me.Name = ResourceText.LinkListPanelName()
            Me.Size = New System.Drawing.Size(346, 60)
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub

        Private titleLabel As Label
        Private linkPanel As FlowLayoutPanel

    End Class
End Namespace
