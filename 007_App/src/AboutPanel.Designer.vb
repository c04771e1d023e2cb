Partial Public Class AboutPanel
	Inherits ExpandablePanel

	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	Private Sub InitializeComponent()
		updateAddress = New IconLinkLabel()
		SuspendLayout()

		_headerLabel.Size = New Drawing.Size(528, 18)
		_headerLabel.Text = "Центр обновления NORLARIA расположен по адресу:"

		updateAddress.AutoSize = True
		updateAddress.BackColor = Drawing.Color.Transparent
		updateAddress.LinkColor = Drawing.Color.Yellow
		updateAddress.Location = New Drawing.Point(15, 30)
		updateAddress.Name = "LinkLabel1"
		updateAddress.Size = New Drawing.Size(150, 13)
		updateAddress.TabIndex = 6
		DirectCast(updateAddress, Label).TabStop = True
		updateAddress.Text = "http://www.update-site.example"
		updateAddress.LinkAction = Nothing

		AutoScaleDimensions = New Drawing.SizeF(6.0!, 13.0!)
		SetTitle("NORLARIA")
		Controls.Add(updateAddress)
		Name = "UpdateInfoGroup"
		Size = New Drawing.Size(526, 52)
		Controls.SetChildIndex(updateAddress, 0)
		Controls.SetChildIndex(_headerLabel, 0)
		ResumeLayout(False)
		PerformLayout()
	End Sub

	Private updateAddress As IconLinkLabel

	Private components As System.ComponentModel.IContainer = Nothing

End Class
