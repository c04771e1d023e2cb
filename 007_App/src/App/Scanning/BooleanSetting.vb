' Exposes one saved on/off option through IFlagSource. The label text comes from ResourceText, and
' the value is read from and written to ConfigStore under a key that the constructor fixes.
Namespace App.Scanning
    Public Class BooleanSetting
        Implements IFlagSource

        Private valueKey As String

#Region " Kontruktor "

        Public Sub New()
            valueKey = ResourceText.DebugScriptsKey()
        End Sub

#End Region

#Region " Implementovane metody "

        Public Function GetText() As String Implements IFlagSource.GetText

            Return ResourceText.DebugScriptsText()

        End Function

        Public Function GetToolTip() As String Implements IFlagSource.GetToolTip

            Return Nothing

        End Function

        Public Function GetValue() As Boolean Implements IFlagSource.GetValue
            Return ConfigStore.ReadFlag(valueKey)
        End Function

        Public Sub SetValue(ByVal value As Boolean) Implements IFlagSource.SetValue
            ' Written under the same key that GetValue reads, as the Boolean's text form.
            ConfigStore.WriteText(valueKey, value.ToString())
        End Sub

#End Region

    End Class
End Namespace
