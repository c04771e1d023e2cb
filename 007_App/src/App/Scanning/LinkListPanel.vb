Namespace App.Scanning
    ''' <summary>
    ''' Panel with one numbered link per step between the source's minimum and maximum. Clicking a
    ''' link sets the value, and the value read in SetSource can be restored through IRevertable.
    ''' </summary>
    Public Class LinkListPanel
        Implements IRevertable

#Region " Konstruktor "

        Public Sub New()
            MyBase.New()

            'This call is required by the Windows Form Designer.
            InitializeComponent()

            'Nastaveni navenek nastavitelnych vlastnosti na vychozi hodnoty
            Me.BackColor = System.Drawing.Color.Transparent
            Me.ForeColor = ThemeColors.SecondaryColor

            linkLabels = New System.Collections.Generic.List(Of LinkLabel)

            ControlStyler.Apply(Me)

        End Sub

#End Region

        ' Prislusna hodnota
        Private source As StepValue

        ' Predchozi hodnota
        Private savedValue As Integer

        Private linkLabels As System.Collections.Generic.List(Of LinkLabel)

        Private linkClicked As Boolean

        ''' <summary>
        '''     Nastavi hodnotu, ke ktere je panel prirazen, a vytvori odkazy.
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub SetSource(ByVal value As StepValue)
            Try
                titleLabel.Text = Nothing
                source = value
                Dim toolTip As New ToolTip
                Dim actPoint As Integer
                Dim newLink As LinkLabel
                ' The title is cleared and the source stored before this check. With no source the
                ' panel is left without a title, and GetSource returns Nothing.
                If source Is Nothing = True Then Exit Sub
                ' A locked source still gets its links, but the whole panel is disabled.
                Me.Enabled = Not SettingGuard.IsLocked(source)
                ' Ulozeni puvodni hodnoty
                RememberValue(source)
                ' Nastaveni popisku
                titleLabel.Text = source.GetText()
                actPoint = source.GetMinimum()
                ' Links start at the minimum and rise by one step while not past the maximum. For
                ' example, minimum 0, maximum 10 and step 4 give links 0, 4 and 8.
                While actPoint <= source.GetMaximum()
                    ' Vytvoreni hypertextoveho odkazu
                    newLink = New LinkLabel
                    newLink.LinkColor = ThemeColors.LinkColor
                    newLink.AutoSize = True
                    ' The Tag holds the boxed Integer that OnLinkClicked unboxes with DirectCast,
                    ' so it must stay an Integer.
                    newLink.Tag = actPoint
                    newLink.Text = actPoint.ToString()
                    AddHandler newLink.LinkClicked, AddressOf OnLinkClicked
                    toolTip.SetToolTip(newLink, source.GetToolTip())
                    linkLabels.Add(newLink)
                    ' Pridani hypertextoveho odkazu 
                    linkPanel.Controls.Add(newLink)
                    actPoint += source.GetStep()
                End While
                ' Zvyrazneni odkazu
                RefreshLinks()
            Catch ex As Exception
                ErrorReporter.Log(ex)
            End Try
        End Sub

        ''' <summary>
        '''     Vrati hodnotu, ke ktere je panel prirazen.
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetSource() As StepValue
            Return source
        End Function

        ''' <summary>
        '''     Ulozi aktualni hodnotu pro pozdejsi vraceni
        ''' </summary>
        ''' <param name="value"></param>
        ''' <remarks></remarks>
        Private Sub RememberValue(ByVal value As StepValue)
            Try
                savedValue = value.GetValue()
            Catch ex As Exception
                ErrorReporter.Log(ex)
            End Try
        End Sub

        ''' <summary>
        '''     Nastavi hodnotu podle cisla na odkazu
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub OnLinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
            Try
                ' The flag is set before SetValue, so IsChanged reports a change even when setting
                ' the value fails.
                linkClicked = True
                source.SetValue(DirectCast(DirectCast(sender, LinkLabel).Tag, Integer))
                ' Zajistime znovu prekresleni
                RefreshLinks()
            Catch ex As Exception
                ErrorReporter.Show(ex)
            End Try
        End Sub

        ''' <summary>
        '''     Zvyrazni odkaz aktualni hodnoty a prekresli ostatni
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub RefreshLinks()
            Try
                Dim actVal As Integer = source.GetValue()
                Dim oneLink As LinkLabel
                For Each oneLink In linkLabels
                    oneLink.Text = oneLink.Tag.ToString()
                    ' A link is highlighted when the value is less than one step away. With step 5
                    ' and value 7, both link 5 and link 10 are highlighted.
                    If Math.Abs((actVal - Convert.ToInt32(oneLink.Tag))) < source.GetStep() Then
                        oneLink.Font = New System.Drawing.Font(oneLink.Font, System.Drawing.FontStyle.Bold)
                        oneLink.LinkColor = System.Drawing.Color.Red
                        oneLink.Cursor = Cursors.Default
                    Else
                        oneLink.Font = New System.Drawing.Font(oneLink.Font, System.Drawing.FontStyle.Regular)
                        oneLink.LinkColor = ThemeColors.LinkColor
                        oneLink.Cursor = Cursors.Hand
                    End If
                Next

            Catch ex As Exception
                ErrorReporter.Log(ex)
            End Try
        End Sub

        ''' <summary>
        '''     Vrací pravdu, pokud dojde k posunu ze strany uživatele
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function HasClicked() As Boolean Implements IRevertable.IsChanged
            Return linkClicked
        End Function

        ''' <summary>
        '''     Vrati ulozenou hodnotu
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub CommitSaved() Implements IRevertable.Revert
            ' Restores the value read in SetSource. If that read failed, the field keeps its
            ' earlier value, which is 0 before any successful read.
            source.SetValue(savedValue)
        End Sub

    End Class
End Namespace
