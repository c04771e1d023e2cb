Imports Contracts
Imports Core
Imports Panels
Namespace Options
''' <summary>
''' Name and key are fixed to the lock-bars entries, and Description is always Nothing.
''' </summary>
Public Class BoolSetting
    Implements IOption
    Dim settingKey As String

#Region "IOption Members"

    Public ReadOnly Property Name() As String Implements IOption.Name
        Get
            Return Texts.LockBarsName()
        End Get
    End Property

    Public ReadOnly Property Description() As String Implements IOption.Description
        Get
            Return Nothing
        End Get
    End Property

    Public Property Value() As Boolean Implements IOption.Value
        Get
            Return Registry.GetBool(Me.settingKey)
        End Get
        Set(ByVal c As Boolean)
            ' Stores "True" or "False" as text, which Registry.GetBool reads back.
            Registry.SetValue(Me.settingKey, c.ToString())
        End Set
    End Property
    Public Sub New()
        MyBase.New()
        settingKey = Texts.LockBarsKey()
    End Sub
#End Region
End Class
End Namespace
