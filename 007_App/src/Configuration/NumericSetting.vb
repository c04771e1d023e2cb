' Keeps one named integer setting whose current value lives in Registry under a key given at
' construction, together with a default, bounds and step that are fixed once built. Every read of
' Value goes to Registry and falls back to the default when nothing is stored, and every write
' stores the number as text under the same key. GetStoredValue repeats that lookup for any key and
' default without needing an instance.
Imports Contracts
Imports Core


Namespace Configuration
''' <summary>
''' Min, max and step are only reported through IIntervalSelecter; the Value setter stores any integer without
''' checking them.
''' </summary>
Public Class NumericSetting
    Implements IIntervalSelecter

    Private settingKey As String
    Private settingName As String
    Private settingDescription As String
    Private maxValue As Integer
    Private minValue As Integer
    Private defaultValue As Integer
    Private stepValue As Integer
    ''' <summary>
    ''' The arguments come in the order default, max, min, step, so the maximum is passed before the
    ''' minimum.
    ''' </summary>
    Public Sub New(ByVal keyText As String, ByVal nameText As String, ByVal descriptionText As String, ByVal defaultNumber As Integer, ByVal maxNumber As Integer, ByVal minNumber As Integer, ByVal stepNumber As Integer)
        settingKey = keyText
        settingName = nameText
        settingDescription = descriptionText
        defaultValue = defaultNumber
        maxValue = maxNumber
        minValue = minNumber
        stepValue = stepNumber
    End Sub

#Region "IIntervalSelecter Members"

    Public ReadOnly Property Name() As String Implements IIntervalSelecter.Name
        Get
            Return settingName
        End Get
    End Property

    Public ReadOnly Property Description() As String Implements IIntervalSelecter.Description
        Get
            Return settingDescription
        End Get
    End Property

    ''' <summary>
    ''' Shared, so callers can read a stored integer for any key without building a setting.
    ''' </summary>
    Public Shared Function GetStoredValue(ByVal key As String, ByVal defaultNumber As Integer) As Integer
        Dim stored = Registry.GetValue(key)
        If stored Is Nothing Then
            Return defaultNumber
        End If
        ' Convert.ToInt32 turns stored text such as "15" into 15, and throws a FormatException
        ' when the text is not a number.
        Return Convert.ToInt32(stored)

    End Function

    Public Property Value() As Integer Implements IIntervalSelecter.Value
        Get
            Dim stored = Registry.GetValue(settingKey)
            If stored Is Nothing Then
                Return defaultValue
            End If
            Return Convert.ToInt32(stored)
        End Get
        Set(ByVal c As Integer)
            ' The number is stored as text, which the getter turns back into an integer with
            ' Convert.ToInt32.
            Registry.SetValue(settingKey, c.ToString())
        End Set
    End Property

    Public ReadOnly Property MaxVal() As Integer Implements IIntervalSelecter.MaxVal
        Get
            Return maxValue
        End Get
    End Property

    Public ReadOnly Property MinVal() As Integer Implements IIntervalSelecter.MinVal
        Get
            Return minValue
        End Get
    End Property

    Public ReadOnly Property [Step]() As Integer Implements IIntervalSelecter.[Step]
        Get
            Return stepValue
        End Get
    End Property

#End Region
End Class
End Namespace
