' Shows a titled set of check boxes, one per option of a collection, and writes each toggle back
' to its option. LoadGroup disposes the previous boxes, builds and stacks new ones, and records
' the option checked at load. CheckBox_CheckedChenged marks the group modified, and Restore uses
' the recorded option to return the options to their load-time state.
Imports System.Collections.Generic
Imports System.Windows
Imports System.Windows.Forms
Imports NorlaRia.Interfaces
Imports NorlaRia.Basic.UC
Imports Forms

Namespace Controls
''' <summary>
''' Shows one ItemCheckBox per OptionBase in an ISelectTweaker, stacked vertically under the title.
''' </summary>
Public Class CheckBoxGroup
Inherits UserControl
Implements IItemControl
  Private GroupToolTip As New ToolTip

  Public Sub New()
    MyBase.New()

    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    Me.DoubleBuffered = True
    ' Add any initialization after the InitializeComponent() call

    Checks = New List(Of ItemCheckBox)

    ControlSetup.InitializeForm(Me)
  End Sub
#Region "Grantee"
  Public Sub LoadGroup(ByVal Value As ISelectTweaker)
    Try
      lblTitle.Text = Nothing
      pCollection = Value
      ' Disposing a box also removes it from this control's Controls, so old boxes do not stay on
      ' screen.
      For Each oldCheck As ItemCheckBox In Checks
        oldCheck.Dispose()
      Next
      Checks.Clear()

      If pCollection IsNot Nothing Then
        Me.Enabled = Not ItemHelpers.IsReadOnly(pCollection)

        lblTitle.Text = pCollection.Name
        For Each tmp As OptionBase In pCollection.Values
          Dim tmpCheck As New ItemCheckBox
          tmpCheck.SetItem(tmp)

          ' SetItem runs first, so with the default synchronous load the initial value is applied
          ' before this handler exists and does not mark the group modified.
          AddHandler tmpCheck.CheckedChanged, AddressOf CheckBox_CheckedChenged

          Checks.Add(tmpCheck)
          tmpCheck.AutoSize = True
        Next

        ' Remembers the option checked at load, which Restore switches back on; the call also
        ' resets every box's text to its option's name.
        tmpCheckBox = GetCheckBoxEnabled()
        ShowForm(Checks.ToArray)
      End If
    Catch ex As Exception
      ErrorReporter.WriteLog(ex)
    End Try
  End Sub

  Public Function GetGroup() As ISelectTweaker
    GetGroup = pCollection
  End Function

  Private Sub CheckBox_CheckedChenged(ByVal sender As Object, ByVal e As EventArgs)
    Try
      pControlWasChanged = True

      DirectCast(DirectCast(sender, Control).Tag, OptionBase).Value = DirectCast(sender, ItemCheckBox).Checked
      GetCheckBoxEnabled()
    Catch ex As Exception
      ErrorReporter.WriteLog(ex)
    End Try
  End Sub

  Private Sub ShowForm(ByVal Checks() As ItemCheckBox)
    ' Boxes are stacked from y 20 with 10 pixels between them: two boxes 17 pixels high land at y
    ' 20 and y 47.
    Dim yStep As Integer = 20
    For Each tmp As ItemCheckBox In Checks
      tmp.Location = New Point(10, yStep)
      yStep += tmp.Height + 10
    Next
    Me.Controls.AddRange(Checks)
  End Sub

  ''' <summary>
  ''' Reads the options' values, not the boxes, and returns the first true one in collection order,
  ''' or Nothing if none is true.
  ''' </summary>
  Public Function GetFirstCheckedItem() As OptionBase
    For Each tmp As OptionBase In GetGroup().Values
      If tmp.Value Then
        Return tmp
      End If
    Next
    Return Nothing
  End Function
  ''' <summary>
  ''' When several options are true, the last one wins; an option whose value cannot be read is
  ''' logged and treated as unchecked.
  ''' </summary>
  Private Function GetCheckBoxEnabled() As OptionBase
    Dim tmpReturnedChecked As OptionBase = Nothing
    For Each cb As ItemCheckBox In Checks
      Dim tmp As OptionBase = cb.GetItem()

      Dim cbIsChecked As Boolean = False
      Try
        cbIsChecked = tmp.Value
      Catch ex As Exception
        ErrorReporter.WriteLogS(ex)
      End Try

      cb.Text = tmp.Name
      If cbIsChecked Then
        tmpReturnedChecked = tmp
      End If
    Next
    Return tmpReturnedChecked
  End Function
  Private tmpCheckBox As OptionBase
#End Region
#Region "Short Description"
  Dim pCollection As ISelectTweaker
#End Region
#Region "CheckBoxes"
  Dim Checks As List(Of ItemCheckBox)
#End Region
#Region "IsModified"
  Dim pControlWasChanged As Boolean
  ''' <summary>
  ''' Stays true after any toggle, even one that is later undone.
  ''' </summary>
  Public Function IsModified() As Boolean Implements IItemControl.IsModified
    Return pControlWasChanged
  End Function
  Public Sub Restore() Implements IItemControl.Restore
    ' Switches off the items that are on now, then switches the item checked at load time, if any, back on.
    For Each cb As ItemCheckBox In Checks
      If cb.GetItem() IsNot tmpCheckBox AndAlso cb.GetItem().Value Then cb.GetItem().Value = False
    Next
    If tmpCheckBox IsNot Nothing Then tmpCheckBox.Value = True
  End Sub
#End Region
End Class
End Namespace
