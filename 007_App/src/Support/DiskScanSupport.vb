' What the disk-scan page Presets.ScanControl (catalog f2) uses and nothing in the repository holds.
' Its engine is the disk engine front end HDDObserver.Implementation.DF (008_HDDLib/DF/DiskEngine.csproj).
Imports HDDObserver.Implementation.DF

Namespace Panels
    ''' <summary>The tool page of a single panel: the pages' ExpandablePanel base with its title label and description.</summary>
    Public Class TweakPanel
        Inherits BaseShowControl

        Private ReadOnly descriptionTip As New ToolTip()

        Protected ReadOnly Property TitleLabel() As Label
            Get
                Return _headerLabel
            End Get
        End Property

        Public Sub SetDescription(ByVal text As String)
            descriptionTip.SetToolTip(_headerLabel, text)
        End Sub
    End Class

    ''' <summary>Colours of the disk-scan page.</summary>
    Public Class Palette
        Public Shared ReadOnly ProgressBack As Color = AppInfo.LightBackgroundColor
        Public Shared ReadOnly ProgressFore As Color = AppInfo.BlueAccentColor
        Public Shared ReadOnly LinkColor As Color = AppColors.LinkColor
    End Class

    ''' <summary>Hidden names and keys of the option and disk-scan pages (String.Empty).</summary>
    Public Class Texts
        Public Shared Function LockBarsName() As String
            Return String.Empty
        End Function
        Public Shared Function LockBarsKey() As String
            Return String.Empty
        End Function
        Public Shared Function Blank() As String
            Return String.Empty
        End Function
        Public Shared Function ControlName() As String
            Return String.Empty
        End Function
        Public Shared Function DeepModeBoxName() As String
            Return String.Empty
        End Function
        Public Shared Function DeepModeBoxText() As String
            Return String.Empty
        End Function
        Public Shared Function DeepModeKey() As String
            Return String.Empty
        End Function
        Public Shared Function DeepModeName() As String
            Return String.Empty
        End Function
        Public Shared Function DeepModeTip() As String
            Return String.Empty
        End Function
        Public Shared Function DriveKeyPrefix() As String
            Return String.Empty
        End Function
        Public Shared Function DriveKeySuffix() As String
            Return String.Empty
        End Function
        Public Shared Function ElapsedFormat() As String
            Return String.Empty
        End Function
        Public Shared Function ElapsedInitialText() As String
            Return String.Empty
        End Function
        Public Shared Function ElapsedLabelName() As String
            Return String.Empty
        End Function
        Public Shared Function ElapsedPrefix() As String
            Return String.Empty
        End Function
        Public Shared Function FileFormat() As String
            Return String.Empty
        End Function
        Public Shared Function FileLabelName() As String
            Return String.Empty
        End Function
        Public Shared Function HelpKey() As String
            Return String.Empty
        End Function
        Public Shared Function LastRunKey() As String
            Return String.Empty
        End Function
        Public Shared Function LocationCaptionName() As String
            Return String.Empty
        End Function
        Public Shared Function LocationCaptionText() As String
            Return String.Empty
        End Function
        Public Shared Function LocationLabelName() As String
            Return String.Empty
        End Function
        Public Shared Function LogLabelName() As String
            Return String.Empty
        End Function
        Public Shared Function LogLabelText() As String
            Return String.Empty
        End Function
        Public Shared Function LogViewName() As String
            Return String.Empty
        End Function
        Public Shared Function NoFileText() As String
            Return String.Empty
        End Function
        Public Shared Function NoneText() As String
            Return String.Empty
        End Function
        Public Shared Function PanelTitle() As String
            Return String.Empty
        End Function
        Public Shared Function PercentSuffix() As String
            Return String.Empty
        End Function
        Public Shared Function SecondsFormat() As String
            Return String.Empty
        End Function
        Public Shared Function SliderName() As String
            Return String.Empty
        End Function
        Public Shared Function StageFormat() As String
            Return String.Empty
        End Function
        Public Shared Function StageIdleText() As String
            Return String.Empty
        End Function
        Public Shared Function StageLabelName() As String
            Return String.Empty
        End Function
        Public Shared Function StageName1() As String
            Return String.Empty
        End Function
        Public Shared Function StageName2() As String
            Return String.Empty
        End Function
        Public Shared Function StageName3() As String
            Return String.Empty
        End Function
        Public Shared Function StageName4() As String
            Return String.Empty
        End Function
        Public Shared Function StageName5() As String
            Return String.Empty
        End Function
        Public Shared Function StageName6() As String
            Return String.Empty
        End Function
        Public Shared Function StageName7() As String
            Return String.Empty
        End Function
        Public Shared Function StageNameUnknown() As String
            Return String.Empty
        End Function
        Public Shared Function StartLinkCaption() As String
            Return String.Empty
        End Function
        Public Shared Function StartRunText() As String
            Return String.Empty
        End Function
        Public Shared Function StopRunText() As String
            Return String.Empty
        End Function
        Public Shared Function StoppingText() As String
            Return String.Empty
        End Function
        Public Shared Function TimerInitialText() As String
            Return String.Empty
        End Function
        Public Shared Function TimerLabelName() As String
            Return String.Empty
        End Function
        Public Shared Function TimerResetText() As String
            Return String.Empty
        End Function
        Public Shared Function TotalBarName() As String
            Return String.Empty
        End Function
        Public Shared Function TotalCaptionName() As String
            Return String.Empty
        End Function
        Public Shared Function TotalCaptionText() As String
            Return String.Empty
        End Function
        Public Shared Function ZoneBarName() As String
            Return String.Empty
        End Function
        Public Shared Function ZoneCaptionFormat() As String
            Return String.Empty
        End Function
        Public Shared Function ZoneCaptionName() As String
            Return String.Empty
        End Function
        Public Shared Function ZoneCaptionText() As String
            Return String.Empty
        End Function
        Public Shared Function ZoneKeyPrefix() As String
            Return String.Empty
        End Function
        Public Shared Function ZoneProgressFormat() As String
            Return String.Empty
        End Function
        Public Shared Function ZoneProgressLabelName() As String
            Return String.Empty
        End Function
        Public Shared Function ZoneProgressResetText() As String
            Return String.Empty
        End Function
        Public Shared Function ZoneProgressText() As String
            Return String.Empty
        End Function
    End Class
End Namespace

Namespace Presets
    ''' <summary>
    ''' The result list of the disk-scan page: one row per scanned drive with the number of files that failed
    ''' to read. A new run empties it; Clear only drops the selection, so the rows stay after the run.
    ''' </summary>
    Public Class ScanLogView
        Inherits ListBox

        Public Sub BeginRun()
            Items.Clear()
        End Sub

        Public Sub AddEntry(ByVal e As ScanEventArgs)
            Dim drive = DriveInfoEntry.FromLetter(e.Request.DriveName(0))
            Items.Add(e.Request.DriveName & If(drive Is Nothing, String.Empty, vbTab & drive.GetBadSectorCount()))
        End Sub

        Public Sub EndRun()
        End Sub

        Public Sub Clear()
            ClearSelected()
        End Sub
    End Class
End Namespace

Namespace Entries
    ''' <summary>A drive (or a folder on it) that the disk-scan page offers: its name, label and sizes.</summary>
    Public Class ScanZone
        Private ReadOnly name As String
        Private ReadOnly drive As IO.DriveInfo

        Public Sub New(ByVal name As String)
            Me.name = name
            drive = New IO.DriveInfo(name)
        End Sub

        Public Function GetName() As String
            Return name
        End Function

        Public Function GetDescription() As String
            Return drive.VolumeLabel
        End Function

        Public Function GetSize() As String
            Return Format(drive.TotalSize / 1024 ^ 3, "0.0")
        End Function

        Public Function GetUsed() As Long
            Return drive.TotalSize - drive.TotalFreeSpace
        End Function

        Public Function GetTotal() As Long
            Return drive.TotalSize
        End Function
    End Class

    ''' <summary>Loads the fixed drives of the machine for the disk-scan page.</summary>
    Public Class EntryLoader
        Public Shared Function LoadZones() As ScanZone()
            DriveInfoEntry.LoadAll()
            Return Array.ConvertAll(DriveInfoEntry.GetAll(), Function(d) New ScanZone(d.GetName()))
        End Function
    End Class
End Namespace

Namespace Localization
    ''' <summary>The translation table is not in the repository: a text comes back unchanged.</summary>
    Public Class Localizer
        Public Shared Function Translate(ByVal text As String) As String
            Return text
        End Function
    End Class
End Namespace

Namespace Tracking
    ''' <summary>Notes a page's run in the program's trace.</summary>
    Public Class ScanLogger
        Public Shared Sub Write(ByVal name As String)
            Trace.WriteLine(name)
        End Sub
    End Class
End Namespace
