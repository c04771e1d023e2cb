''' <summary>
''' Describes a named resource whose content panel is built on demand by invoking its source, and
''' whose 16-pixel icon is looked up by name. Each constructor chains into the four-argument one,
''' which sets the source, name, description and visibility and marks the entry enabled. Overloads
''' without a visibility flag set it to False, and the type-taking overloads also record an item
''' type. Icon and Result are computed on first read and cached in fields.
''' </summary>
Public Class ResourceEntry

    ''' <summary>
    ''' Cached panel; stays Nothing until Result is read or LoadResult is called.
    ''' </summary>
    Private _result As ItemStackPanel
    Private _icon As Bitmap
    Private _source As ResourceSource
    Private _itemType As Type
    Private _name As String
    Private _description As String
    Private _isEnabled As Boolean
    Private _isVisible As Boolean

    Public Sub New(ByVal entrySource As ResourceSource, ByVal entryName As String, ByVal entryDescription As String, ByVal visible As Boolean)
        Me.Source = entrySource
        Me.Name = entryName
        Me.Description = entryDescription
        Me.IsVisible = visible
        Me.IsEnabled = True
    End Sub

    Public Sub New(ByVal entrySource As ResourceSource, ByVal entryType As Type, ByVal entryName As String, ByVal entryDescription As String, ByVal visible As Boolean)
        Me.New(entrySource, entryName, entryDescription, visible)
        Me.ItemType = entryType
    End Sub

    Public Sub New(ByVal entrySource As ResourceSource, ByVal entryName As String, ByVal entryDescription As String)
        Me.New(entrySource, entryName, entryDescription, False)
    End Sub

    Public Sub New(ByVal entrySource As ResourceSource, ByVal entryType As Type, ByVal entryName As String, ByVal entryDescription As String)
        Me.New(entrySource, entryType, entryName, entryDescription, False)
    End Sub

    Public Property Source() As ResourceSource
        Get
            Return _source
        End Get
        Set(ByVal value As ResourceSource)
            _source = value
        End Set
    End Property

    Public Property ItemType() As Type
        Get
            Return _itemType
        End Get
        Set(ByVal value As Type)
            _itemType = value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return _name
        End Get
        Set(ByVal value As String)
            _name = value
        End Set
    End Property

    Public Property Description() As String
        Get
            Return _description
        End Get
        Set(ByVal value As String)
            _description = value
        End Set
    End Property

    Public ReadOnly Property Icon() As Bitmap
        Get
            If _icon Is Nothing Then
                ' Loaded once using the current Name; renaming the entry later does not refresh
                ' the cached icon.
                _icon = ResourceLoader.GetImage(Name, New Size(16, 16))
            End If
            Return _icon
        End Get
    End Property

    Public ReadOnly Property Result() As ItemStackPanel
        Get
            ' If the source returns Nothing, every later read invokes the source again.
            If _result Is Nothing Then
                LoadResult()
            End If
            Return _result
        End Get
    End Property

    ''' <summary>
    ''' Can also be called directly to rebuild the panel, replacing any cached one.
    ''' </summary>
    Public Sub LoadResult()
        Try
            ' The busy cursor shows while the source works; Finally restores the default cursor
            ' even if the source throws, and that exception still reaches the caller.
            Cursor.Current = Cursors.AppStarting
            _result = Source.Invoke()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Public Property IsEnabled() As Boolean
        Get
            Return _isEnabled
        End Get
        Set(ByVal value As Boolean)
            _isEnabled = value
        End Set
    End Property

    Public Property IsVisible() As Boolean
        Get
            Return _isVisible
        End Get
        Set(ByVal value As Boolean)
            _isVisible = value
        End Set
    End Property

End Class
