''' <summary>
''' Popup that rises from just below the first screen's working area, right-aligned, and sinks back.
''' SlideIn moves it up 5 pixels per 10 ms step until it has risen one form height; SlideOut moves
''' it down to the start and hides it. The flags let SlideIn run only while hidden and SlideOut only
''' while fully shown. With height 100 and start Y 1000, SlideIn stops at Y 900 after 20 steps.
''' </summary>
Public Class SlidePopupForm

   Private p_Loc As Point
   Private p_Offset As Integer = 0
   Private p_Step As Integer = 5
   Private p_IsShown As Boolean = False
   Private p_IsHiding As Boolean = True

   Public Sub New()
      MyBase.New()

      InitializeComponent()

      Dim l_Screen As Screen = Screen.AllScreens(0)
      Me.p_Loc = New Point(l_Screen.WorkingArea.Width - Me.Width, l_Screen.WorkingArea.Height)

      Me.ForeColor = Theme.y
      Me.BackColor = Theme.ad

   End Sub

   Public Sub SlideIn()

      If (Me.p_IsHiding = True) Then

         Me.p_IsShown = False
         Me.p_IsHiding = False
         Me.Location = Me.p_Loc
         MyBase.Show()

         Do While (Me.Location.Y > Me.p_Loc.Y - Me.Height - Me.p_Offset)

            Me.Location = New Point(Me.Location.X, Me.Location.Y - Me.p_Step)
            Application.DoEvents()
            System.Threading.Thread.Sleep(10)

         Loop

         Me.p_IsShown = True
         Me.p_IsHiding = False

      End If

   End Sub

   Public Sub SlideOut()

      If (Me.p_IsShown = True) Then

         Me.p_IsShown = False
         Me.p_IsHiding = False

         Do While (Me.Location.Y < Me.p_Loc.Y)

            Me.Location = New Point(Me.Location.X, Me.Location.Y + Me.p_Step)
            Application.DoEvents()
            System.Threading.Thread.Sleep(10)

         Loop

         Me.Location = Me.p_Loc
         Me.Hide()

         Me.p_IsShown = False
         Me.p_IsHiding = True

      End If

   End Sub

End Class
