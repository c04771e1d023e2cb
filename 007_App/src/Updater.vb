' Sends a web request and publishes an alert when the number in the reply exceeds a threshold.
' RunWorkflow decides, from SettingsStore or a DialogResult from ErrorLogger.a, whether
' HandheldDeviceCallback subscribes to HandheldDeviceEvent. TryRun runs Detect, which sends a
' request built from Theme, platform and license values, splits the short reply around its first
' dot, rejoins the parts and raises the event. The callback compares that reply with a number
' built from Theme values and publishes an AlertEntry whose action runs Info_Launch. RunWorkflow
' must run before the event is raised, or nothing receives it.
Imports System.IO
Imports System.Net
Imports System.Text

Public Class Updater
    Public Shared Sub RunWorkflow()
        Dim enabled As Boolean = False
        ' When SettingsStore.b returns True the subscription is enabled; otherwise enabled becomes
        ' True only for DialogResult.Yes, and its text is passed to SettingsStore.c.
        If SettingsStore.b("") Then
            enabled = SettingsStore.b("")
        Else
            SettingsStore.c("", "")
            If ErrorLogger.a("") = DialogResult.Yes Then
                enabled = True
            End If
            SettingsStore.c("", enabled.ToString())
        End If
        If enabled Then
            ' Each call that ends enabled adds another subscription, so the callback runs once per
            ' such call.
            AddHandler HandheldDeviceEvent, AddressOf HandheldDeviceCallback
        End If
    End Sub

    Public Shared Sub TryRun()
        Try
            Detect()
        Catch ex As Exception
            ErrorLogger.d("Error initializing OS class." & Environment.NewLine & ex.ToString())
        End Try
    End Sub

    Private Shared Sub HandheldDeviceCallback(ByVal e As UpdateEventArgs)
        Try
            ' A reply that is not an invariant-culture number throws and goes to ErrorLogger.a.
            Dim sysVerNum As Double = Double.Parse(e.Message, System.Globalization.CultureInfo.InvariantCulture)

            ' The strings are joined around "00" before parsing, so "1" and "2" would give 1002,
            ' not a sum.
            Dim minVerNum As Double = Double.Parse(Theme.i & "00" & Theme.j, System.Globalization.CultureInfo.InvariantCulture)

            If sysVerNum > minVerNum Then
                MessageBus.Publish(New AlertEntry("DEVICEID000-01" & e.Message, AlertSeverity.Warning, "DEVICEID000-01", String.Format("DEVICEID000-01", e.Message), String.Format("DEVICEID000-01", Theme.a), New EventCallback(AddressOf Info_Launch)))
            End If
        Catch ex As Exception
            ErrorLogger.a(ex)
        End Try
    End Sub

    Private Shared Sub Info_Launch()
        Try
            Process.Start(Theme.a)
        Catch
            ErrorLogger.a("DEVICEID000-01_Info_Launch" & Theme.a, "DEVICEID000-01_Info_Launch")
        End Try
    End Sub

    Private Shared Sub Detect()
        Dim x As Integer
        Dim deviceId As String
        Dim deviceRev As String
        Dim requestString As String = String.Format("", _
            Theme.a, "", Theme.i, Theme.j, "", Theme.k, _
            PlatformChecks.DetectPlatform().Replace("", ""), _
            System.Convert.ToInt32(LicenseManager.HasDaysLeft()), _
            System.Convert.ToInt32(LicenseManager.IsLicensed()), _
            LicenseManager.ActivationKey, Theme.r)

        ' Twenty slots; those the reply leaves unfilled stay null characters, which end the second
        ' loop.
        Dim device As Char() = New Char(19) {}

        Dim webreq As WebRequest = WebRequest.Create(requestString)

        Dim webres As WebResponse = webreq.GetResponse()

        Dim s As Stream = webres.GetResponseStream()

        Using s
            Using reader As New StreamReader(s, System.Text.Encoding.ASCII)
                ' A reply with no characters returns without raising the event.
                If reader.Read(device, 0, 20) = 0 Then
                    Return
                End If
            End Using
        End Using

        x = 0
        deviceId = ""
        ' Characters before the first dot form deviceId, and those after it up to the first null
        ' form deviceRev: "12.34" gives "12" and "34".
        While device(x) <> "."c
            deviceId &= device(x)
            x += 1
        End While

        ' Skips the dot itself.
        x += 1
        deviceRev = ""
        While device(x) <> ControlChars.NullChar
            deviceRev &= device(x)
            x += 1
        End While

        RaiseHandheldDeviceEvent(deviceId & "" & deviceRev)
    End Sub

    Public Shared Event HandheldDeviceEvent As StatusHandler

    Private Shared Sub RaiseHandheldDeviceEvent(ByVal message As String)
        ' Subscribers receive the rejoined reply as UpdateEventArgs.Message.
        RaiseEvent HandheldDeviceEvent(New UpdateEventArgs(message))
    End Sub
End Class

Public Class UpdateEventArgs
    Inherits EventArgs
    Public Title As String
    Public Message As String

    Public Sub New(ByVal Message As String)
        Me.Title = ""
        Me.Message = Message
    End Sub

End Class
