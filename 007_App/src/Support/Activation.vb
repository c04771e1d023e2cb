' What the activation dialog (Dialogs2.EntryDialog) calls and nothing in the repository holds: its fix call is the
' licence check, its result the licence state, and the messages, links and name it shows.

''' <summary>The activation dialog's calls into the licence check (LicenseManager).</summary>
Public NotInheritable Class ShellCommandFixer
    ''' <summary>Checks the id and key through LicenseManager.TryActivate, which stores them only when accepted; a refusal is logged.</summary>
    Public Shared Function FixObsoleteClassEntry(ByVal id As String, ByVal key As String) As Boolean
        Dim accepted As Boolean = LicenseManager.TryActivate(id, key)
        If Not accepted Then ErrorLogger.d("Activation refused: the licence key for id '" & id & "' was not accepted.")
        Return accepted
    End Function

    Public Shared Sub SetFixResult(ByVal value As Boolean)
        LicenseManager.IsLicensed = value
    End Sub
End Class

''' <summary>The activation dialog's messages.</summary>
Partial Public Class ErrorReporter
    Public Shared Sub DisplayWarning(ByVal text As String)
        ShowWarning(String.Empty, text)
    End Sub

    Public Shared Sub DisplayInfo(ByVal text As String, ByVal title As String)
        ErrorLogger.a(text, title)
    End Sub

    Public Shared Sub DisplayProblemMsgBox(ByVal text As String)
        ErrorLogger.b(text)
    End Sub
End Class

''' <summary>The activation dialog's buy link (the purchase page, Theme.g) and the product name it thanks for (both hidden, String.Empty).</summary>
Partial Public Class AppColors
    Public Shared ReadOnly Property AdvertiserInfo As String
        Get
            Return Theme.g
        End Get
    End Property

    Public Shared ReadOnly Property EntryFixed As String
        Get
            Return Theme.ProductTitle
        End Get
    End Property
End Class
