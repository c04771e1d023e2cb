' Shows a weekly run schedule as the text of a check box. The schedule is a time of day plus a set
' of weekdays, and the control starts a run on the assigned item when that time arrives on an
' enabled day. The settings live in XClick: ReadFromRegistry rebuilds it from keys under the
' current prefix, and SaveInRegistry writes it back, including on every registry-change
' notification. A one-second timer runs only while the box is checked and drives OnTimer. Every
' click and check change refreshes the text through UpdateText.
Imports System.Collections.Generic
Imports System.Windows
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports NorlaRia.Interfaces
Imports NorlaRia.Basic.UC
Imports Controls
Imports Localization

Namespace App.Dialogs
Public Class ScheduleCheckBox
Inherits ItemCheckBox
#Region "Properties"
  Dim LastSuccessfulRun As ICheckItemSource
#End Region

  Public Sub New()
    MyBase.New()

    tmr = New System.Windows.Forms.Timer
    tmr.Interval = 1000
    tmr.Enabled = False
    AddHandler tmr.Tick, AddressOf OnTimer
    Me.Cursor = Cursors.Hand
    AddHandler MouseEnter, AddressOf XClick_MouseEnter
    AddHandler MouseLeave, AddressOf XClick_MouseLeave
    AddHandler MouseClick, AddressOf XClick_MouseClick
    ' The handlers are attached before ReadFromRegistry, so the Checked value it loads already
    ' enables or disables the timer through XClick_CheckChanged.
    AddHandler CheckedChanged, AddressOf XClick_CheckChanged
    NotifyCenter.GetInstance().Subscribe(AddressOf MakeControl_NotifyCollection_RegistryChanged, New NotifyKind() {NotifyKind.RegistryChanged})
    ReadFromRegistry()

    ' Replaces the checked state just read from the registry; because the handler is attached, a
    ' change here also updates the text and the timer.
    Checked = XClick.IsRunScheduleDay

    UpdateText()
  End Sub
  Private tmr As System.Windows.Forms.Timer
  Private LastTimeRun As Date = Date.MinValue
  Private pToolTip As New ToolTip

  ''' <summary>
  ''' Compares only the time of day, so the date part of RunScheduleTime is ignored. A run fires
  ''' within ten seconds either side of it: with a schedule of 08:00:00, a tick at 08:00:07 gives a
  ''' difference of 7 seconds and qualifies, but a tick at 08:00:11 does not.
  ''' </summary>
  Private Sub OnTimer(ByVal sender As Object, ByVal e As System.EventArgs)
    Dim TimeDiff As TimeSpan = Date.Now.TimeOfDay - XClick.RunScheduleTime.TimeOfDay

    If Math.Abs(TimeDiff.TotalSeconds) <= 10 Then
      ' The window covers about twenty ticks, and after a recorded run the next 30 seconds return
      ' here, so a window starts at most one run. A run time loaded from the registry counts too.
      If Math.Abs((Date.Now - LastTimeRun).TotalSeconds) < 30 Then
        Return
      End If

      If (Date.Now.DayOfWeek = DayOfWeek.Sunday AndAlso Not XClick.IsSundayRunScheduled) OrElse _
       (Date.Now.DayOfWeek = DayOfWeek.Monday AndAlso Not XClick.IsMondayRunScheduled) OrElse _
       (Date.Now.DayOfWeek = DayOfWeek.Tuesday AndAlso Not XClick.IsTuesdayRunScheduled) OrElse _
       (Date.Now.DayOfWeek = DayOfWeek.Wednesday AndAlso Not XClick.IsWednesdayRunScheduled) OrElse _
       (Date.Now.DayOfWeek = DayOfWeek.Thursday AndAlso Not XClick.IsThursdayRunScheduled) OrElse _
       (Date.Now.DayOfWeek = DayOfWeek.Friday AndAlso Not XClick.IsFridayRunScheduled) OrElse _
       (Date.Now.DayOfWeek = DayOfWeek.Saturday AndAlso Not XClick.IsSaturdayRunScheduled) Then

        Return
      End If
      ' Recorded before the run starts; it reaches the registry only when SaveInRegistry next
      ' runs.
      LastTimeRun = Date.Now

      LastSuccessfulRun.StartRun(True)
    End If
  End Sub

  Private Sub XClick_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    ' Clicks within 15 pixels of the left edge get only the base check-box behaviour; clicks
    ' further right open the dialog.
    If e.X > 15 Then
      Dim tmp As New TimeSettingsDialog(XClick)
      ' The dialog's returned settings replace XClick, then the box is forced on and everything is
      ' saved.
      XClick = tmp.ShowDialogAndRead()
      Checked = True
      SaveInRegistry()
    End If

    UpdateText()
  End Sub

  ''' <summary>
  ''' Builds one of three texts and mirrors it in the tooltip. Unchecked gives the off text, and
  ''' checked with no weekday enabled gives the no-days text. Otherwise it gives the formatted time
  ''' followed by the enabled day names in Sunday-first order: 08:30:00 with Monday and Friday
  ''' enabled gives the time text, then the Monday and Friday names joined by the list separator.
  ''' </summary>
  Public Sub UpdateText()
    If Not Checked Then
      Text = ResourceText.ScheduleOffText()
      pToolTip.SetToolTip(Me, Text)
    Else
      If Not XClick.IsSundayRunScheduled AndAlso Not XClick.IsMondayRunScheduled AndAlso Not XClick.IsTuesdayRunScheduled _
      AndAlso Not XClick.IsWednesdayRunScheduled AndAlso Not XClick.IsThursdayRunScheduled AndAlso Not _
      XClick.IsFridayRunScheduled AndAlso Not XClick.IsSaturdayRunScheduled Then

        Text = ResourceText.NoScheduleDaysText()
        pToolTip.SetToolTip(Me, Text)
      Else
        Text = String.Format(ResourceText.ScheduleFormat(), XClick.RunScheduleTime.ToLongTimeString)
        Dim tmp As New List(Of String)
        If XClick.IsSundayRunScheduled Then
          tmp.Add(ResourceText.SundayText())
        End If
        If XClick.IsMondayRunScheduled Then
          tmp.Add(ResourceText.MondayText())
        End If
        If XClick.IsTuesdayRunScheduled Then
          tmp.Add(ResourceText.TuesdayText())
        End If
        If XClick.IsWednesdayRunScheduled Then
          tmp.Add(ResourceText.WednesdayText())
        End If
        If XClick.IsThursdayRunScheduled Then
          tmp.Add(ResourceText.ThursdayText())
        End If
        If XClick.IsFridayRunScheduled Then
          tmp.Add(ResourceText.FridayText())
        End If
        If XClick.IsSaturdayRunScheduled Then
          tmp.Add(ResourceText.SaturdayText())
        End If
        Text &= String.Join(ResourceText.ListSeparator(), tmp.ToArray)
        pToolTip.SetToolTip(Me, Text)
      End If
    End If
  End Sub
#Region "Grantee"
  Public Function GetKeyPrefix() As String
    GetKeyPrefix = BaseHKLMRegPath
  End Function
  ''' <summary>
  ''' Changing the prefix rereads every setting under the new keys, replacing XClick and the checked
  ''' state.
  ''' </summary>
  Public Sub SetKeyPrefix(ByVal Value As String)
    BaseHKLMRegPath = Value
    ReadFromRegistry()
  End Sub
  Public Sub AssignItem(ByVal IsValue As ICheckItemSource)
    LastSuccessfulRun = IsValue
  End Sub
#End Region
#Region "Regsitry"
  Dim XClick As ScheduleSettings
  Dim BaseHKLMRegPath As String

  ''' <summary>
  ''' Each key is the prefix plus a localized key name. Missing values fall back to the current time
  ''' for the schedule, all days off, unchecked, and Date.MinValue for the last run, which leaves
  ''' the 30-second guard in OnTimer open.
  ''' </summary>
  Private Sub ReadFromRegistry()
    XClick = New ScheduleSettings
    XClick.RunScheduleTime = Messages.RegReadDate(GetKeyPrefix() & ResourceText.ScheduleTimeKey(), Date.Now)
    XClick.IsSundayRunScheduled = Messages.RegReadBoolean(GetKeyPrefix() & ResourceText.SundayScheduledKey(), False)
    XClick.IsMondayRunScheduled = Messages.RegReadBoolean(GetKeyPrefix() & ResourceText.MondayScheduledKey(), False)
    XClick.IsTuesdayRunScheduled = Messages.RegReadBoolean(GetKeyPrefix() & ResourceText.TuesdayScheduledKey(), False)
    XClick.IsWednesdayRunScheduled = Messages.RegReadBoolean(GetKeyPrefix() & ResourceText.WednesdayScheduledKey(), False)
    XClick.IsThursdayRunScheduled = Messages.RegReadBoolean(GetKeyPrefix() & ResourceText.ThursdayScheduledKey(), False)
    XClick.IsFridayRunScheduled = Messages.RegReadBoolean(GetKeyPrefix() & ResourceText.FridayScheduledKey(), False)
    XClick.IsSaturdayRunScheduled = Messages.RegReadBoolean(GetKeyPrefix() & ResourceText.SaturdayScheduledKey(), False)
    Checked = Messages.RegReadBoolean(GetKeyPrefix() & ResourceText.IsScheduledKey(), False)
    LastTimeRun = Messages.RegReadDate(GetKeyPrefix() & ResourceText.LastRunKey(), Date.MinValue)
    UpdateText()
  End Sub
  Private Sub SaveInRegistry()
    Messages.RegWriteValue(GetKeyPrefix() & ResourceText.ScheduleTimeKey(), Convert.ToString(XClick.RunScheduleTime))
    Messages.RegWriteValue(GetKeyPrefix() & ResourceText.SundayScheduledKey(), Convert.ToString(XClick.IsSundayRunScheduled))
    Messages.RegWriteValue(GetKeyPrefix() & ResourceText.MondayScheduledKey(), Convert.ToString(XClick.IsMondayRunScheduled))
    Messages.RegWriteValue(GetKeyPrefix() & ResourceText.TuesdayScheduledKey(), Convert.ToString(XClick.IsTuesdayRunScheduled))
    Messages.RegWriteValue(GetKeyPrefix() & ResourceText.WednesdayScheduledKey(), Convert.ToString(XClick.IsWednesdayRunScheduled))
    Messages.RegWriteValue(GetKeyPrefix() & ResourceText.ThursdayScheduledKey(), Convert.ToString(XClick.IsThursdayRunScheduled))
    Messages.RegWriteValue(GetKeyPrefix() & ResourceText.FridayScheduledKey(), Convert.ToString(XClick.IsFridayRunScheduled))
    Messages.RegWriteValue(GetKeyPrefix() & ResourceText.SaturdayScheduledKey(), Convert.ToString(XClick.IsSaturdayRunScheduled))
    Messages.RegWriteValue(GetKeyPrefix() & ResourceText.IsScheduledKey(), Convert.ToString(Me.Checked))
    Messages.RegWriteValue(GetKeyPrefix() & ResourceText.LastRunKey(), Convert.ToString(LastTimeRun))
  End Sub
#End Region

  Private pHoverFont As Font

  ''' <summary>
  ''' Derives a font with the given style from the current one and disposes the previous hover font
  ''' only after the control has switched away from it. The font in place before the first call is
  ''' not disposed here.
  ''' </summary>
  Private Sub SetHoverFont(ByVal style As FontStyle)
    Dim old As Font = pHoverFont
    pHoverFont = New Font(Font, style)
    Font = pHoverFont
    If old IsNot Nothing Then old.Dispose()
  End Sub

  Private Sub XClick_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
    SetHoverFont(FontStyle.Underline)
  End Sub

  Private Sub XClick_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
    SetHoverFont(FontStyle.Regular)
  End Sub

  Private Sub XClick_CheckChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    UpdateText()
    tmr.Enabled = Checked
  End Sub

  Private Sub MakeControl_NotifyCollection_RegistryChanged(ByVal Sent As NotifyArgs)
    SaveInRegistry()
  End Sub
End Class
End Namespace
