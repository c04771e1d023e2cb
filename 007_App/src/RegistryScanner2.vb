' Walks registry trees and records entries through the inherited AddEntry when a value name, its
' string data, or a whole key subtree passes one of the inherited or external checks. Execute runs
' the passes in a fixed order: two key lists under the local machine hive first, then a
' depth-first walk of the Software tree of the current user, then of the local machine. The walks
' share the inherited ProgramKey, InstallPath and ValueName fields, and each step overwrites them,
' so they hold only the latest step's values. Most steps report their path through SetStatusText
' and call CheckCancelled. The outer handlers rethrow PanelException, while any other exception is
' logged and the walk goes on with the next key or value.
Imports Microsoft.Win32
Imports System.Text.RegularExpressions

Public Class RegistryScanner2
    Inherits RegistryScanner

    ''' <summary>
    ''' Running AND of HasNonNullValue over one subtree in ScanLocalMachine: it is set True before
    ''' each subtree, cleared by the first key that fails, and never set back to True by the walk
    ''' itself.
    ''' </summary>
    Private SubKeyHasReturned As Boolean

    Public Sub New()
        ' Sets the inherited AddEnabled flag for every instance.
        AddEnabled = True
    End Sub

    ''' <summary>
    ''' Copies letters, digits, the punctuation listed in IsNotLetter and Cyrillic characters
    ''' unchanged, and passes every other character, one at a time, through DecodeString.
    ''' DecodeString only rotates ASCII letters, which are already copied here, so a string such as
    ''' "ab c" comes back with its space passed through DecodeString and unchanged. Returns "" after
    ''' a logged non-panel exception.
    ''' </summary>
    Private Shared Function UnicodeEncode(ByVal Str As String) As String

        Try
            Dim result As String = "", c As Char, flag As Boolean
            For Each c In Str

                flag = IsSeparatorChar(c)
                If flag Then
                    result = result & c
                Else
                    result = result & DecodeString(c)
                End If
            Next
            Return result
        Catch ex As PanelException
            Throw
        Catch ex As Exception
            ErrorLogger.Log(ex)
        End Try
        Return ""

    End Function

    ''' <summary>
    ''' True for any character that IsNotLetter or OnProgress matches; an exception from either
    ''' check is logged and treated as False.
    ''' </summary>
    Public Overloads Shared Function IsSeparatorChar(ByVal c As Char) As Boolean

        Try
            If IsNotLetter(c) OrElse OnProgress(c) Then
                Return True
            End If
        Catch ex As PanelException
            Throw
        Catch ex As Exception
            ErrorLogger.Log(ex)
        End Try
        Return False

    End Function

    Public Shared Function IsNotLetter(ByVal c As Char) As Boolean
        ' Despite the name, the class matches ASCII letters and digits as well as the listed
        ' punctuation; space, the double quote and all non-ASCII characters do not match.
        Return System.Text.RegularExpressions.Regex.IsMatch(c.ToString(), "[0-9a-zA-Z`\'?~!@#$%\^&\*\(\)\+\-\={}\|\[\]:;<>,./_\\]+")
    End Function

    Public Overloads Shared Function OnProgress(ByVal c As Char) As Boolean
        ' Matches the Cyrillic ranges А–Я and а–я; Ё and ё lie outside them and give False.
        Return System.Text.RegularExpressions.Regex.IsMatch(c.ToString(), "[А-Яа-я]+")
    End Function

    ''' <summary>
    ''' True when the text contains uppercase "RU" anywhere or equals one of the listed names
    ''' exactly; the comparison is case-sensitive, so "Ru" gives False while "Rus" gives True.
    ''' ModifyActiveSetupChildGo uses it to skip a key together with its whole subtree.
    ''' </summary>
    Private Shared Function IsUnicode(ByVal Str As String) As Boolean
        If Str.Contains("RU") Then Return True
        Select Case Str
            Case "S_RU" : Return True
            Case "P_RU" : Return True
            Case "P3_RU" : Return True
            Case "R_RU" : Return True
            Case "T_RU" : Return True
            Case "D_RU" : Return True
            Case "MI_RU" : Return True
            Case "REG_RUSSIAN" : Return True
            Case "REG_RUSRUS" : Return True
            Case "PlsRAR371_RU" : Return True
            Case "licrus" : Return True
            Case "runtimeru" : Return True
            Case "game_rus" : Return True
            Case "PM_RUS" : Return True
            Case "rus" : Return True
            Case "ru" : Return True
            Case "RUS_1" : Return True
            Case "RUS_Text" : Return True
            Case "RUS_SkinPro.dll" : Return True
            Case "langCaptionRuss" : Return True
            Case "CYR2" : Return True
            Case "CYR" : Return True
            Case "RUSFAQ" : Return True
            Case "cyrrilic" : Return True
            Case "Rus" : Return True
            Case "rus.lng" : Return True
            Case "rus99u" : Return True
            Case "EmachinesLaptop" : Return True
            Case "0419" : Return True
            Case "rustat" : Return True
            Case "Русский" : Return True
            Case "Русский_1" : Return True
            Case "Русский_99u" : Return True
            Case "Russian_Text" : Return True
            Case "RUS_1.BMP" : Return True
            Case "русские" : Return True
            Case "Russian_1" : Return True
            Case "Russian_2" : Return True
            Case "CyrString" : Return True
            Case "(Default)" : Return True
            Case "Desktop" : Return True
            Case "Page" : Return True
            Case Else : Return False
        End Select
    End Function

    ''' <summary>
    ''' Applies ROT13 to ASCII letters: a–m and A–M move 13 forward and n–z and N–Z move 13 back, so
    ''' "a" becomes "n" and "N" becomes "A"; every other character is rebuilt from its Asc code with
    ''' ChrW.
    ''' </summary>
    Private Shared Function DecodeString(ByVal str As String) As String
        Try
            Dim res As String = "", i As Integer
            For i = 0 To str.Length - 1
                Dim c As Char = Convert.ToChar(str.Substring(i, 1))
                Dim ord As Integer = Asc(c)

                If (ord >= Asc("a") And ord <= Asc("m")) Then
                    ord += 13
                ElseIf (ord >= Asc("n") And ord <= Asc("z")) Then
                    ord -= 13
                ElseIf (ord >= Asc("A") And ord <= Asc("M")) Then
                    ord += 13
                ElseIf (ord >= Asc("N") And ord <= Asc("Z")) Then
                    ord -= 13
                End If

                res &= ChrW(ord)
            Next
            Return res
        Catch ex As PanelException
            Throw
        Catch ex As Exception
            ErrorLogger.Log(ex)
        End Try
        Return ""

    End Function

    ''' <summary>
    ''' Adds a bare "X" entry for path, with the remaining fields empty, when the inherited
    ''' ContainsSubKeyValue check holds for it.
    ''' </summary>
    Private Sub ModifyRunOnceCopyMode(ByVal basekey As Microsoft.Win32.RegistryKey, ByVal path As String)
        Try
            If ContainsSubKeyValue(basekey, path) Then
                AddEntry("X", path, "", "", "", "")
            End If
        Catch ex As PanelException
            Throw
        Catch ex As Exception
            ErrorLogger.Log(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Depth-first: each descendant key of path is checked with ModifyRunOnceCopyMode before its
    ''' own children are visited. A missing base key or subkey ends the branch quietly, and an error
    ''' in one child is logged before the loop moves to the next sibling.
    ''' </summary>
    Private Sub ModifyRunOnceDir(ByVal basekey As Microsoft.Win32.RegistryKey, ByVal path As String)
        Try
            If basekey Is Nothing Then Exit Sub
            Dim regobj As Microsoft.Win32.RegistryKey = basekey.OpenSubKey(path, False)
            If regobj Is Nothing Then Exit Sub
            For Each container As String In regobj.GetSubKeyNames
                Try
                    ModifyRunOnceCopyMode(basekey, path & "\" & container)
                    ModifyRunOnceDir(basekey, path & "\" & container)
                Catch ex As PanelException
                    Throw
                Catch ex As Exception
                    ErrorLogger.Log(ex)
                End Try
            Next
        Catch ex As PanelException
            Throw
        Catch ex As Exception
            ErrorLogger.Log(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Looks at each value of the key at path and adds an entry when the value name, or failing
    ''' that its string data, passes CommandPathResolver.IsInstalledProgram.
    ''' </summary>
    Private Sub ModifyRunOnceDirBase(ByVal basekey As Microsoft.Win32.RegistryKey, ByVal path As String)
        Try
            SetStatusText("" & path)
            ' Opened read-only into the shared ProgramKey, which recursive callers overwrite; a
            ' missing key ends the call with nothing added.
            ProgramKey = basekey.OpenSubKey(path, False)
            If ProgramKey Is Nothing Then Exit Sub

            Dim RegValue As String
            Dim ValueNames As String() = ProgramKey.GetValueNames

            Dim I As Integer = 0
            While I < ValueNames.Length
                RegValue = ValueNames(I)
                Try
                    ' Only String and ExpandString data are read as a path; any other kind, or a
                    ' read error, leaves InstallPath empty so the data test below is skipped.
                    If ProgramKey.GetValueKind(RegValue) <> Microsoft.Win32.RegistryValueKind.String AndAlso _
                    ProgramKey.GetValueKind(RegValue) <> Microsoft.Win32.RegistryValueKind.ExpandString Then
                        InstallPath = ""
                    Else
                        InstallPath = CStr(ProgramKey.GetValue(RegValue))
                    End If
                Catch ex As Exception
                    ErrorLogger.Log(ex)
                    InstallPath = ""
                End Try
                Try
                    ' The value name is tested first and the data only when the name fails, so
                    ' each value is added at most once.
                    If CommandPathResolver.IsInstalledProgram(RegValue) Then
                        AddEntry(basekey.Name, path, RegValue, InstallPath, "\", "\")
                        CheckCancelled()
                    ElseIf InstallPath <> "" AndAlso CommandPathResolver.IsInstalledProgram(InstallPath) Then
                        AddEntry(basekey.Name, path, RegValue, InstallPath, "\", "\")
                        CheckCancelled()
                    End If
                Catch ex As Exception
                    ErrorLogger.Log(ex)
                End Try
                I += 1
            End While
        Catch ex As PanelException
            Throw
        Catch ex As Exception
            ErrorLogger.Log(ex)
        End Try
    End Sub

    ''' <summary>
    ''' ANDs HasNonNullValue for path into SubKeyHasReturned; a logged failure leaves the flag as it
    ''' was.
    ''' </summary>
    Private Sub ModifyRunOnceDirChildGo(ByVal basekey As Microsoft.Win32.RegistryKey, ByVal path As String)
        Try
            SubKeyHasReturned = SubKeyHasReturned And HasNonNullValue(basekey, path)
        Catch ex As PanelException
            Throw
        Catch ex As Exception
            ErrorLogger.Log(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Walks every descendant of path depth-first and applies ModifyRunOnceDirChildGo to each key
    ''' before its children, so SubKeyHasReturned stays True only if all descendants pass.
    ''' </summary>
    Private Sub ModifyRunOnceDirChild(ByVal basekey As Microsoft.Win32.RegistryKey, ByVal path As String)
        Try
            If basekey Is Nothing Then Exit Sub
            Dim regobj As Microsoft.Win32.RegistryKey = basekey.OpenSubKey(path, False)
            If regobj Is Nothing Then Exit Sub
            Dim subkeynames As String() = regobj.GetSubKeyNames

            Dim index As Integer = 0
            While index < subkeynames.Length
                Dim subkeyname As String = subkeynames(index)
                Try
                    ModifyRunOnceDirChildGo(basekey, path & "\" & subkeyname)
                    ModifyRunOnceDirChild(basekey, path & "\" & subkeyname)
                Catch ex As PanelException
                    Throw
                Catch ex As Exception
                    ErrorLogger.Log(ex)
                End Try
                index += 1
            End While
        Catch ex As PanelException
            Throw
        Catch ex As Exception
            ErrorLogger.Log(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Recursively visits every descendant of path that IsUnicode does not exclude; an excluded key
    ''' is not entered, so none of its descendants are scanned. A key whose path ends in "rastapi"
    ''' (case-insensitive) has its value names scanned by ScanValueEntries, and any other key has
    ''' its values scanned by ModifyRunOnceDirBase.
    ''' </summary>
    Private Sub ModifyActiveSetupChildGo(ByVal basekey As Microsoft.Win32.RegistryKey, ByVal path As String)
        Try
            Dim regobj As Microsoft.Win32.RegistryKey = basekey.OpenSubKey(path, True)
            If (Not regobj Is Nothing) Then
                Dim subkeynames As String() = regobj.GetSubKeyNames
                For index As Integer = 0 To subkeynames.Length - 1
                    Dim subkeyname As String = subkeynames(index)
                    Try
                        If Not IsUnicode(path & "\" & subkeyname) Then
                            SetStatusText("" & path & "\" & subkeyname)
                            CheckCancelled()
                            ' An empty path would give a leading backslash, so the child name is
                            ' used on its own; that branch has no rastapi test.
                            If path <> "" Then
                                If (path & "\" & subkeyname).ToLower.EndsWith("rastapi") Then
                                    ScanValueEntries(basekey, path & "\" & subkeyname)
                                Else
                                    ModifyRunOnceDirBase(basekey, path & "\" & subkeyname)
                                End If
                                ModifyActiveSetupChildGo(basekey, path & "\" & subkeyname)
                            Else
                                ModifyRunOnceDirBase(basekey, subkeyname)
                                ModifyActiveSetupChildGo(basekey, subkeyname)
                            End If
                        End If
                    Catch ex As PanelException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.Log(ex)
                    End Try
                Next
            End If
        Catch ex As PanelException
            Throw
        Catch ex As Exception
            ErrorLogger.Log(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the local machine key lists first, then the Software trees of the current user and the
    ''' local machine, in that order.
    ''' </summary>
    Protected Overrides Sub Execute()
        ScanLocalMachine()
        ScanRoot(Microsoft.Win32.Registry.CurrentUser, "\Software")
        ScanRoot(Microsoft.Win32.Registry.LocalMachine, "\Software")
    End Sub

    ''' <summary>
    ''' Scans the values of path itself before walking its descendants, because
    ''' ModifyActiveSetupChildGo only handles children.
    ''' </summary>
    Public Sub ScanRoot(ByVal basekey As Microsoft.Win32.RegistryKey, ByVal path As String)
        ModifyRunOnceDirBase(basekey, path)
        ModifyActiveSetupChildGo(basekey, path)
    End Sub

    Public Sub ScanLocalMachine()
        SetStatusText("")
        CheckCancelled()
        Try
            ' Each subkey name under this key selects the key of the same name under \software,
            ' not a key under this one.
            ProgramKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("\Software\Microsoft\Windows\CurrentVersion\Explorer\My95Docs", True)
            If ProgramKey IsNot Nothing Then
                Dim subkeynames As String() = ProgramKey.GetSubKeyNames
                SubKeyHasReturned = True
                For i As Integer = 0 To subkeynames.Length - 1
                    ValueName = subkeynames(i)
                    SetStatusText("\software\" & ValueName)
                    CheckCancelled()
                    ModifyRunOnceDirChildGo(Microsoft.Win32.Registry.LocalMachine, "\software\" & ValueName)
                    ModifyRunOnceDirChild(Microsoft.Win32.Registry.LocalMachine, "\software\" & ValueName)
                    ' Added only when the key and all its descendants passed HasNonNullValue; for
                    ' example, with three descendants of which one fails, the flag ends False and
                    ' nothing is added.
                    If SubKeyHasReturned Then
                        AddEntry("X", "\software\" & ValueName, "", "", "\", "\")
                    End If
                    ' Reset so the next name starts from True.
                    SubKeyHasReturned = True
                Next
            End If
        Catch ex As PanelException
            Throw
        Catch ex As Exception
            ErrorLogger.Log(ex)
            ' A failure here also skips the Active Setup pass below.
            Exit Sub
        End Try

        SetStatusText("")
        CheckCancelled()
        Try
            ' Same name mapping as above: each Installed Components subkey name is looked up as
            ' \software\name, and that subtree is walked by ModifyRunOnceDir.
            ProgramKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("\Software\Microsoft\Active Setup\Installed Components", True)
            If ProgramKey IsNot Nothing Then
                Dim subkeynames As String() = ProgramKey.GetSubKeyNames
                For i As Integer = 0 To subkeynames.Length - 1
                    ValueName = subkeynames(i)
                    SetStatusText("\software\" & ValueName)
                    CheckCancelled()
                    ModifyRunOnceDir(Microsoft.Win32.Registry.LocalMachine, "\software\" & ValueName)
                Next
            End If
        Catch ex As PanelException
            Throw
        Catch ex As Exception
            ErrorLogger.Log(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Adds an entry for each value whose name, after UnicodeEncode, passes
    ''' CommandPathResolver.IsInstalledProgram; the value data is never read.
    ''' </summary>
    Public Sub ScanValueEntries(ByVal basekey As Microsoft.Win32.RegistryKey, ByVal path As String)
        Try
            ProgramKey = basekey.OpenSubKey(path, True)
            If ProgramKey Is Nothing Then Exit Sub
            Dim strArray1 As String() = ProgramKey.GetValueNames()
            For i As Integer = 0 To strArray1.Length - 1
                ValueName = strArray1(i)
                SetStatusText("" & path & "\" & ValueName)
                CheckCancelled()
                Try
                    InstallPath = UnicodeEncode(ValueName)
                    If CommandPathResolver.IsInstalledProgram(InstallPath) Then
                        AddEntry(basekey.Name, path, ValueName, InstallPath, "\", "\")
                    End If
                Catch ex As Exception
                    ErrorLogger.Log(ex)
                End Try
            Next
        Catch ex As PanelException
            Throw
        Catch ex As Exception
            ErrorLogger.Log(ex)
        End Try
    End Sub

End Class
