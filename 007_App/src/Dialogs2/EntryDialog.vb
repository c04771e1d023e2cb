' Dialog that takes a name and notes, refuses to go on while either is blank, and passes both to
' ShellCommandFixer.FixObsoleteClassEntry. On success it sets an OK result, closes, reports the
' fix and records it through ShellCommandFixer.SetFixResult. On failure it stays open and shows a
' problem message. The constructor colours a link label whose tooltip and click target are both
' AppColors.AdvertiserInfo.
Imports Base
Imports Localization

Namespace Dialogs2

    Public Class EntryDialog

#Region "Constructors"

        ''' <summary></summary>
        Public Sub New()
            Me.InitializeComponent()
            Me.linkLabel.LinkColor = AppColors.LinkColor
            Dim ToolTip1 As New ToolTip
            ToolTip1.SetToolTip(Me.linkLabel, AppColors.AdvertiserInfo)
        End Sub

#End Region

#Region "Form controls event handlers"

        Private Sub linkLabel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
            System.Diagnostics.Process.Start(AppColors.AdvertiserInfo)
        End Sub

        Private Sub okButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            ' Trimming applies only to this test, so whitespace-only input counts as empty, while
            ' the text passed on keeps any surrounding spaces.
            If (nameEdit.Text.Trim().Length = 0) Then
                ErrorReporter.DisplayWarning(ResourceText.NameRequiredWarning())
                Exit Sub
            End If

            If (notesEdit.Text.Trim().Length = 0) Then
                ErrorReporter.DisplayWarning(ResourceText.NotesRequiredWarning())
                Exit Sub
            End If

            Dim bResult As Boolean
            bResult = ShellCommandFixer.FixObsoleteClassEntry(nameEdit.Text, notesEdit.Text)
            If (bResult) Then

                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()

                ErrorReporter.DisplayInfo(ResourceText.EntryFixedPrefix() & AppColors.EntryFixed & ResourceText.EntryFixedSuffix(), ResourceText.InfoTitle())
                ShellCommandFixer.SetFixResult(True)
            Else
                ErrorReporter.DisplayProblemMsgBox(ResourceText.FixFailedMessage())
            End If
        End Sub

        Private Sub cancelSimpleButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Me.Close()
        End Sub

#End Region

    End Class

End Namespace
