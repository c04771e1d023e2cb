' Describes one integer option kept through SettingsManager. The constructor fixes its key, labels
' and default, plus the bounds and step a caller can present. Value reads and writes the stored
' entry on every access rather than keeping a copy. ReadSetting applies the same read rule to any
' key without needing an instance.
Namespace RegistryCleanup
    Public Class IntegerSetting
        Implements ISettingItem

        ''' <summary>
        ''' Settings key used by both Value accessors, so every read and write of this option goes
        ''' through it.
        ''' </summary>
        Private m_Key As String
        Private m_DisplayName As String
        Private m_Description As String
        ''' <summary>
        ''' Returned by Value whenever SettingsManager holds nothing for m_Key.
        ''' </summary>
        Private m_DefaultValue As Integer
        Private m_LowerBound As Integer
        Private m_UpperBound As Integer
        Private m_Increment As Integer

        Public Sub New(ByVal key As String, ByVal displayName As String, ByVal description As String, ByVal defaultValue As Integer, ByVal lowerBound As Integer, ByVal upperBound As Integer, ByVal increment As Integer)
            m_Key = key
            m_DisplayName = displayName
            m_Description = description
            m_DefaultValue = defaultValue
            m_LowerBound = lowerBound
            m_UpperBound = upperBound
            m_Increment = increment
        End Sub

        Public ReadOnly Property DisplayName() As String Implements ISettingItem.DisplayName
            Get
                Return m_DisplayName
            End Get
        End Property

        Public ReadOnly Property Description() As String Implements ISettingItem.Description
            Get
                Return m_Description
            End Get
        End Property

        ''' <summary>
        ''' Get returns m_DefaultValue when nothing is stored and otherwise converts the stored
        ''' object, so a stored "7" yields 7. A stored entry that is not numeric makes
        ''' Convert.ToInt32 throw. Set stores the text form of the number and does not compare it
        ''' with LowerBound or UpperBound.
        ''' </summary>
        Public Property Value() As Integer Implements ISettingItem.Value
            Get
                Dim stored As Object = NorlaRia.Base.SettingsManager.GetValue(m_Key)
                If stored Is Nothing Then
                    Return m_DefaultValue
                End If
                Return Convert.ToInt32(stored)
            End Get
            Set(ByVal value As Integer)
                NorlaRia.Base.SettingsManager.Write(m_Key, value.ToString())
            End Set
        End Property

        Public ReadOnly Property LowerBound() As Integer Implements ISettingItem.LowerBound
            Get
                Return m_LowerBound
            End Get
        End Property

        Public ReadOnly Property UpperBound() As Integer Implements ISettingItem.UpperBound
            Get
                Return m_UpperBound
            End Get
        End Property

        Public ReadOnly Property Increment() As Integer Implements ISettingItem.Increment
            Get
                Return m_Increment
            End Get
        End Property

        ''' <summary>
        ''' Uses the same lookup as the Value getter. For example, ReadSetting(key, 5) returns 5
        ''' when the key has no stored value.
        ''' </summary>
        Public Shared Function ReadSetting(ByVal key As String, ByVal defaultValue As Integer) As Integer
            Dim stored As Object = NorlaRia.Base.SettingsManager.GetValue(key)
            If stored Is Nothing Then
                Return defaultValue
            End If
            Return Convert.ToInt32(stored)
        End Function
    End Class
End Namespace
