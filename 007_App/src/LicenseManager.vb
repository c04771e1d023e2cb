' Holds the application's license state: a flag saying whether a key verified, and a TimeBomb
' trial timer used when none did. StartLicenseCheck reads the saved key and id; when no key is
' saved or verification fails, it creates and updates a TimeBomb. TryActivate verifies a newly
' entered pair, saves it only on success, and raises Invalidated in every case so listeners can
' refresh. HasDaysLeft, DaysLeft and IsExpired read that timer.
Imports SeriousBit.Licensing

Public Module LicenseManager

    Private _IsLicensed As Boolean

    Private _TimeBomb As TimeBomb

    Public ActivationKey As String = "mk8wh"

#Region "Events"
    Public Event Invalidated As EventHandler
#End Region

#Region "Framework"
    Public Sub StartLicenseCheck()

        Try

            Dim spawn As String = SettingsStore.a("LicenseKey")
            Dim id As String = SettingsStore.a("LicenseId")

            ' OrElse skips verification entirely when no key has been saved.
            If spawn Is Nothing OrElse Not RegisterSilently(spawn, id) Then

                _TimeBomb = New TimeBomb(10, Theme.al)
                _TimeBomb.Update()

            End If

        Catch ex As Exception
            ErrorLogger.a(ex)
        End Try

    End Sub

    Private Function RegisterSilently(ByVal spawn As String, ByVal id As String) As Boolean

        Try

            ' Any non-empty value under this setting forces the unlicensed state, marks the timer
            ' expired and saves it, and returns False without checking the key.
            If Not String.IsNullOrEmpty(SettingsStore.a("_NorlaRia_CS_Version", Nothing)) Then

                _IsLicensed = False
                _TimeBomb.IsExpired = True
                _TimeBomb.Save()

                Return False

            End If

        Catch ex As Exception
            ErrorLogger.a(ex)
        End Try

        Dim tester As New LicenseVerifier

        ' The result is kept in _IsLicensed, and the key is copied to ActivationKey whether or not
        ' it verified.
        _IsLicensed = tester.a(spawn, id)
        ActivationKey = spawn

        Return _IsLicensed

    End Function

#End Region

#Region "Getters/Setters"

    ''' <summary>
    ''' Parameters come as id then key, the reverse of RegisterSilently's order.
    ''' </summary>
    Public Function TryActivate(ByVal id As String, ByVal spawn As String) As Boolean

        RegisterSilently(spawn, id)

        ' Settings are written only after a successful check, so a failed attempt leaves the
        ' previously saved pair in place.
        If _IsLicensed Then

            Try

                SettingsStore.c("LicenseId", id)
                SettingsStore.c("LicenseKey", spawn)

            Catch ex As Exception
                ErrorLogger.a(ex)
            End Try

        End If

        ' Raised on success and failure alike, with Nothing as sender because a module has no
        ' instance.
        RaiseEvent Invalidated(Nothing, EventArgs.Empty)

        Return _IsLicensed

    End Function

    Public ReadOnly Property HasDaysLeft() As Boolean
        Get
            Try

                If IsLicensed Then
                    Return True
                Else
                    ' When unlicensed, true only while the timer reports at least one day left; an
                    ' exception is logged and counts as no days left.
                    Return _TimeBomb.DaysLeft > 0
                End If

            Catch ex As Exception
                ErrorLogger.a(ex)
                Return False
            End Try
        End Get
    End Property

    Public ReadOnly Property DaysLeft() As Integer
        Get
            If Not (_TimeBomb Is Nothing) Then
                Return _TimeBomb.DaysLeft
            Else
                ' -1 signals that no trial timer was created, as when the saved key verified at
                ' startup.
                Return -1
            End If
        End Get
    End Property

    Public Property IsLicensed() As Boolean
        Get
            Return _IsLicensed
        End Get

        Set(ByVal value As Boolean)
            _IsLicensed = value
        End Set
    End Property

    Public ReadOnly Property IsExpired() As Boolean
        Get
            Return _TimeBomb.IsExpired
        End Get
    End Property

#End Region

End Module
