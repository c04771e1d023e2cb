' Start page that builds one ScanItem per RegistryScanner entry, scans them on a worker thread
' and, after a scan that found something, lets an administrator clean them and quit. LoadItems
' runs from the constructor, so items is ready before any link can be clicked. The scan thread
' touches controls only through BeginInvoke. removeLink stays disabled for the whole scan, and
' fixLink is enabled only when some item reported a find.
Imports System.Threading
Imports SeriousBit.Licensing

Namespace RegistryScan
Public Class MainForm
    Implements IStartPage

    Public Sub New()

        InitializeComponent()
        LoadItems()
        
        removeLink.LinkColor = ThemeColors.LinkColor
        fixLink.LinkColor = ThemeColors.LinkColor
        SetLeadText(Localizer.Translate(Strings2.LeadText()))
    End Sub
#Region "Executive"
    Private scanner As RegistryScanner
    Private items As ScanItem()
    Private Sub LoadItems()
        scanner = New RegistryScanner
        ' Prepare runs before Load. Items is then sized to scanner.Items.Count, so zero scanner
        ' items give an empty array and a scan that finds nothing.
        ScanSetup.Prepare()
        scanner.Load()
        items = New ScanItem(scanner.Items.Count - 1) {}
        For i As Integer = 0 To items.Length - 1
            ' Each label's text comes from ItemLabelFormat with the index, for example i = 2 for
            ' the third item.
            items(i) = New ScanItem(scanner.Items(i), New ItemLabel(String.Format(Strings2.ItemLabelFormat(), i)))
        Next
        resultsList.SetItems(items)
    End Sub

#End Region

#Region "Main GUI"
    Private Sub removeLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Dim result = ErrorLogger.Ask(Strings2.ScanQuestion())
        
        If result = Windows.Forms.DialogResult.Yes Then
            StartSearch()
        End If
    End Sub

    Private Sub StartSearch()
        SettingsStore.WriteValue(Strings2.LastScanSetting(), DateTime.Now.ToString())
        UsageLog.Record(Strings2.LastScanSetting())
        ' Search's Finally enables the link again, so the link cannot start a second scan while
        ' one is running.
        removeLink.Enabled = False
        
        Dim searchThread As Thread = New Thread(AddressOf Search)
        
        searchThread.Start()
    End Sub
    
    Private Sub Search()

        Try
            ProgressLog.Begin(Strings2.ScanLogTitle())
            
            Dim found As Boolean = False
            For Each item In items
                ProgressLog.Write(Strings2.ScanLogPrefix() & item.OptionControl.Text)
                ' Scan is called before OrElse, so every item is scanned even after an earlier
                ' find; found ends True if any item returned True.
                found = item.Scan() OrElse found
                
                Thread.Sleep(0)
            Next

            If found Then
                Me.BeginInvoke(New System.Windows.Forms.MethodInvoker(Sub() fixLink.Enabled = True))
            End If
            
        Catch ex As Exception
            ProgressLog.Finish()
            ErrorLogger.ShowError(ex)
        Finally
            ProgressLog.Finish()
            Me.BeginInvoke(New System.Windows.Forms.MethodInvoker(Sub() removeLink.Enabled = True))
        End Try
    End Sub
    
    Private Sub fixLink_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Try
            If Not AdminChecker.IsAdministrator() Then
                Dim form As Form = New ContentDialog()
                
                form.ShowDialog()
                
                Return
            End If
               
            Dim result = ErrorLogger.Ask(Strings2.CleanupQuestion())
        
            If result = Windows.Forms.DialogResult.Yes Then
                Try
                    ' If one item throws, the items already cleaned stay cleaned, and the app
                    ' neither notifies nor exits.
                    For Each item In items
                        item.Clean()
                    Next
                 
                Catch ex As Exception
                    ErrorLogger.ShowError(ex)
                    Return
                End Try
                
                ErrorLogger.ShowInfo(Strings2.CleanupDoneMessage())
                AppLifecycle.Notify(AppLifecycle.Stage.CleanupDone)
                Application.Exit()
            End If
        Catch ex As Exception
            ErrorLogger.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Starts a scan directly, without the confirmation question that removeLink asks.
    ''' </summary>
    Public Sub RequestCleanup() Implements IStartPage.RequestCleanup
        StartSearch()
    End Sub
#End Region

End Class
End Namespace
