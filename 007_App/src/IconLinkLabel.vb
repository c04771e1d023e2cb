' Link label that draws an optional icon at its left edge and runs a launcher when clicked.
' Setting Source copies the launcher's name into the text and its description into a tooltip, and
' takes its icon when it also implements IProgramsLauncherIcon. The Icon setter pads the left by
' the icon width so text starts after it, or resets padding to zero for Nothing, and OnPaint draws
' the icon at the origin after the base paint. Mouse moves and clicks inside the icon's width and
' height show a hand cursor and are forwarded to OnLinkClicked with the first link. Each link
' click raises Clicked first, then calls Launch, passing any exception to ErrorLogger.
Partial Public Class IconLinkLabel

   Private m_LinkAction As IProgramsLauncher

   Private m_ToolTip As ToolTip

   Private m_Icon As Icon

   Public Event Clicked As EventHandler

   Public Sub New()

      MyBase.New()

      'This call is required by the Windows Form Designer.
      InitializeComponent()

      Me.Height = 17
      Me.Width = 300
      Me.AutoSize = False

      Me.LinkColor = Theme.t
      m_ToolTip = New ToolTip()

      AddHandler Me.LinkClicked, AddressOf IconLinkLabel_LinkClicked
      Me.BackColor = Color.Transparent
      AddHandler Me.MouseMove, AddressOf IconLinkLabel_MouseMove
      AddHandler Me.MouseClick, AddressOf IconLinkLabel_MouseClick

   End Sub

   Public Property LinkAction() As IProgramsLauncher
      Get
         Return m_LinkAction
      End Get
      Set(ByVal value As IProgramsLauncher)
         m_LinkAction = value
      End Set
   End Property

   Private Sub IconLinkLabel_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
      If Not m_Icon Is Nothing AndAlso e.X < m_Icon.Width AndAlso e.Y < m_Icon.Height Then
         Me.OnLinkClicked(New LinkLabelLinkClickedEventArgs(Me.Links(0), e.Button))
      End If
   End Sub

   Private Sub IconLinkLabel_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
      If Not m_Icon Is Nothing AndAlso e.X < m_Icon.Width AndAlso e.Y < m_Icon.Height Then
         Me.Cursor = Cursors.Hand
      Else
         Me.Cursor = Cursors.Default
      End If
   End Sub

   Public WriteOnly Property Icon() As Icon
      Set(ByVal Value As Icon)
         m_Icon = Value

         If m_Icon Is Nothing Then
            Me.Padding = New System.Windows.Forms.Padding(0, 0, 0, 0)
         Else
            Me.Padding = New System.Windows.Forms.Padding(Value.Width, 0, 0, 0)
         End If
      End Set
   End Property

   Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
      MyBase.OnPaint(e)

      If Not m_Icon Is Nothing Then
         e.Graphics.DrawIcon(m_Icon, 0, 0)
      End If
   End Sub

   Public WriteOnly Property Source() As IProgramsLauncher
      Set(ByVal value As IProgramsLauncher)
         m_LinkAction = value
         Me.Text = value.Name
         m_ToolTip.SetToolTip(Me, value.Description)
         If TypeOf value Is IProgramsLauncherIcon Then Me.Icon = CType(value, IProgramsLauncherIcon).Icon
      End Set
   End Property

   Private Sub IconLinkLabel_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs)
      RaiseEvent Clicked(Me, EventArgs.Empty)
      Try
         RunLinkAction()
      Catch ex As Exception
         ErrorLogger.HandleException(ex)
      End Try
   End Sub

   Private Sub RunLinkAction()
      m_LinkAction.Launch()
   End Sub

End Class
