''' <summary>
''' Integer setting exposed through IIntervalSelecter: title, summary, limits and step are fixed by
''' the constructor, which takes maxValue before minValue, while Value reads and writes the settings
''' store under the given key. A read converts the stored object with Convert.ToInt32 and falls back
''' to the default only when nothing is stored, so stored values are not clamped to the limits; a
''' write stores the number as text. GetValue and d both return Value. With default 30 and no entry,
''' Value gives 30; after Value = 45 the store holds "45" and reads give 45.
''' </summary>
Public Class RegistrySetting
   Implements IIntervalSelecter

   Private m_Key As String
   Private m_Title As String
   Private m_Summary As String
   Private m_DefaultValue As Integer
   Private m_MinValue As Integer
   Private m_MaxValue As Integer
   Private m_StepSize As Integer

   Public Sub New(ByVal key As String, ByVal title As String, ByVal summary As String, ByVal defaultValue As Integer, ByVal maxValue As Integer, ByVal minValue As Integer, ByVal stepSize As Integer)
      m_Key = key
      m_Title = title
      m_Summary = summary
      m_DefaultValue = defaultValue
      m_MaxValue = maxValue
      m_MinValue = minValue
      m_StepSize = stepSize
   End Sub

   Public ReadOnly Property Title() As String Implements IIntervalSelecter.Name
      Get
         Return m_Title
      End Get
   End Property

   Public ReadOnly Property Summary() As String Implements IIntervalSelecter.Description
      Get
         Return m_Summary
      End Get
   End Property

   Public Property Value() As Integer Implements IIntervalSelecter.Value
      Get
         Dim stored As Object = SettingsStore.c(m_Key)

         If Not (stored Is Nothing) Then
            Return Convert.ToInt32(stored)
         Else
            Return m_DefaultValue
         End If
      End Get
      Set(ByVal value As Integer)
         SettingsStore.c(m_Key, value.ToString())
      End Set
   End Property

   Public ReadOnly Property MinValue() As Integer Implements IIntervalSelecter.MinVal
      Get
         Return m_MinValue
      End Get
   End Property

   Public ReadOnly Property MaxValue() As Integer Implements IIntervalSelecter.MaxVal
      Get
         Return m_MaxValue
      End Get
   End Property

   Public ReadOnly Property StepSize() As Integer Implements IIntervalSelecter.Step
      Get
         Return m_StepSize
      End Get
   End Property

   Public Function GetValue() As Integer
      Return Value
   End Function

   Public Function d() As Integer
      Return Value
   End Function

End Class
