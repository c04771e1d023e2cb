' Shows a header and a row of clickable numbers running from the item's minimum to its maximum by
' its step, and sets the item's value to the number clicked. LoadRange discards the previous
' labels, remembers the value present at load for Restore, and builds the new labels.
' CheckControls highlights the labels near the current value, both after loading and after each
' click.
Imports System.Collections.Generic
Imports System.Windows
Imports System.Windows.Forms
Imports NorlaRia.Interfaces
Imports NorlaRia.Basic.UC
Imports Forms

Namespace Controls
Public Class RangeSelector
Inherits UserControl
Implements IItemControl
  Public Sub New()
    MyBase.New()

    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call
    BackColor = Drawing.Color.Transparent
    ForeColor = AppColors.TextColor
    RadioButtons = New List(Of LinkLabel)

    ControlSetup.InitializeForm(Me)
  End Sub
#Region "Grantee"
  Public Sub LoadRange(ByVal Value As IIntervalSelecter)
    Try
      lblHeader.Text = Nothing
      For Each oldLabel As LinkLabel In RadioButtons
        flowLayoutPanel.Controls.Remove(oldLabel)
        oldLabel.Dispose()
      Next
      RadioButtons.Clear()
      LinkLabelsCollection = Value
      ' One tooltip serves every label, and each label shows the item's description.
      Dim toolTip As New Windows.Forms.ToolTip

      If LinkLabelsCollection IsNot Nothing Then
        Me.Enabled = Not ItemHelpers.IsReadOnly(LinkLabelsCollection)
        ' If reading the value fails, the error is logged and the earlier pCurrentValue stays.
        CalculateCurrentValue(LinkLabelsCollection)

        lblHeader.Text = LinkLabelsCollection.Name

        ' Labels go up from the minimum until they pass the maximum: minimum 0, maximum 12 and
        ' step 5 give 0, 5 and 10. The step must be positive for the loop to end.
        Dim current As Integer = LinkLabelsCollection.MinVal
        Do While current <= LinkLabelsCollection.MaxVal
          Dim tmpLinkLabel As New LinkLabel
          tmpLinkLabel.LinkColor = AppColors.LinkColor

          tmpLinkLabel.AutoSize = True
          tmpLinkLabel.Tag = current
          tmpLinkLabel.Text = current.ToString
          AddHandler tmpLinkLabel.LinkClicked, AddressOf OnLinkClicked

          toolTip.SetToolTip(tmpLinkLabel, LinkLabelsCollection.Description)

          RadioButtons.Add(tmpLinkLabel)
          flowLayoutPanel.Controls.Add(tmpLinkLabel)
          current += LinkLabelsCollection.Step
        Loop

        CheckControls()
      End If
    Catch ex As Exception
      ErrorReporter.WriteLogS(ex)
    End Try
  End Sub

  Public Function GetRange() As IIntervalSelecter
    GetRange = LinkLabelsCollection
  End Function

  Private Sub CalculateCurrentValue(ByVal collection As IIntervalSelecter)
    Try
      pCurrentValue = collection.Value
    Catch ex As Exception
      ErrorReporter.WriteLogS(ex)
    End Try
  End Sub

  Private Sub OnLinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs)
    Try
      pControlWasChanged = True
      LinkLabelsCollection.Value = CInt(DirectCast(sender, LinkLabel).Tag)
      CheckControls()
    Catch ex As Exception
      ErrorReporter.WriteLog(ex)
    End Try
  End Sub

  Private Sub CheckControls()
    Try
      Dim currentValue As Integer = LinkLabelsCollection.Value

      For Each lnkLabel As LinkLabel In RadioButtons
        lnkLabel.Text = lnkLabel.Tag.ToString

        ' A label is highlighted when it lies less than one step from the value, so a value
        ' between labels highlights two. Value 7 with step 5 marks 5 and 10, while value 5 marks
        ' only 5.
        If (Math.Abs(currentValue - Convert.ToInt32(lnkLabel.Tag)) < LinkLabelsCollection.Step) Then
          SetLinkFont(lnkLabel, FontStyle.Bold)
          lnkLabel.LinkColor = Drawing.Color.Red
          lnkLabel.Cursor = Cursors.Default
        Else
          SetLinkFont(lnkLabel, FontStyle.Regular)
          lnkLabel.LinkColor = AppColors.LinkColor
          lnkLabel.Cursor = Cursors.Hand
        End If
      Next
    Catch ex As Exception
      ErrorReporter.WriteLogS(ex)
    End Try
  End Sub
  Private Shared Sub SetLinkFont(ByVal lnkLabel As LinkLabel, ByVal style As FontStyle)
    If lnkLabel.Font.Style = style Then Return
    Dim oldFont As Drawing.Font = lnkLabel.Font
    lnkLabel.Font = New Drawing.Font(oldFont, style)
    ' The old font is disposed only when the label has a parent and the font is not the parent's,
    ' since the label may share that one.
    If lnkLabel.Parent IsNot Nothing AndAlso oldFont IsNot lnkLabel.Parent.Font Then oldFont.Dispose()
  End Sub
#End Region
#Region "Short Description"
  Dim LinkLabelsCollection As IIntervalSelecter
#End Region
#Region "Checks"
  Dim RadioButtons As List(Of LinkLabel)
  Private pCurrentValue As Integer
#End Region
#Region "IsModified"
  Dim pControlWasChanged As Boolean
  Public Function IsModified() As Boolean Implements IItemControl.IsModified
    IsModified = pControlWasChanged
  End Function
  Public Sub Restore() Implements IItemControl.Restore
    ' Only the item changes; the labels keep their highlight until CheckControls runs again.
    LinkLabelsCollection.Value = pCurrentValue
  End Sub
#End Region
End Class
End Namespace
