' Reads every value under two fixed subkeys of HKEY_LOCAL_MACHINE and reports an entry through O9
' when its data is missing or when k.dy accepts the path built from it. StartScan passes control
' to ScanRegistry, which runs the two passes one after the other with the same logic. The
' registryKey field holds the open key only during a pass, and Finally closes and clears it before
' the next pass opens its key.
Imports Microsoft.Win32

Namespace Scanner
    ''' <summary>
    ''' Scanner, ktory kontroluje cesty programov zapisane v registroch
    ''' </summary>
    Public Class RegistryScanner
        Inherits c

        Private registryKey As RegistryKey
        Private currentValueName As String

#Region "Hladanie"
        ''' <summary>
        ''' Spusta skenovanie
        ''' </summary>
        Protected Overrides Sub StartScan()
            ScanRegistry()
        End Sub
        Public Sub ScanRegistry()
            OB().Text = bq.akg
            OB().Refresh()
            OZ()
            Dim v1, v2 As String
            Try
                ' If this subkey does not exist, OpenSubKey returns Nothing and GetValueNames then
                ' throws. The outer Catch hands that exception on, and the second pass still runs.
                registryKey = Registry.LocalMachine.OpenSubKey(bq.akh)
                For Each vabc As String In registryKey.GetValueNames
                    currentValueName = vabc
                    OB().Text = bq.aki & currentValueName
                    OB().Refresh()
                    OZ()
                    Try
                        ' A missing value comes back as bq.sx. Data that cannot be converted to
                        ' String throws here, the inner Catch handles it, and the loop moves on to
                        ' the next name.
                        v1 = CType(registryKey.GetValue(currentValueName, bq.sx), String)
                        If v1 = bq.sx Then
                            O9(bq.xy, bq.akh, currentValueName, bq.sx, bq.akj)
                        Else
                            ' The data and the value name are joined with bq.uf, and the separator
                            ' is added only when the data does not already end with it, so it is
                            ' never doubled.
                            If v1.EndsWith(bq.uf) Then v2 = v1 & currentValueName Else v2 = v1 & bq.uf & currentValueName
                            If k.dy(v2) Then O9(bq.xy, bq.akh, currentValueName, v1, bq.akj)
                        End If
                    Catch ex As w
                        ' Exceptions of type w pass straight through both levels. Every other
                        ' exception goes to the handler, and the scan continues.
                        Throw
                    Catch ex As Exception
                        __n5feceb66ffc86f38d952786c.__n4978fd031fb47e797a7e3464.__n6b86b273ff34fce19d6b804e(ex)
                    End Try
                Next
            Catch ex As w
                Throw
            Catch ex As Exception
                __n5feceb66ffc86f38d952786c.__n4978fd031fb47e797a7e3464.__n6b86b273ff34fce19d6b804e(ex)
            Finally
                If registryKey IsNot Nothing Then registryKey.Close() : registryKey = Nothing
            End Try
            Try
                ' The second pass is identical to the first, but it reads bq.akk and uses bq.akl
                ' as the status prefix.
                registryKey = Registry.LocalMachine.OpenSubKey(bq.akk)
                For Each vabc As String In registryKey.GetValueNames
                    currentValueName = vabc
                    OB().Text = bq.akl & currentValueName
                    OB().Refresh()
                    OZ()
                    Try
                        v1 = CType(registryKey.GetValue(currentValueName, bq.sx), String)
                        If v1 = bq.sx Then
                            O9(bq.xy, bq.akk, currentValueName, bq.sx, bq.akj)
                        Else
                            If v1.EndsWith(bq.uf) Then v2 = v1 & currentValueName Else v2 = v1 & bq.uf & currentValueName
                            If k.dy(v2) Then O9(bq.xy, bq.akk, currentValueName, v1, bq.akj)
                        End If
                    Catch ex As w
                        Throw
                    Catch ex As Exception
                        __n5feceb66ffc86f38d952786c.__n4978fd031fb47e797a7e3464.__n6b86b273ff34fce19d6b804e(ex)
                    End Try
                Next
            Catch ex As w
                Throw
            Catch ex As Exception
                __n5feceb66ffc86f38d952786c.__n4978fd031fb47e797a7e3464.__n6b86b273ff34fce19d6b804e(ex)
            Finally
                If registryKey IsNot Nothing Then registryKey.Close() : registryKey = Nothing
            End Try

        End Sub

#End Region

    End Class
End Namespace
