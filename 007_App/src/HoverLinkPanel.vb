' Provides a two-label hover panel and a registry removal item. HoverLinkPanel forwards its
' labels' mouse and click events to itself, and while IsHovered is true it underlines both labels
' on enter and restores the saved font on leave. RegistryRemovalItem implements IRemovalItem. Its
' Run records the name and parent pair, then, unless IsProtected is set, deletes a registry value
' or subtree under the hive selected by Title. Failures are passed to ErrorLogger.a instead of
' being thrown.
Option Strict On

Imports System.ComponentModel

Public Class HoverLinkPanel

    Public Sub New()
        MyBase.New()

        'Cet appel est requis par le Concepteur Windows Form.
        InitializeComponent()


        AddHandler tweakLeftLabel.MouseEnter, AddressOf OnMyMouseEnter
        AddHandler tweakLeftLabel.MouseLeave, AddressOf OnMyMouseLeave

        AddHandler tweakRightLabel.MouseEnter, AddressOf OnMyMouseEnter
        AddHandler tweakRightLabel.MouseLeave, AddressOf OnMyMouseLeave

        ' A click on either label raises the panel's own Click, so code subscribed to the panel
        ' sees clicks that land on its children.
        AddHandler tweakLeftLabel.Click, AddressOf OnClickEtCestDommage
        AddHandler tweakRightLabel.Click, AddressOf OnClickEtCestDommage
    End Sub

    Private Sub OnClickEtCestDommage(ByVal sender As Object, ByVal e As EventArgs)
        Me.OnClick(e)
    End Sub

    Private Shared toolTip As New System.Windows.Forms.ToolTip()

    ''' <summary>
    ''' Backing field of IsHovered; it gates both the underline effect and the hand cursor.
    ''' </summary>
    Private clickable As Boolean
    ''' <summary>
    ''' Font the left label had before underlining, restored on leave; it stays Nothing until the
    ''' first hovered enter.
    ''' </summary>
    Private oldFont As Font

    Public WriteOnly Property Title() As String
        Set(ByVal Value As String)
            Me.tweakLeftLabel.Text = Value
        End Set
    End Property

    Public WriteOnly Property Value() As String
        Set(ByVal Value As String)
            Me.tweakRightLabel.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' Handles MouseEnter for both labels: it clears the two affect labels, re-raises MouseEnter
    ''' for the panel, then underlines only when hovering is enabled.
    ''' </summary>
    Private Sub OnMyMouseEnter(ByVal s As Object, ByVal e As EventArgs)

        'on informe l'utilisateur que la souris est entrée dans le tweak
        ' on l'informe que le tweak est clickable ou non

        Dim emptyText As String = ""
        affectRightLabel.Text = emptyText
        affectLeftLabel.Text = emptyText

        ' Skips re-raising when the panel itself is the sender, which avoids raising the event
        ' twice.
        If Not s Is Me Then
            Me.OnMouseEnter(EventArgs.Empty)
        End If

        If Not Me.IsHovered Then Exit Sub

        'gestion du label cliquable
        oldFont = tweakLeftLabel.Font
        ' One Font instance is shared by both labels, so the leave handler needs to dispose it
        ' only once.
        Dim underlinedFont As Font = New Font(Me.tweakLeftLabel.Font, FontStyle.Underline)
        Me.tweakRightLabel.Font = underlinedFont
        tweakLeftLabel.Font = underlinedFont
    End Sub

    Private Sub OnMyMouseLeave(ByVal s As Object, ByVal e As EventArgs)

        Dim emptyText As String = ""
        affectRightLabel.Text = emptyText
        affectLeftLabel.Text = emptyText

        If Not s Is Me Then
            Me.OnMouseLeave(EventArgs.Empty)
        End If

        ' Nothing to restore if hovering is off or no font was ever saved.
        If Not Me.IsHovered OrElse oldFont Is Nothing Then Exit Sub

        Dim hoverFont As Font = tweakLeftLabel.Font
        Me.tweakRightLabel.Font = oldFont
        tweakLeftLabel.Font = oldFont
        ' Disposed only after both labels point back to oldFont; the identity check keeps the
        ' saved font from being disposed.
        If hoverFont IsNot oldFont Then hoverFont.Dispose()
    End Sub

    Public Property IsHovered() As Boolean
        Get
            Return Me.clickable
        End Get
        Set(ByVal Value As Boolean)
            ' The setter also switches the cursor on the panel and both labels: Hand when True,
            ' Default when False.
            Me.clickable = Value

            'changer le curseur "customisé" pour aider l'utilisateur
            If Not Value Then
                Me.Cursor = Cursors.Default
                tweakLeftLabel.Cursor = Cursors.Default
                tweakRightLabel.Cursor = Cursors.Default
                Exit Property
            End If

            Me.Cursor = Cursors.Hand
            tweakLeftLabel.Cursor = Cursors.Hand
            tweakRightLabel.Cursor = Cursors.Hand
        End Set
    End Property

End Class

''' <summary>
''' Inherits EventArgs, so an item can also be passed as event data.
''' </summary>
Public Class RegistryRemovalItem
    Inherits System.EventArgs
    Implements IRemovalItem

    Private command As String
    Private baseName As String
    Private tweakParent As String
    Private registry As String
    Private category As String
    Private keyval As String

    ''' <summary>
    ''' When True, Run still records the pair but deletes nothing.
    ''' </summary>
    Public IsProtected As Boolean
    Private enabled As Boolean = True

    Public Sub New(ByVal name As String, ByVal parent As String, ByVal category As String, ByVal registry As String, ByVal command As String, ByVal keyval As String)
        baseName = name
        Me.tweakParent = parent
        Me.category = category
        Me.registry = registry
        Me.command = command
        Me.keyval = keyval
    End Sub

    ''' <summary>
    ''' Leaves keyval as Nothing.
    ''' </summary>
    Public Sub New(ByVal name As String, ByVal parent As String, ByVal category As String, ByVal registry As String, ByVal command As String)
        baseName = name
        Me.tweakParent = parent
        Me.category = category
        Me.registry = registry
        Me.command = command
    End Sub

    Public ReadOnly Property Title() As String
        Get
            Return baseName
        End Get
    End Property

    ''' <summary>
    ''' Returns the parent, which Run uses as the subkey path.
    ''' </summary>
    Public ReadOnly Property KeyPath2() As String
        Get
            Return Me.tweakParent
        End Get
    End Property

    ''' <summary>
    ''' Returns the category, which Run uses as the value name.
    ''' </summary>
    Public ReadOnly Property ValueName2() As String
        Get
            Return Me.category
        End Get
    End Property

    Public Sub Run() Implements IRemovalItem.Run
        'suppression du tweak

        Dim tweakcmd As String = Me.Title
        Dim registry As String = Me.KeyPath2
        Dim keyval As String = Me.ValueName2

        ' Runs before the protection check, so protected items are recorded too.
        PairListStore.AddPair(baseName, tweakParent)

        If Me.IsProtected Then Exit Sub

        Select Case tweakcmd
            Case ""
                ' Only this branch requires ProcessLauncher.RunElevatedCommand to return True
                ' before it deletes anything; the other branches delete directly.
                If ProcessLauncher.RunElevatedCommand(Microsoft.Win32.Registry.ClassesRoot, registry) Then
                    Try
                        ' A non-empty value name deletes just that value, and False means a
                        ' missing value does not throw. An empty or Nothing name deletes the whole
                        ' subtree, because VB compares Nothing equal to an empty string.
                        If keyval <> "" Then
                            ' OpenSubKey returns Nothing for a missing key; the resulting
                            ' exception is caught and logged.
                            Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(registry, True).DeleteValue(keyval, False)
                        Else 'suppression de tout
                            ' DeleteSubKeyTree throws when the key is absent; the Catch below logs
                            ' it.
                            Microsoft.Win32.Registry.ClassesRoot.DeleteSubKeyTree(registry)
                        End If
                    Catch ex As Exception
                        ErrorLogger.a(ex)
                    End Try

                End If
            Case ""
                Try
                    'suppression de la clé
                    If keyval <> "" Then
                        Microsoft.Win32.Registry.CurrentUser.OpenSubKey(registry, True).DeleteValue(keyval, False)
                    Else 'suppression de tout
                        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree(registry)
                    End If
                Catch ex As Exception
                    ErrorLogger.a(ex)
                End Try
            Case ""
                Try
                    If keyval <> "" Then
                        Microsoft.Win32.Registry.LocalMachine.OpenSubKey(registry, True).DeleteValue(keyval, False)
                    Else 'suppression de tout
                        Microsoft.Win32.Registry.LocalMachine.DeleteSubKeyTree(registry)
                    End If
                Catch ex As Exception
                    ErrorLogger.a(ex)
                End Try
            Case ""
                Try
                    If keyval <> "" Then
                        Microsoft.Win32.Registry.Users.OpenSubKey(registry, True).DeleteValue(keyval, False)
                    Else 'suppression de tout
                        Microsoft.Win32.Registry.Users.DeleteSubKeyTree(registry)
                    End If
                Catch ex As Exception
                    ErrorLogger.a(ex)
                End Try
        End Select

    End Sub

    Public Property IsEnabled() As Boolean Implements IRemovalItem.IsEnabled
        Get
            Return enabled
        End Get
        Set(ByVal Value As Boolean)
            enabled = Value
        End Set
    End Property

    Public ReadOnly Property DisplayName() As String Implements IRemovalItem.DisplayName
        Get
            ' Joins command and parent with a separator literal.
            Return command & "" & tweakParent
        End Get
    End Property

    Public ReadOnly Property FullPath() As String Implements IRemovalItem.FullPath
        Get
            Return baseName & "" & tweakParent & "" & category & "" & registry
        End Get
    End Property

    Public ReadOnly Property Identifier() As String Implements IRemovalItem.Identifier
        Get
            ' Reuses FullPath, so two items with the same name, parent, category and registry
            ' share an identifier.
            Return Me.FullPath
        End Get
    End Property

    Public ReadOnly Property CreateContextMenu() As System.Windows.Forms.ContextMenu Implements IRemovalItem.CreateContextMenu
        Get
            ' A new menu with one item is built on every read, and that item is wired to
            ' OnMenuItemClick for this instance.
            Dim item As New System.Windows.Forms.MenuItem("", New EventHandler(AddressOf OnMenuItemClick))
            Dim menu As New System.Windows.Forms.ContextMenu(New System.Windows.Forms.MenuItem() {item})
            Return menu
        End Get
    End Property

    Public Function DescribeCount(ByVal items As IRemovalItem()) As String
        ' Only the array length is formatted; the items themselves are not read.
        Return String.Format("", items.Length)
    End Function

    Public ReadOnly Property IsHidden() As Boolean Implements IRemovalItem.IsHidden
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Exceptions from dv.a are logged and swallowed, so a failing menu action does not propagate
    ''' out of the click.
    ''' </summary>
    Private Sub OnMenuItemClick(ByVal sender As Object, ByVal e As EventArgs)
        Try
            dv.a(baseName & "" & tweakParent, category)
        Catch ex As Exception
            ErrorLogger.a(ex)
        End Try
    End Sub

End Class
