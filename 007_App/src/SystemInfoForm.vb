''' <summary>
''' A form that builds its designer controls, sets its icon and recolors its direct child controls
''' from Theme. It then fills labels from a WMI query run synchronously in the constructor. One
''' queried string is split into a separated form before display. Errors are logged, so the form
''' still opens with any labels that were not yet filled.
''' </summary>
Public Class SystemInfoForm

    Public Sub New()
        Me.InitializeComponent()

        Me.SetIcon(ResourceLoader.b([Module].Decode("", 13)))

        ' Me.Controls holds only direct children, so nested controls keep their own colors.
        ' LabelValueControl instances are skipped as well.
        For Each ctrl As System.Windows.Forms.Control In Me.Controls
            If TypeOf (ctrl) Is LabelValueControl Then
                Continue For
            End If

            ctrl.BackColor = Theme.ad
            ctrl.ForeColor = Theme.y
        Next
        ' Because the query runs before the constructor returns, a slow WMI response delays the
        ' form. DoEvents then handles any messages still waiting.
        Me.LoadSystemInfo()
        Application.DoEvents()
    End Sub 'New

    Private Sub LoadSystemInfo()
        Try
            Dim scope As New System.Management.ManagementScope([Module].Decode("", 14))
            Dim objQuery As New System.Management.ObjectQuery([Module].Decode("", 14))
            Dim searcher As New System.Management.ManagementObjectSearcher(scope, objQuery)
            Dim osCollection As System.Management.ManagementObjectCollection = searcher.Get()

            ' Every returned object writes to the same labels, so if there are several results the
            ' last one wins.
            For Each obj As System.Management.ManagementObject In osCollection
                ' DirectCast needs a String. A Nothing value or one shorter than eight characters
                ' makes Substring throw, and the general handler below catches it.
                Dim date1 As String = DirectCast(obj([Module].Decode("", 14)), String)
                Dim str() As String = {date1.Substring(0, 4), [Module].Decode("", 14), date1.Substring(4, 2), [Module].Decode("", 14), date1.Substring(6, 2)}
                date1 = String.Concat(str)

                ' Convert.ToString shows a Nothing property as an empty caption.
                InfoLabel1.SetCaption([Module].Decode("", 14), Convert.ToString(obj([Module].Decode("", 14))))
                InfoLabel2.SetCaption([Module].Decode("", 14), Convert.ToString(obj([Module].Decode("", 14))))
                InfoLabel3.SetCaption([Module].Decode("", 14), Convert.ToString(obj([Module].Decode("", 14))))
                InfoLabel4.SetCaption([Module].Decode("", 14), Convert.ToString(obj([Module].Decode("", 14))))
                InfoLabel5.SetCaption([Module].Decode("", 14), Convert.ToString(obj([Module].Decode("", 14))))
                InfoLabel6.SetCaption([Module].Decode("", 14), Convert.ToString(obj([Module].Decode("", 14))))
                InstallDateLabel.SetCaption([Module].Decode("", 14), date1)
                InfoLabel7.SetCaption([Module].Decode("", 14), Convert.ToString(obj([Module].Decode("", 14))))
                InfoLabel8.SetCaption([Module].Decode("", 14), Convert.ToString(obj([Module].Decode("", 14))))
                InfoLabel9.SetCaption([Module].Decode("", 14), Convert.ToString(obj([Module].Decode("", 14))))
                InfoLabel10.SetCaption([Module].Decode("", 14), Convert.ToString(obj([Module].Decode("", 14))))
                InfoLabel11.SetCaption([Module].Decode("", 14), Convert.ToString(obj([Module].Decode("", 14))))
            Next
        Catch ex As NotImplementedException
            ' Mono has no WMI: the page stays without its values and the gap is only logged.
            ErrorLogger.Log(ex)
        Catch ex As Exception
            ' Any other failure stops the loop partway and goes to ErrorLogger.b. Labels filled
            ' before the failure keep their captions.
            ErrorLogger.b(ex)
        End Try
    End Sub 'LoadSystemInfo
End Class 'SystemInfoForm
