Imports NorlaRia.Base

''' <summary>
''' The program's settings by name for 001, 007 and 009, kept by NorlaRia.Base's SettingsManager
''' (the user's registry key of the program, written at once).
''' </summary>
Public Module SettingsStore

    ''' <summary>Start-up call of 001; the store's key is fixed by SettingsManager.</summary>
    Public Sub a(ByVal company As String, ByVal product As String, ByVal id As Guid)
    End Sub

    ''' <summary>Start-up and shut-down calls of 009; values are read and written at once.</summary>
    Public Sub Load()
    End Sub

    Public Sub Save()
    End Sub

    Public Function Read(ByVal key As String) As Object
        Return SettingsManager.GetValue(key)
    End Function

    Public Sub Write(ByVal key As String, ByVal value As Object)
        SettingsManager.Write(key, Convert.ToString(value))
    End Sub

    Public Function c(ByVal key As String) As Object
        Return Read(key)
    End Function

    Public Sub c(ByVal key As String, ByVal value As String)
        Write(key, value)
    End Sub

    Public Function a(ByVal key As String, Optional ByVal defaultValue As String = Nothing) As String
        Dim value As Object = Read(key)
        Return If(value Is Nothing, defaultValue, Convert.ToString(value))
    End Function

    Public Function b(ByVal key As String) As Boolean
        Return d(key, False)
    End Function

    Public Function d(Of T)(ByVal key As String, ByVal defaultValue As T) As T
        Dim value As Object = Read(key)
        If value Is Nothing Then Return defaultValue
        Try
            Return CType(Convert.ChangeType(value, GetType(T)), T)
        Catch ex As Exception
            Return defaultValue
        End Try
    End Function

    Public Sub c(Of T)(ByVal key As String, ByVal value As T)
        Write(key, value)
    End Sub

    Public Function GetSetting(Of T)(ByVal key As String, ByVal defaultValue As T) As T
        Return d(key, defaultValue)
    End Function

    Public Sub SetSetting(Of T)(ByVal key As String, ByVal value As T)
        Write(key, value)
    End Sub

    ''' <summary>The stored value of an option, or Nothing when it was never set.</summary>
    Public Function FindOption(ByVal key As String) As Object
        Return Read(key)
    End Function

    Public Function IsEnabled(ByVal key As String) As Boolean
        Return d(key, False)
    End Function

    Public Sub SetEnabled(ByVal key As String, ByVal value As String)
        Write(key, value)
    End Sub

    ''' <summary>The names of the subkeys of the program's settings key.</summary>
    Public Function GetSubKeyNames() As String()
        Using key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\" & CONSTS.COMPANY_NAME & "\" & CONSTS.PROGRAM_NAME)
            Return If(key Is Nothing, New String() {}, key.GetSubKeyNames())
        End Using
    End Function

    Public Function ReadInteger(ByVal key As String, ByVal defaultValue As Integer) As Integer
        Return d(key, defaultValue)
    End Function

End Module
