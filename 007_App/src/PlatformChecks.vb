''' <summary>
''' Identifies the running platform as a string and tests it against fixed values. DetectPlatform
''' reads Environment.OSVersion and first checks the platform name. It then branches on the version
''' numbers, either the minor number alone or the major number followed by the minor, and returns a
''' value from [Module].Decode for each recognised case. When nothing matches, it returns a fallback
''' value. The three Matches functions each call DetectPlatform again and compare its result to a
''' Decode value selected by a different numeric argument.
''' </summary>
Public Class PlatformChecks

    Public Shared Function MatchesCodeFifteen() As Boolean
        ' String.Equals with two strings is ordinal and case-sensitive.
        Return String.Equals(DetectPlatform(), [Module].Decode("", 15))
    End Function

    Public Shared Function MatchesCodeEleven() As Boolean
        Return String.Equals(DetectPlatform(), [Module].Decode("", 11))
    End Function

    Public Shared Function MatchesCodeOne() As Boolean
        Return String.Equals(DetectPlatform(), [Module].Decode("", 1))
    End Function

    Public Shared Function DetectPlatform() As String
        Dim os As OperatingSystem = Environment.OSVersion
        Dim platform As String = os.Platform.ToString()

        If platform = [Module].Decode("", 0) Then
            ' A minor version other than 0, 10 or 90 leaves the Select and reaches the fallback
            ' return.
            Select Case os.Version.Minor
                Case 0
                    Return [Module].Decode("", 0)
                Case 10
                    ' Revision is compared as its decimal string form, not as a number.
                    If os.Version.Revision.ToString() = [Module].Decode("", 0) Then
                        Return [Module].Decode("", 0)
                    Else
                        Return [Module].Decode("", 0)
                    End If
                Case 90
                    Return [Module].Decode("", 0)
            End Select
        ElseIf platform = [Module].Decode("", 0) Then
            Select Case os.Version.Major
                Case 3
                    Return [Module].Decode("", 0)
                Case 4
                    Return [Module].Decode("", 0)
                Case 5
                    ' For major version 5 or 6, an unlisted minor number falls through to the
                    ' fallback return.
                    Select Case os.Version.Minor
                        Case 0
                            Return [Module].Decode("", 0)
                        Case 1
                            Return [Module].Decode("", 0)
                        Case 2
                            Return [Module].Decode("", 0)
                    End Select
                Case 6
                    Select Case os.Version.Minor
                        Case 0
                            Return [Module].Decode("", 0)
                        Case 1
                            Return [Module].Decode("", 0)
                    End Select
            End Select
        End If

        ' This fallback is reached for any platform or version combination not matched above.
        Return [Module].Decode("", 0)
    End Function

End Class
