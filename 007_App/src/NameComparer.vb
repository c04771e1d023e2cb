' Orders FileItemControl instances by their ItemName, for use wherever a sort needs an IComparer.
Imports System.Collections.Generic

Friend Class NameComparer
    Implements IComparer(Of FileItemControl)

    Public Function Compare(ByVal p_left As FileItemControl, ByVal p_right As FileItemControl) As Integer Implements IComparer(Of FileItemControl).Compare
        ' The comparison is case-sensitive (ignoreCase is False) and uses the invariant culture,
        ' so the order does not change with the user's locale.
        Return StringComparer.Create(Globalization.CultureInfo.InvariantCulture, False).Compare(p_left.ItemName, p_right.ItemName)
    End Function

End Class
