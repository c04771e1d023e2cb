''' <summary>
''' Looks up a drive-letter or registry-root name in a fixed table of pairs and returns the value
''' paired with it, matching after trimming and lowercasing the input, with an empty string as the
''' fallback.
''' </summary>
Friend Module AliasTable
    ''' <summary>
    ''' Index 0 of each pair is the key compared with the input and index 1 is the value returned,
    ''' so keys must stay lowercase to be matchable.
    ''' </summary>
    Private m_ConstraintKeysData As String()() = { _
        New String() {"c:", ""}, _
        New String() {"d:", ""}, _
        New String() {"e:", ""}, _
        New String() {"f:", ""}, _
        New String() {"g:", ""}, _
        New String() {"h:", ""}, _
        New String() {"i:", ""}, _
        New String() {"j:", ""}, _
        New String() {"k:", ""}, _
        New String() {"m:", ""}, _
        New String() {"n:", ""}, _
        New String() {"o:", ""}, _
        New String() {"p:", ""}, _
        New String() {"q:", ""}, _
        New String() {"r:", ""}, _
        New String() {"s:", ""}, _
        New String() {"t:", ""}, _
        New String() {"u:", ""}, _
        New String() {"v:", ""}, _
        New String() {"w:", ""}, _
        New String() {"x:", ""}, _
        New String() {"y:", ""}, _
        New String() {"z:", ""}, _
        New String() {"hkey_current_user", ""}, _
        New String() {"hkey_local_machine", ""}, _
        New String() {"hkey_classes_root", ""}, _
        New String() {"hkey_users", ""} _
    }

    ''' <summary>
    ''' Отдает дефолтное значение по имени константы 
    ''' </summary>
    ''' <param name="constantName">имя константы дефолтного значения. Не учитывает регистр</param>
    Public Function Resolve(ByVal constantName As String) As String
        ' Pairs are checked in table order and the first match wins, so a later duplicate key is
        ' never reached; constantName must not be Nothing because Trim is called on it.
        For Each p As String() In m_ConstraintKeysData
            ' Example: " HKEY_Users " becomes "hkey_users" and matches the last pair.
            If constantName.Trim.ToLower = p(0) Then Return p(1)
        Next
        ' Reached when no key matches, for example "hkcu".
        Return ""
    End Function

End Module
