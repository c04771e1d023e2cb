Imports Microsoft.Win32

Namespace App.Preferences
    ''' <summary>
    ''' Exposes one boolean registry flag in the current-user hive through IFlagSource, with reads
    ''' and writes going through the inherited BooleanStore.
    ''' </summary>
    Public Class CurrentUserAltFlag
        Inherits RegistryFlagBase
        Implements IFlagSource

        ''' <summary>
        ''' The name returned here comes from KeyNames.CharmsHintText, not from the value name that
        ''' ReadEnabled and WriteEnabled use.
        ''' </summary>
        Public Function ValueName() As String Implements IFlagSource.ValueName
            Return KeyNames.CharmsHintText()
        End Function

        ''' <summary>
        ''' Returns Nothing, so callers must accept a missing description.
        ''' </summary>
        Public Function Description() As String Implements IFlagSource.Description
            Return Nothing
        End Function

        Public Function ReadEnabled() As Boolean Implements IFlagSource.ReadEnabled
            ' Reassigned on every call, so each read and write targets the current-user hive
            ' whatever order the methods run in.
            ContainerForTweaks = Registry.CurrentUser
            ' Returned as stored, uninverted, and WriteEnabled below stores NewState unchanged.
            Return BooleanStore.Value(KeyNames.CurrentUserKey(), KeyNames.DisableCharmsHintValue())
        End Function

        Public Sub WriteEnabled(ByVal NewState As Boolean) Implements IFlagSource.WriteEnabled
            ContainerForTweaks = Registry.CurrentUser
            ' Uses the same key and value name as ReadEnabled, so a later read returns what was
            ' written here.
            BooleanStore.Value(KeyNames.CurrentUserKey(), KeyNames.DisableCharmsHintValue(), NewState)
        End Sub
    End Class
End Namespace
