Partial Public Class PagingControl
    Inherits System.Windows.Forms.UserControl

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso (Not components Is Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        Me.BtnStart = New System.Windows.Forms.LinkLabel()
        Me.BtnPrev = New System.Windows.Forms.LinkLabel()
        Me.BtnNext = New System.Windows.Forms.LinkLabel()
        Me.BtnEnd = New System.Windows.Forms.LinkLabel()
        Me.LblCurrPage = New System.Windows.Forms.Label()
        Me.PnlControls = New System.Windows.Forms.Panel()
        Me.SuspendLayout()
        '
        'BtnStart
        '
        Me.BtnStart.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnStart.AutoSize = True
        Me.BtnStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.BtnStart.Location = New System.Drawing.Point(174, 266)
        Me.BtnStart.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnStart.Name = "BtnStart"
        Me.BtnStart.Size = New System.Drawing.Size(31, 13)
        Me.BtnStart.TabIndex = 0
        Me.BtnStart.TabStop = True
        Me.BtnStart.Text = "|<<"
        AddHandler Me.BtnStart.MouseDown, New System.Windows.Forms.MouseEventHandler(AddressOf Me.BtnStart_MouseDown)
        '
        'BtnPrev
        '
        Me.BtnPrev.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnPrev.AutoSize = True
        Me.BtnPrev.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.BtnPrev.Location = New System.Drawing.Point(215, 267)
        Me.BtnPrev.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnPrev.Name = "BtnPrev"
        Me.BtnPrev.Size = New System.Drawing.Size(33, 13)
        Me.BtnPrev.TabIndex = 1
        Me.BtnPrev.TabStop = True
        Me.BtnPrev.Text = "<|<"
        AddHandler Me.BtnPrev.MouseDown, New System.Windows.Forms.MouseEventHandler(AddressOf Me.BtnPrev_MouseDown)
        '
        'BtnNext
        '
        Me.BtnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnNext.AutoSize = True
        Me.BtnNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.BtnNext.Location = New System.Drawing.Point(257, 266)
        Me.BtnNext.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnNext.Name = "BtnNext"
        Me.BtnNext.Size = New System.Drawing.Size(33, 13)
        Me.BtnNext.TabIndex = 2
        Me.BtnNext.TabStop = True
        Me.BtnNext.Text = ">|>"
        AddHandler Me.BtnNext.MouseDown, New System.Windows.Forms.MouseEventHandler(AddressOf Me.BtnNext_MouseDown)
        '
        'BtnEnd
        '
        Me.BtnEnd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnEnd.AutoSize = True
        Me.BtnEnd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.BtnEnd.Location = New System.Drawing.Point(301, 266)
        Me.BtnEnd.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnEnd.Name = "BtnEnd"
        Me.BtnEnd.Size = New System.Drawing.Size(31, 13)
        Me.BtnEnd.TabIndex = 3
        Me.BtnEnd.TabStop = True
        Me.BtnEnd.Text = ">>|"
        AddHandler Me.BtnEnd.MouseDown, New System.Windows.Forms.MouseEventHandler(AddressOf Me.BtnEnd_MouseDown)
        '
        'LblCurrPage
        '
        Me.LblCurrPage.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblCurrPage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.LblCurrPage.Location = New System.Drawing.Point(0, 265)
        Me.LblCurrPage.Margin = New System.Windows.Forms.Padding(0)
        Me.LblCurrPage.Name = "LblCurrPage"
        Me.LblCurrPage.Size = New System.Drawing.Size(163, 17)
        Me.LblCurrPage.TabIndex = 4
        Me.LblCurrPage.Text = "Label1"
        Me.LblCurrPage.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PnlControls
        '
        Me.PnlControls.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PnlControls.Location = New System.Drawing.Point(0, 0)
        Me.PnlControls.Margin = New System.Windows.Forms.Padding(0)
        Me.PnlControls.Name = "PnlControls"
        Me.PnlControls.Size = New System.Drawing.Size(341, 262)
        Me.PnlControls.TabIndex = 5
        '
        'PagingControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PnlControls)
        Me.Controls.Add(Me.LblCurrPage)
        Me.Controls.Add(Me.BtnEnd)
        Me.Controls.Add(Me.BtnNext)
        Me.Controls.Add(Me.BtnPrev)
        Me.Controls.Add(Me.BtnStart)
        Me.DoubleBuffered = True
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "BaseCollectionControl"
        Me.Size = New System.Drawing.Size(341, 285)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private BtnStart As System.Windows.Forms.LinkLabel
    Private BtnPrev As System.Windows.Forms.LinkLabel
    Private BtnNext As System.Windows.Forms.LinkLabel
    Private BtnEnd As System.Windows.Forms.LinkLabel
    Private LblCurrPage As System.Windows.Forms.Label
    Private PnlControls As System.Windows.Forms.Panel

    Private components As System.ComponentModel.IContainer = Nothing

End Class
