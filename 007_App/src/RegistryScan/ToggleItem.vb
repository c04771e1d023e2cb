' Holds an in-memory boolean option whose name and description are fixed in the constructor, and
' raises Changed when the option is switched on. Nothing here reads or writes the registry.
Namespace RegistryScan

    Friend Class ToggleItem : Implements IRegistryItem

#Region " Implements "

        ''' <summary>Událost, vznikající po nastavení hodnoty na True.</summary>
        Public Event Changed As EventHandler

#End Region

#Region " Public Interface "

        ''' <summary>Čte hodnotu.</summary>
        Public Function IsEnabled() As Boolean Implements IRegistryItem.IsEnabled
            Return Me.tV
        End Function

        ''' <summary>Zapisuje hodnotu.</summary>
        Public Sub SetEnabled(ByVal value As Boolean) Implements IRegistryItem.SetEnabled
            Me.tV = value
            ' Changed fires on every SetEnabled(True), even when the value was already True, and
            ' never on False, so handlers must tolerate repeated calls. The field is updated
            ' before the event is raised, so a handler that calls IsEnabled sees the new value.
            If value Then
                RaiseEvent Changed(Me, EventArgs.Empty)
            End If
        End Sub

#End Region

#Region " PrivateData "

        ''' <summary>Název tweaku.</summary>
        Private tweakName As String

        ''' <summary>Popis tweaku.</summary>
        Private tweakDesc As String

        ''' <summary>Hodnota tweaku.</summary>
        Private tV As Boolean

#End Region

#Region " Ctor "

        ''' <param name="_tweakName">Název tweaku.</param>
        ''' <param name="_tweakDesc">Popis tweaku.</param>
        ''' <param name="_initialValue">Počáteční hodnota.</param>
        Public Sub New(ByVal _tweakName As String,
                       ByVal _tweakDesc As String,
                       ByVal _initialValue As Boolean)

            tweakName = _tweakName
            tweakDesc = _tweakDesc
            ' The constructor does not raise Changed, even when the initial value is True.
            tV = _initialValue

        End Sub

#End Region

#Region " Abstract Implementation "

        Public Function GetDescription() As String Implements IRegistryItem.GetDescription
            Return tweakDesc
        End Function

        Public Function GetName() As String Implements IRegistryItem.GetName
            Return tweakName
        End Function

#End Region

    End Class

End Namespace
