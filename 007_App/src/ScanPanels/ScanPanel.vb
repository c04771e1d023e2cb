' A scan panel that gives its base class seven option rows, along with its clear-all and
' start-scan links, an operation name and one registry key id. Each row pairs a check box, details
' link, result label and action link with its own check object, and all rows share the one radar
' control.
Namespace ScanPanels
Public Class ScanPanel
Inherits ScanPanels2.ScanPanel(Of b.ay)
    Private checkBoxItems As List(Of b.x(Of b.ay))
#Region "Costruttori"
    Public Sub New()
        InitializeComponent()
        checkBoxItems = New List(Of b.x(Of b.ay))
        ' Rows are built after InitializeComponent because they hold the designer's controls,
        ' which would still be Nothing before it.
        checkBoxItems.Add(New b.x(Of b.ay)(OptionCheckBox1, DetailsLink1, ResultLabel1, New Y.w(), RadarControl, ActionLink1))
        checkBoxItems.Add(New b.x(Of b.ay)(OptionCheckBox2, DetailsLink2, ResultLabel2, New Y.W(), RadarControl, ActionLink2))
        checkBoxItems.Add(New b.x(Of b.ay)(OptionCheckBox3, DetailsLink3, ResultLabel3, New Y.ax(), RadarControl, ActionLink3))
        checkBoxItems.Add(New b.x(Of b.ay)(OptionCheckBox4, DetailsLink4, ResultLabel4, New Y.x(), RadarControl, ActionLink4))
        checkBoxItems.Add(New b.x(Of b.ay)(OptionCheckBox5, DetailsLink5, ResultLabel5, New Y.V(), RadarControl, ActionLink5))
        checkBoxItems.Add(New b.x(Of b.ay)(OptionCheckBox6, DetailsLink6, ResultLabel6, New Y.b(), RadarControl, ActionLink6))
        checkBoxItems.Add(New b.x(Of b.ay)(OptionCheckBox7, DetailsLink7, ResultLabel7, New Y.Y(), RadarControl, ActionLink7))
        ' Called only once all seven rows exist, so the base sees the complete list.
        InitializeScanPanel()
        Q(Localization.Localizer.ab(u.cj.aiz))
    End Sub
#End Region
#Region "Implementazione classe astratta"
    ''' <summary>
    ''' Hands out the same list instance each time, so changes a caller makes reach this panel.
    ''' </summary>
    Protected Overrides Function GetCheckBoxes() As List(Of b.x(Of b.ay))
        Return checkBoxItems
    End Function
    Protected Overrides Function GetOperationName() As String
        Return u.cj.aiy
    End Function
    Protected Overrides Function GetRadar() As Configuration.V
        Return RadarControl
    End Function
    Protected Overrides Function GetClearAllLink() As LinkLabel
        Return ClearAllLink
    End Function
    Protected Overrides Function GetStartScan() As LinkLabel
        Return StartScanLink
    End Function
    Protected Overrides Function GetIdRegKeys() As String()
        ' A new one-element array is made on every call.
        Return {u.cj.aix}
    End Function
#End Region
End Class
End Namespace
