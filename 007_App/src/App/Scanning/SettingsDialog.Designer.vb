Namespace App.Scanning
    Partial Class SettingsDialog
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
        Private optionCheckBox1 As OptionCheckBox
        Private optionCheckBox2 As OptionCheckBox
        Private optionCheckBox3 As OptionCheckBox
        Private optionCheckBox4 As OptionCheckBox
        Private optionCheckBox5 As OptionCheckBox
        Private masterCheckBox As OptionCheckBox

    End Class
End Namespace
