Namespace App.Scanning
    Partial Class WarningDialog
        Inherits FormBase

        ''' <summary>
        '''     Uvolneni zdroju alokovanych pro komponent
        ''' </summary>
        ''' <param name="disposing"></param>
        ''' <remarks></remarks>
        Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                If components Is Nothing = False Then
                    components.Dispose()
                End If
            End If
            MyBase.Dispose(disposing)
        End Sub

        Private components As System.ComponentModel.IContainer

    End Class
End Namespace
