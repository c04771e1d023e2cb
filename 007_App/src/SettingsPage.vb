' The page wires seven bindings into its base panel. Each binding pairs a button, two link labels,
' its own new scanner instance, the shared radar control and a label. The base class reads them
' through GetEntries and the other overrides. The constructor fills the list before calling
' RefreshPages, and gives the analyze button a flag shared by every instance of this page.
Partial Public Class SettingsPage
    Inherits ItemPanelBase(Of RegistryRemovalItem)

    ''' <summary>
    ''' Filled once in the constructor. GetEntries hands out this same list instance rather than a
    ''' copy.
    ''' </summary>
    Private Myimplementors As List(Of PageBinding(Of RegistryRemovalItem))
    ''' <summary>
    ''' Backing field for AnalyzeFlag. Being Shared, it is created at most once per process.
    ''' </summary>
    Private Shared _analyzeFlag As StoredFlag

    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()

        Myimplementors = New List(Of PageBinding(Of RegistryRemovalItem))

        Myimplementors.Add(New PageBinding(Of RegistryRemovalItem)(btPage1, lbPage21, lbPage30, New RegistryCleaner(), grPicture, lb1))
        Myimplementors.Add(New PageBinding(Of RegistryRemovalItem)(btPage2, lbPage31, lbPage40, New RegistryValueScanner(), grPicture, lb2))
        Myimplementors.Add(New PageBinding(Of RegistryRemovalItem)(btPage3, lbPage41, lbPage50, New RegistryScanner5(), grPicture, lb3))
        Myimplementors.Add(New PageBinding(Of RegistryRemovalItem)(btPage4, lbPage51, lbPage60, New RegistryValueScanner(), grPicture, lb4))
        Myimplementors.Add(New PageBinding(Of RegistryRemovalItem)(btPage5, lbPage61, lbPage70, New RegistryScanner2(), grPicture, lb5))
        Myimplementors.Add(New PageBinding(Of RegistryRemovalItem)(btPage6, lbPage71, lb71, New InstalledAppScanner(), grPicture, lb6))
        Myimplementors.Add(New PageBinding(Of RegistryRemovalItem)(btPage7, lbPage10, lb7, New RegistryScanner3(), grPicture, lbPage40_1))

        ' Runs only after all seven bindings have been added, so it sees the complete list.
        RefreshPages()

        Me.SetIcon(ResourceLoader.LoadIcon(""))

        btAnalyze.BackColor = Theme.AccentColor
        btAnalyze.Setting = AnalyzeFlag
    End Sub


    Private Shared ReadOnly Property AnalyzeFlag As StoredFlag
        Get
            ' The first read creates the flag; later pages reuse that object.
            If _analyzeFlag Is Nothing Then
                _analyzeFlag = New StoredFlag("", "", "", True)
            End If
            Return _analyzeFlag
        End Get
    End Property

    Protected Overrides Function GetEntries() As List(Of PageBinding(Of RegistryRemovalItem))
        Return Myimplementors
    End Function

    Protected Overrides Function GetTitle() As String
        Return ""
    End Function

    Protected Overrides Function GetLogo() As RadarControl
        Return grPicture
    End Function

    Protected Overrides Function GetHeaderLink() As System.Windows.Forms.LinkLabel
        Return lbPage20
    End Function
    Protected Overrides Function GetPrimaryLink() As System.Windows.Forms.LinkLabel
        Return lbPage11
    End Function
    Protected Overrides Function GetSearchTerms() As String()
        Return New String() {""}
    End Function

    ''' <summary>
    ''' The header's checked state simply mirrors the analyze button.
    ''' </summary>
    Protected Overrides Function IsHeaderChecked() As Boolean
        Return Me.btAnalyze.Checked
    End Function

End Class
