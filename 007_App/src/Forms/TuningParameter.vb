' Describes one integer tuning value for IIntervalSelecter: its name, description and allowed
' range with a step. Value is not stored in the object. The getter reads it from Messages.NR by
' key, falling back to the default when NR returns Nothing. The setter passes the key and the
' value's text to Messages.WO. ReadIntSetting applies the same read rule to any key.
Namespace Forms

   Public Class TuningParameter
      Implements IIntervalSelecter

      Private _key As String
      Private _name As String
      Private _description As String
      Private _defaultValue As Integer
      Private _maxVal As Integer
      Private _minVal As Integer
      Private _step As Integer

      ''' <summary>
      ''' Note the argument order, with maxVal before minVal. Nothing checks that min is at most max
      ''' or that the default lies in that range.
      ''' </summary>
      Public Sub New(ByVal key As String, ByVal name As String, ByVal description As String, ByVal defaultValue As Integer, ByVal maxVal As Integer, ByVal minVal As Integer, ByVal stepSize As Integer)
         Me._key = key
         Me._name = name
         Me._description = description
         Me._defaultValue = defaultValue
         Me._maxVal = maxVal
         Me._minVal = minVal
         Me._step = stepSize
      End Sub

      Public ReadOnly Property Name() As String Implements IIntervalSelecter.Name
         Get
            Return Me._name
         End Get
      End Property

      Public ReadOnly Property Description() As String Implements IIntervalSelecter.Description
         Get
            Return Me._description
         End Get
      End Property

      ''' <summary>
      ''' Each get reads anew, with no caching, and the result is not limited to MinVal..MaxVal.
      ''' </summary>
      Public Property Value() As Integer Implements IIntervalSelecter.Value
         Get
            Dim setting As Object = __n6b86b273ff34fce19d6b804e.Messages.NR(Me._key)
            If setting Is Nothing Then
               Return Me._defaultValue
            End If
            ' Convert.ToInt32 parses text such as "42" to 42 and throws FormatException for
            ' non-numeric text.
            Return Convert.ToInt32(setting)
         End Get
         Set(ByVal newValue As Integer)
            ' The value is passed as decimal text, so 15 becomes "15".
            __n6b86b273ff34fce19d6b804e.Messages.WO(Me._key, newValue.ToString())
         End Set
      End Property

      Public ReadOnly Property MaxVal() As Integer Implements IIntervalSelecter.MaxVal
         Get
            Return Me._maxVal
         End Get
      End Property

      Public ReadOnly Property MinVal() As Integer Implements IIntervalSelecter.MinVal
         Get
            Return Me._minVal
         End Get
      End Property

      Public ReadOnly Property [Step]() As Integer Implements IIntervalSelecter.[Step]
         Get
            Return Me._step
         End Get
      End Property

      ''' <summary>
      ''' Same read rule as the Value getter, usable without an instance.
      ''' </summary>
      Public Shared Function ReadIntSetting(ByVal key As String, ByVal defaultValue As Integer) As Integer
         Dim setting As Object = __n6b86b273ff34fce19d6b804e.Messages.NR(key)
         If setting Is Nothing Then
            Return defaultValue
         End If
         Return Convert.ToInt32(setting)
      End Function

   End Class

End Namespace
