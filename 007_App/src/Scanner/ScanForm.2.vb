' Defines a registry scan page that hands its own controls to the generic ScanPanel base through
' overrides, so the base class can drive scanning. The constructor pairs each of seven checkbox
' rows with its own scanner instance and collects them in checkItems. All seven rows report to the
' same radar. Afterwards it wires the controls, sets the page icon and binds the schedule checkbox
' to this page.
Imports N
Imports ListViews
Imports Forms
Imports Scanning
Imports Ns = Z.ResourceText

Namespace Scanner
Partial Public Class RegistryScanPage
    Inherits ScanPanel(Of Removal.RegistryItemFoundEventArgs)

    ''' <summary>
    ''' Filled once in the constructor. GetCheckBoxes returns this same list instance rather than a
    ''' copy.
    ''' </summary>
    Private checkItems As List(Of CheckItem(Of Removal.RegistryItemFoundEventArgs))

    ''' <summary>
    ''' Задает список чекбоксов страницы
    ''' </summary>
    Protected Overrides Function GetCheckBoxes() As List(Of CheckItem(Of Removal.RegistryItemFoundEventArgs))
        Return checkItems
    End Function

    ''' <summary>
    ''' The operation name comes from resource text instead of a literal.
    ''' </summary>
    Protected Overrides Function GetOperationName() As String
        Return Ns.aba
    End Function

    ''' <summary>
    ''' Задает радар страницы
    ''' </summary>
    Protected Overrides Function GetRadar() As ProgressRadar
        Return radar
    End Function

    ''' <summary>
    ''' Задает элемент очистки всего на странице
    ''' </summary>
    Protected Overrides Function GetClearAllLink() As Control
        Return clearAllButton
    End Function

    ''' <summary>
    ''' Задает кнопку начала сканирования
    ''' </summary>
    Protected Overrides Function GetStartScan() As Control
        Return startScanButton
    End Function

    ''' <summary>
    ''' A new one-element array is built on every call.
    ''' </summary>
    Protected Overrides Function GetIdRegKeys() As String()
        Return New String() {Ns.aaz}
    End Function

    ''' <summary>
    ''' Создаёт новую страницу
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        ' This runs after InitializeComponent because each entry takes designer controls. Each
        ' entry pairs one checkbox, info link, status label and action link with its own scanner,
        ' and all seven share the single radar.
        checkItems = New List(Of CheckItem(Of Removal.RegistryItemFoundEventArgs))
        checkItems.Add(New CheckItem(Of Removal.RegistryItemFoundEventArgs)(itemCheckBox1, infoLink1, statusLabel1, New Global.Scanning.RegistryScanner2, radar, actionLink1))
        checkItems.Add(New CheckItem(Of Removal.RegistryItemFoundEventArgs)(itemCheckBox2, infoLink2, statusLabel2, New Global.Scanning.RegistryKeyScanner, radar, actionLink2))
        checkItems.Add(New CheckItem(Of Removal.RegistryItemFoundEventArgs)(itemCheckBox3, infoLink3, statusLabel3, New Global.Scanning.RegistryScanner3, radar, actionLink3))
        checkItems.Add(New CheckItem(Of Removal.RegistryItemFoundEventArgs)(itemCheckBox4, infoLink4, statusLabel4, New Global.Scanning.RegistryScanner4, radar, actionLink4))
        checkItems.Add(New CheckItem(Of Removal.RegistryItemFoundEventArgs)(itemCheckBox5, infoLink5, statusLabel5, New Global.Scanning.RegistryDecodingScanner, radar, actionLink5))
        checkItems.Add(New CheckItem(Of Removal.RegistryItemFoundEventArgs)(itemCheckBox6, infoLink6, statusLabel6, New Global.Scanning.RegistryScanner, radar, actionLink6))
        checkItems.Add(New CheckItem(Of Removal.RegistryItemFoundEventArgs)(itemCheckBox7, infoLink7, statusLabel7, New Global.Scanning.MachineStartupScanner, radar, actionLink7))

        ' Called only once checkItems holds all seven entries.
        WireUpControls()

        h(IconSource.sX(Ns.abb))

        ' The key prefix is set before AssignItem passes this page to the schedule checkbox.
        scheduleCheckBox.SetKeyPrefix(Ns.abc)
        scheduleCheckBox.AssignItem(Me)
    End Sub

End Class
End Namespace
