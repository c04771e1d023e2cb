' Sets up a color-scheme window whose four sliders and four toggles are restyled with shared
' application colors and then bound to option and range objects. Each option or range is a Shared
' read-only property that builds its object on first read and caches it, so every instance of the
' form, and any outside caller of these public properties, receives the same objects. The
' constructor must run InitializeComponent before touching the controls and reads each property
' once, which triggers the lazy creation if nothing else has yet.
Namespace App.Views
Partial Public Class ColorSchemeForm
    Inherits BaseForm

    ''' <summary>
    ''' Shared backing fields for the lazily built properties below; they stay Nothing until the
    ''' matching property is first read and then keep that object for the life of the process.
    ''' </summary>
    Private Shared m_aDefaultOptions As Global.Forms.BooleanOption
    Private Shared m_aHighlightOptions As Global.Forms.BooleanOption
    Private Shared m_aAccentOptions As Global.Forms.BooleanOption
    Private Shared m_aSecondaryOptions As Global.Forms.BooleanOption
    Private Shared m_aWidthRange As Global.Forms.TuningParameter
    Private Shared m_aHueRange As Global.Forms.TuningParameter
    Private Shared m_aSaturationRange As Global.Forms.TuningParameter
    Private Shared m_aBrightnessRange As Global.Forms.TuningParameter

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

        Me.closeLink.LinkColor = AppColors.saNodeDiagnosedLinks

        ' Colors are set on all eight controls before their data is loaded.
        brightnessSlider.BackColor = AppColors.nodesBackColor
        saturationSlider.BackColor = AppColors.nodesBackColor
        hueSlider.BackColor = AppColors.nodesBackColor
        widthSlider.BackColor = AppColors.nodesBackColor
        brightnessToggle.BackColor = AppColors.nodesBackColor
        saturationToggle.BackColor = AppColors.nodesBackColor
        hueToggle.BackColor = AppColors.nodesBackColor
        widthToggle.BackColor = AppColors.nodesBackColor
        brightnessSlider.ForeColor = AppColors.nodesForeColor
        saturationSlider.ForeColor = AppColors.nodesForeColor
        hueSlider.ForeColor = AppColors.nodesForeColor
        widthSlider.ForeColor = AppColors.nodesForeColor
        brightnessToggle.ForeColor = AppColors.nodesForeColor
        saturationToggle.ForeColor = AppColors.nodesForeColor
        hueToggle.ForeColor = AppColors.nodesForeColor
        widthToggle.ForeColor = AppColors.nodesForeColor
        ' Toggles are paired by position, not by name: width with the default options, hue with
        ' highlight, saturation with accent and brightness with secondary.
        Me.widthSlider.LoadRange(GetWidthRange)
        Me.widthToggle.SetItem(GetDefaultOptions)
        Me.hueToggle.SetItem(GetHighlightOptions)
        Me.hueSlider.LoadRange(GetHueRange)
        Me.saturationToggle.SetItem(GetAccentOptions)
        Me.saturationSlider.LoadRange(GetSaturationRange)
        Me.brightnessToggle.SetItem(GetSecondaryOptions)
        Me.brightnessSlider.LoadRange(GetBrightnessRange)
    End Sub

    Private Sub closeLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles closeLink.LinkClicked
        MyClass.Close()
    End Sub

    Public Shared ReadOnly Property GetDefaultOptions() As Global.Forms.BooleanOption
        Get
            ' A check against Nothing followed by assignment, so the first read creates the object
            ' and later reads reuse it.
            If m_aDefaultOptions Is Nothing Then
                ' Passes False as the last argument, while the highlight, accent and secondary
                ' options pass True.
                m_aDefaultOptions = New Global.Forms.BooleanOption(ResourceText.DefaultOptionsTitle(), ResourceText.DefaultOptionsDescription(), False)
            End If
            Return m_aDefaultOptions
        End Get
    End Property
    Public Shared ReadOnly Property GetHighlightOptions() As Global.Forms.BooleanOption
        Get
            If m_aHighlightOptions Is Nothing Then
                m_aHighlightOptions = New Global.Forms.BooleanOption(ResourceText.HighlightOptionsTitle(), ResourceText.HighlightOptionsDescription(), True)
            End If
            Return m_aHighlightOptions
        End Get
    End Property
    Public Shared ReadOnly Property GetAccentOptions() As Global.Forms.BooleanOption
        Get
            If m_aAccentOptions Is Nothing Then
                m_aAccentOptions = New Global.Forms.BooleanOption(ResourceText.AccentOptionsTitle(), ResourceText.AccentOptionsDescription(), True)
            End If
            Return m_aAccentOptions
        End Get
    End Property
    Public Shared ReadOnly Property GetSecondaryOptions() As Global.Forms.BooleanOption
        Get
            If m_aSecondaryOptions Is Nothing Then
                m_aSecondaryOptions = New Global.Forms.BooleanOption(ResourceText.SecondaryOptionsTitle(), ResourceText.SecondaryOptionsDescription(), True)
            End If
            Return m_aSecondaryOptions
        End Get
    End Property
    Public Shared ReadOnly Property GetWidthRange() As Global.Forms.TuningParameter
        Get
            If m_aWidthRange Is Nothing Then
                ' Width is the only range whose numeric arguments differ from the shared pattern
                ' of 50, 100 and 0 used by the three color ranges.
                m_aWidthRange = New Global.Forms.TuningParameter(ResourceText.WidthRangeTitle(), ResourceText.WidthRangeDescription(), ResourceText.WidthRangeUnit(), 30, 360, 30, 30)
            End If
            Return m_aWidthRange
        End Get
    End Property
    Public Shared ReadOnly Property GetHueRange() As Global.Forms.TuningParameter
        Get
            If m_aHueRange Is Nothing Then
                ' Hue and saturation are built with identical numbers and the same unit text,
                ' differing only in title and description.
                m_aHueRange = New Global.Forms.TuningParameter(ResourceText.HueRangeTitle(), ResourceText.HueRangeDescription(), ResourceText.ColorRangeUnit(), 50, 100, 0, 10)
            End If
            Return m_aHueRange
        End Get
    End Property
    Public Shared ReadOnly Property GetSaturationRange() As Global.Forms.TuningParameter
        Get
            If m_aSaturationRange Is Nothing Then
                m_aSaturationRange = New Global.Forms.TuningParameter(ResourceText.SaturationRangeTitle(), ResourceText.SaturationRangeDescription(), ResourceText.ColorRangeUnit(), 50, 100, 0, 10)
            End If
            Return m_aSaturationRange
        End Get
    End Property
    Public Shared ReadOnly Property GetBrightnessRange() As Global.Forms.TuningParameter
        Get
            If m_aBrightnessRange Is Nothing Then
                ' Same first three numbers as hue and saturation, but the last argument is 5
                ' instead of 10.
                m_aBrightnessRange = New Global.Forms.TuningParameter(ResourceText.BrightnessRangeTitle(), ResourceText.BrightnessRangeDescription(), ResourceText.BrightnessRangeUnit(), 50, 100, 0, 5)
            End If
            Return m_aBrightnessRange
        End Get
    End Property
End Class
End Namespace
