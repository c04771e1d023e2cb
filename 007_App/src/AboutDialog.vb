' Builds an about dialog whose labels take their text colors from UIManager's theme colors, and
' closes the dialog when its link label handler runs.
Imports Color = UIManager.Color
Public Class AboutDialog

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Colors are set after InitializeComponent, because the labels are created there and do
        ' not exist before it runs.
        Label1.ForeColor = UIManager.GetColor(Color.Header)
        Label3.ForeColor = UIManager.GetColor(Color.NormalLevel)
        Label7.ForeColor = UIManager.GetColor(Color.MegaLevel)
        Label6.ForeColor = UIManager.GetColor(Color.ExtereamLevel)
        Label5.ForeColor = UIManager.GetColor(Color.HighLevel)
        Label4.ForeColor = UIManager.GetColor(Color.MediumLevel)
        Label2.ForeColor = UIManager.GetColor(Color.LabelText)

    End Sub

#Region "Event handlers"

    Private Sub llRegister_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Me.Close()
    End Sub

#End Region

End Class
