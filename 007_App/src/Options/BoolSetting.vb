' Exposes one on/off option whose name and Registry key both come from Texts, and reads and writes
' its value in Registry on every access.
Imports Contracts
Imports Core
Imports Panels
Namespace Options
Public Class BoolSetting
    Implements IBooleanTweaker
    Dim settingKey As String

#Region "IBooleanTweaker Members"

    Public ReadOnly Property Name() As String Implements IBooleanTweaker.Name
        Get
            Return Texts.LockBarsName()
        End Get
    End Property

    Public ReadOnly Property Description() As String Implements IBooleanTweaker.Description
        Get
            ' No description is given for this option.
            Return Nothing
        End Get
    End Property

    Public Property Value() As Boolean Implements IBooleanTweaker.Value
        Get
            Return Registry.GetBool(Me.settingKey)
        End Get
        Set(ByVal c As Boolean)
            ' Boolean.ToString stores the text "True" or "False".
            Registry.SetValue(Me.settingKey, c.ToString())
        End Set
    End Property
    Public Sub New()
        MyBase.New()
        ' The key is fixed here, so every instance reads and writes the same Registry entry.
        settingKey = Texts.LockBarsKey()
    End Sub
#End Region
End Class
End Namespace
