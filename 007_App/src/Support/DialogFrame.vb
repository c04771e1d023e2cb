' The caption frame of the root dialogs (EntryListForm, InfoForm, OptionsForm, AboutDialog) and page requests.

''' <summary>
''' The dialogs' designers reach the caption frame of NorlaRia.Base's form under three more naming sets
''' (jh*/pnlBody, titlePanel/mainPanel, Caption*/PopupPanel and the one-letter b..j); all stand for its caption,
''' body, caption buttons and borders.
''' </summary>
Partial Public Class BaseForm
    ' Caption.
    Protected ReadOnly Property jhPageHeader As Label
        Get
            Return captionLabel
        End Get
    End Property
    Protected ReadOnly Property titlePanel As Label
        Get
            Return captionLabel
        End Get
    End Property
    Protected ReadOnly Property CaptionText As Label
        Get
            Return captionLabel
        End Get
    End Property
    Protected ReadOnly Property b As Label
        Get
            Return captionLabel
        End Get
    End Property

    ' Body.
    Protected ReadOnly Property pnlBody As Panel
        Get
            Return panel1
        End Get
    End Property
    Protected ReadOnly Property mainPanel As Panel
        Get
            Return panel1
        End Get
    End Property
    Protected ReadOnly Property PopupPanel As Panel
        Get
            Return panel1
        End Get
    End Property
    Protected ReadOnly Property c As Panel
        Get
            Return panel1
        End Get
    End Property

    ' Close button.
    Protected ReadOnly Property jhCloseBtn As NorlaRia.Base.ImageButton
        Get
            Return closeButton
        End Get
    End Property
    Protected ReadOnly Property buttonPanel As NorlaRia.Base.ImageButton
        Get
            Return closeButton
        End Get
    End Property
    Protected ReadOnly Property CaptionReg As NorlaRia.Base.ImageButton
        Get
            Return closeButton
        End Get
    End Property
    Protected ReadOnly Property d As NorlaRia.Base.ImageButton
        Get
            Return closeButton
        End Get
    End Property

    ' The hidden caption button.
    Protected ReadOnly Property jhBtnBorder As NorlaRia.Base.ImageButton
        Get
            Return toTrayButton
        End Get
    End Property
    Protected ReadOnly Property btnCancel As NorlaRia.Base.ImageButton
        Get
            Return toTrayButton
        End Get
    End Property
    Protected ReadOnly Property CaptionPicture As NorlaRia.Base.ImageButton
        Get
            Return toTrayButton
        End Get
    End Property
    Protected ReadOnly Property e As NorlaRia.Base.ImageButton
        Get
            Return toTrayButton
        End Get
    End Property

    ' The other two caption buttons.
    Protected ReadOnly Property MyZoomBox As NorlaRia.Base.ImageButton
        Get
            Return minimizeButton
        End Get
    End Property
    Protected ReadOnly Property btnOK As NorlaRia.Base.ImageButton
        Get
            Return minimizeButton
        End Get
    End Property
    Protected ReadOnly Property CaptionIcon As NorlaRia.Base.ImageButton
        Get
            Return minimizeButton
        End Get
    End Property
    Protected ReadOnly Property i As NorlaRia.Base.ImageButton
        Get
            Return minimizeButton
        End Get
    End Property
    Protected ReadOnly Property MyCloseBtn2 As NorlaRia.Base.ImageButton
        Get
            Return helpButton
        End Get
    End Property
    Protected ReadOnly Property iconBox As NorlaRia.Base.ImageButton
        Get
            Return helpButton
        End Get
    End Property
    Protected ReadOnly Property CaptionLogo As NorlaRia.Base.ImageButton
        Get
            Return helpButton
        End Get
    End Property
    Protected ReadOnly Property j As NorlaRia.Base.ImageButton
        Get
            Return helpButton
        End Get
    End Property

    ' Borders: bottom, left, right.
    Protected ReadOnly Property jhBottomBorder As Label
        Get
            Return borderLabel
        End Get
    End Property
    Protected ReadOnly Property bottomPanel As Label
        Get
            Return borderLabel
        End Get
    End Property
    Protected ReadOnly Property f As Label
        Get
            Return borderLabel
        End Get
    End Property
    Protected ReadOnly Property jhLeftBorder As Label
        Get
            Return borderLabel1
        End Get
    End Property
    Protected ReadOnly Property leftPanel As Label
        Get
            Return borderLabel1
        End Get
    End Property
    Protected ReadOnly Property g As Label
        Get
            Return borderLabel1
        End Get
    End Property
    Protected ReadOnly Property jhRightBorder As Label
        Get
            Return borderLabel2
        End Get
    End Property
    Protected ReadOnly Property rightPanel As Label
        Get
            Return borderLabel2
        End Get
    End Property
    Protected ReadOnly Property h As Label
        Get
            Return borderLabel2
        End Get
    End Property

    ''' <summary>Sets the client size (the frame's own ClientSize).</summary>
    Protected Sub a(ByVal size As Size)
        Me.ClientSize = size
    End Sub
End Class

''' <summary>
''' Requests to open the page of a panel type (an alert's link); the host window subscribes and shows that page.
''' </summary>
Public NotInheritable Class ComponentRegistry
    Public Shared Event OpenRequested As EventHandler

    Public Shared Sub Open(ByVal pageType As Type)
        RaiseEvent OpenRequested(pageType, EventArgs.Empty)
    End Sub
End Class

''' <summary>
''' The trial notice's answer (LinkStatusPanel): the activation dialog, where the user enters the licence id and key,
''' which LicenseManager checks (its Invalidated event refreshes the panel).
''' </summary>
Public NotInheritable Class SessionState2
    Public Shared Sub a()
        Using dialog As New Dialogs2.EntryDialog()
            dialog.ShowDialog()
        End Using
    End Sub
End Class

''' <summary>The update check's notice (Updater.vb): the server's answer "id.rev".</summary>
Public Delegate Sub StatusHandler(ByVal e As UpdateEventArgs)

''' <summary>The colours of the level legend (AboutDialog): header and text, then the levels from normal to mega.</summary>
Public NotInheritable Class UIManager
    Public Enum Color
        Header
        LabelText
        NormalLevel
        MediumLevel
        HighLevel
        ExtereamLevel
        MegaLevel
    End Enum

    Public Shared Function GetColor(ByVal kind As Color) As System.Drawing.Color
        Select Case kind
            Case Color.Header : Return Theme.HeaderForeColor
            Case Color.LabelText : Return Theme.TextColor
            Case Color.NormalLevel : Return System.Drawing.Color.Green
            Case Color.MediumLevel : Return System.Drawing.Color.Goldenrod
            Case Color.HighLevel : Return System.Drawing.Color.DarkOrange
            Case Color.ExtereamLevel : Return System.Drawing.Color.Red
            Case Else : Return System.Drawing.Color.DarkRed
        End Select
    End Function
End Class
