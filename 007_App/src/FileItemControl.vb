''' <summary>
''' A Windows Forms user control that shows one scanned file entry. SetItemDetails fills its labels,
''' check box, tooltip and icon, and stores the item name and a path in the private HTML field;
''' SetFilePath can replace that path later. The link handlers all work from that path: ViewOnHDD
''' shows its version details in a DetailsForm, LaunchHTML opens it with Process.Start, and
''' ManageCheck, after a Yes answer, passes Item to Loader.DeleteItemFile and raises
''' RefreshRequested. The owner must set Loader and Item before ManageCheck runs.
''' </summary>
Public Class FileItemControl
	Inherits System.Windows.Forms.UserControl

#Region " Constructor "

	Public Sub New()
		MyBase.New()
		Dim sID As Int32 = 16
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		' The tooltip is created after InitializeComponent because it attaches to controls that
		' only exist once that call has built them.
		strtooltip = New System.Windows.Forms.ToolTip
		strtooltip.SetToolTip(SelectBox, Decode("", sID))
		strtooltip.SetToolTip(lnkPath, Decode("", sID))
		strtooltip.SetToolTip(picIcon, Decode("", sID))
		strtooltip.SetToolTip(lnkName, Decode("", sID))
		lnkName.LinkColor = Theme.ItemColor
		lnkPath.LinkColor = Theme.DescriptionColor
		SelectBox.BackColor = Theme.HighlightColor
	End Sub

	Public Sub SetItemDetails(ByVal sName As String, ByVal bEnable As Boolean, ByVal sManu As String, ByVal sVer As String, ByVal sCPU As String, ByVal sAbout As String, ByVal sIcon As System.Drawing.Icon, ByVal sHtml As String)
		Dim RS As Int32 = 14
		ItemName = sName
		HTML = sHtml
		lnkPath.Text = sName
		SelectBox.Checked = bEnable
		lblDSC.Text = Decode("", RS) & sManu
		strtooltip.SetToolTip(lnkPath, sManu)
		lblManu.Text = Decode("", RS) & sCPU
		' The colour is chosen by comparing the lowercased value with decoded text, so a
		' difference in letter case alone still gives DarkBlue.
		If sCPU.ToLower() = Decode("", RS) Then
			lblManu.ForeColor = System.Drawing.Color.DarkBlue
		Else
			lblManu.ForeColor = System.Drawing.Color.Red
		End If
		lblVer.Text = Decode("", RS) & sVer
		If sVer.ToLower() = Decode("", RS) Then
			lblVer.ForeColor = System.Drawing.Color.DarkBlue
		Else
			lblVer.ForeColor = System.Drawing.Color.Red
		End If
		lbdls.Text = Decode("", RS) & sAbout
		' The icon is optional; passing Nothing keeps whatever image picIcon already shows.
		If sIcon IsNot Nothing Then
			picIcon.Image = sIcon.ToBitmap()
		End If
	End Sub

	Public Sub SetFilePath(ByVal filename As String)
		HTML = filename
	End Sub

	Private Sub ViewOnHDD(ByVal sender As Object, ByVal evArgs As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
		Dim strtitles As List(Of String)
		Dim oFile As FileVersionInfo
		Dim sID As Int32 = 16
		Try
			strtitles = New List(Of String)
			If System.IO.File.Exists(HTML) Then
				oFile = System.Diagnostics.FileVersionInfo.GetVersionInfo(HTML)
				' This inner Try lets the dialog still open with the lines added so far if reading
				' a version property throws.
				Try
					strtitles.Add(Decode("", sID) & ItemName)
					strtitles.Add(Decode("", sID) & oFile.OriginalFilename)
					strtitles.Add(Decode("", sID) & oFile.InternalName)
					strtitles.Add(Decode("", sID) & HTML)
					strtitles.Add(Decode("", sID) & oFile.ProductName)
					strtitles.Add(Decode("", sID) & oFile.ProductVersion)
					strtitles.Add(Decode("", sID) & oFile.CompanyName)
					strtitles.Add(Decode("", sID) & oFile.FileDescription)
					strtitles.Add(Decode("", sID) & oFile.FileVersion)
					strtitles.Add(Decode("", sID) & oFile.LegalCopyright)
					strtitles.Add(Decode("", sID) & oFile.LegalTrademarks)
					strtitles.Add(Decode("", sID) & oFile.Language)
					strtitles.Add(Decode("", sID) & oFile.Comments)
				Catch ex As Exception
					ErrorLogger.Handle(ex)
				End Try
				Dim imgIcon As System.Drawing.Image = Nothing
				' A failed icon extraction is only logged, and the dialog then gets Nothing as its
				' image.
				Try
					imgIcon = IconExtractor.ExtractIcon(HTML, IconExtractor.IconFlags.LargeIcon, "").ToBitmap()
				Catch ex As Exception
					ErrorLogger.Log(ex)
				End Try
				Dim dlgInfo As New DetailsForm(strtitles, imgIcon)
				dlgInfo.ShowDialog()
			Else
				ErrorLogger.ShowMessage(String.Format(Decode("", sID), HTML))
			End If
		Catch ex As Exception
			ErrorLogger.Handle(ex)
		End Try
	End Sub

	Private Sub ManageCheck(ByVal sender As Object, ByVal evArgs As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
		Dim sID As Int32 = 18
		If ErrorLogger.Ask(String.Format(Decode("", sID), ItemName)) = System.Windows.Forms.DialogResult.Yes Then
			Try
				' The Finally block restores the cursor even if the delete throws, and
				' RefreshRequested is raised only when DeleteItemFile returns normally.
				Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
				Loader.DeleteItemFile(Item)
				RaiseEvent RefreshRequested(Me, System.EventArgs.Empty)
			Catch ex As Exception
				ErrorLogger.Handle(ex)
			Finally
				Me.Cursor = System.Windows.Forms.Cursors.Default
			End Try
		End If
	End Sub

	Private Sub LaunchHTML(ByVal sender As Object, ByVal e As System.EventArgs)
		Dim sID As Int32 = 8
		Try
			' Any failure here is shown to the user with the path and the exception message, not
			' logged.
			Process.Start(HTML)
		Catch ex As System.Exception
			ErrorLogger.ShowMessage(String.Format(Decode("", sID), HTML, ex.Message))
		End Try
	End Sub

#End Region

#Region " Events "

	Public Event RefreshRequested As System.EventHandler
	Dim strtooltip As ToolTip

#End Region

#Region " Members "

	Public ItemName As String
	Public Loader As StartupScanner
	Public Item As System.Windows.Forms.ListViewItem

	''' <summary>
	''' Holds the file path used by every link handler, whatever its name suggests.
	''' </summary>
	Private HTML As String

#End Region

End Class
