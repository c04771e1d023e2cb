''' <summary>
''' Shows a name beside a value in one themed row. The constructor paints the control and both child
''' controls with the same Theme colors. SetCaption turns the value into text with Convert.ToString,
''' so Nothing shows as an empty box.
''' </summary>
Public Class LabelValueControl

    Public Sub New()
        Me.InitializeComponent()
        Me.SetBackColor(Theme.ad)
        Me.SetForeColor(Theme.y)
        Me.txtOpVal.ForeColor = Theme.y
        Me.lblOpName.ForeColor = Theme.y
        Me.txtOpVal.BackColor = Theme.ad
        Me.lblOpName.BackColor = Theme.ad
    End Sub

    Public Sub SetCaption(ByVal name As String, ByVal value As Object)
        Me.lblOpName.Text = name
        Me.txtOpVal.Text = Convert.ToString(value)
    End Sub

    Public Sub SetBackColor(ByVal value As System.Drawing.Color)
        MyBase.BackColor = value
    End Sub

    Public Sub SetForeColor(ByVal value As System.Drawing.Color)
        MyBase.ForeColor = value
    End Sub
End Class
