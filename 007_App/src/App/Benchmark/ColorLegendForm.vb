' Shows a fixed-size legend form in which each label takes its text color from z.Wn applied to the
' matching category member. The close button's handler closes the form.
Namespace App.Benchmark
Partial Public Class ColorLegendForm
    Inherits __n6b86b273ff34fce19d6b804e.BaseForm

    Public Sub New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        FormBorderStyle = FormBorderStyle.FixedSingle

        ' Each label pairs with the member of the same short name: capLabel with Cap, crgLabel
        ' with Crg, and so on. The colors are set after InitializeComponent, so they replace any
        ' designer values.
        capLabel.ForeColor = z.Wn(__n6b86b273ff34fce19d6b804e.__n7902699be42c8a8e46fbbb45.Cap)
        crgLabel.ForeColor = z.Wn(__n6b86b273ff34fce19d6b804e.__n7902699be42c8a8e46fbbb45.Crg)

        cagLabel.ForeColor = z.Wn(__n6b86b273ff34fce19d6b804e.__n7902699be42c8a8e46fbbb45.Cag)
        casLabel.ForeColor = z.Wn(__n6b86b273ff34fce19d6b804e.__n7902699be42c8a8e46fbbb45.Cas)

        ccsLabel.ForeColor = z.Wn(__n6b86b273ff34fce19d6b804e.__n7902699be42c8a8e46fbbb45.Ccs)
        ccgLabel.ForeColor = z.Wn(__n6b86b273ff34fce19d6b804e.__n7902699be42c8a8e46fbbb45.Ccg)
        ckgLabel.ForeColor = z.Wn(__n6b86b273ff34fce19d6b804e.__n7902699be42c8a8e46fbbb45.Ckg)
    End Sub

    Private Sub CloseButton_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
End Class
End Namespace
