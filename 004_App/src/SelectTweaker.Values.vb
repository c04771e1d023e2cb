' The other half of SelectTweaker: its name, description and the five choices it offers.
Partial Public Class SelectTweaker
    Public Sub New()
        MyBase.New(New NoneOption(), New StandardOption(), New ReducedOption(), New ExtendedOption(), New FullOption())
    End Sub

    Public ReadOnly Property Name As String Implements NorlaRia.Interfaces.ISelectTweaker.Name
        Get
            Return String.Empty
        End Get
    End Property

    Public ReadOnly Property Description As String Implements NorlaRia.Interfaces.ISelectTweaker.Description
        Get
            Return Nothing
        End Get
    End Property

    Private ReadOnly Property Choices As NorlaRia.Interfaces.IBooleanTweaker() Implements NorlaRia.Interfaces.ISelectTweaker.Values
        Get
            Return Values
        End Get
    End Property
End Class
