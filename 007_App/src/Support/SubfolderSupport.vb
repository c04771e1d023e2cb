Imports NorlaRia.Base

' Shared helpers of the 007 sub-folders (scheduler, setting models, dialogs).

''' <summary>
''' The form base the tool pages and dialogs inherit under three names (this one, NorlaRia.Basic.UC and the
''' hashed one): NorlaRia.Base's captioned form.
''' </summary>
Public Class BaseForm
    Inherits NorlaRia.Base.BaseForm

    Public Sub New()
        StartPosition = FormStartPosition.CenterParent
    End Sub

    Public Sub SetTitle(ByVal title As String)
        Me.Text = title
    End Sub

    ' NorlaRia.Base's body panel fills the form: the controls that a dialog puts on the form itself lie over it.
    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        panel1.SendToBack()
        MyBase.OnLoad(e)
    End Sub
End Class

Namespace NorlaRia.Basic.UC
    Public Class BaseForm
        Inherits Global.BaseForm
    End Class
End Namespace

''' <summary>
''' The stored settings by name (kept by SettingsStore): plain values, flags and dates. Values are stored as
''' text and read back with the current culture.
''' </summary>
Public Class Messages
    Public Shared Function NR(ByVal key As String) As Object
        Return SettingsStore.Read(key)
    End Function

    Public Shared Function Wt(ByVal key As String, Optional ByVal defaultValue As Boolean = False) As Boolean
        Return SettingsStore.d(key, defaultValue)
    End Function

    Public Shared Sub WO(ByVal key As String, ByVal value As String)
        SettingsStore.Write(key, value)
    End Sub

    Public Shared Sub Add(ByVal key As String, ByVal value As String)
        SettingsStore.Write(key, value)
    End Sub

    Public Shared Sub WriteValue(ByVal key As String, ByVal value As String)
        SettingsStore.Write(key, value)
    End Sub

    Public Shared Function RegReadBoolean(ByVal key As String, ByVal defaultValue As Boolean) As Boolean
        Return SettingsStore.d(key, defaultValue)
    End Function

    Public Shared Function RegReadDate(ByVal key As String, ByVal defaultValue As Date) As Date
        Dim value As Date
        If Date.TryParse(Convert.ToString(SettingsStore.Read(key)), value) Then Return value
        Return defaultValue
    End Function

    Public Shared Sub RegWriteValue(ByVal key As String, ByVal value As String)
        SettingsStore.Write(key, value)
    End Sub

    Public Shared Function Misc_ReadSettings(ByVal key As String) As Boolean
        Return SettingsStore.d(key, False)
    End Function

    Public Shared Sub Misc_WriteSettings(ByVal key As String, ByVal value As String)
        SettingsStore.Write(key, value)
    End Sub
End Class

''' <summary>Logs and reports errors and asks questions, through ErrorLogger.</summary>
Public Class ErrorReporter
    Public Shared Sub WriteLog(ByVal ex As Exception)
        ErrorLogger.Log(ex)
    End Sub

    Public Shared Sub WriteLogS(ByVal ex As Exception)
        ErrorLogger.Log(ex)
    End Sub

    Public Shared Sub WH(ByVal ex As Exception)
        ErrorLogger.Log(ex)
    End Sub

    Public Shared Sub Show(ByVal ex As Exception)
        ErrorLogger.b(ex)
    End Sub

    Public Shared Sub ShowError(ByVal text As String)
        ErrorLogger.b(text)
    End Sub

    Public Shared Sub Inform(ByVal text As String)
        ErrorLogger.a(text, String.Empty)
    End Sub

    Public Shared Function Ask(ByVal question As String) As DialogResult
        Return ErrorLogger.a(question)
    End Function

    Public Shared Sub ShowError(ByVal ex As Exception)
        ErrorLogger.b(ex)
    End Sub

    Public Shared Sub ShowWarning(ByVal header As String, ByVal text As String)
        ErrorLogger.a(text, header)
    End Sub

    Public Shared Sub ShowInformation(ByVal text As String)
        ErrorLogger.a(text, String.Empty)
    End Sub

    Public Shared Function AskQuestion(ByVal question As String) As DialogResult
        Return ErrorLogger.a(question)
    End Function
End Class

''' <summary>Colours, links and ids of the program's pages.</summary>
Public Class AppColors
    Public Shared ReadOnly LinkColor As Color = AppInfo.LinkTextColor
    Public Shared ReadOnly TextColor As Color = AppInfo.TextColor
    Public Shared ReadOnly VLightColor As Color = AppInfo.LightBackgroundColor
    Public Shared ReadOnly nodesBackColor As Color = AppInfo.LightBackgroundColor
    Public Shared ReadOnly nodesForeColor As Color = AppInfo.DarkTextColor
    Public Shared ReadOnly listCaptionForeColor As Color = AppInfo.DarkTextColor
    Public Shared ReadOnly saNodeDiagnosedLinks As Color = AppInfo.LinkTextColor

    Public Shared ReadOnly Property Guid As String
        Get
            Return AppInfo.ProductGuid.ToString()
        End Get
    End Property
End Class

''' <summary>The program's text table; its strings are hidden, so every getter gives String.Empty.</summary>
Partial Public Class ResourceText
End Class

Namespace __n6b86b273ff34fce19d6b804e
    Public Class BaseForm
        Inherits Global.BaseForm
    End Class

    Public Class Messages
        Inherits Global.Messages
    End Class

    Public Class ErrorReporter
        Inherits Global.ErrorReporter
    End Class

    ''' <summary>The hashed members are hidden links and names (String.Empty) and link colours.</summary>
    Public Class AppColors
        Inherits Global.AppColors
        Public Shared ReadOnly __n40afa235884f6b86f78a45c1 As Color = AppInfo.LinkTextColor
        Public Shared ReadOnly __n2acf2ce8c33dc911f1eacdfb As Color = AppInfo.LinkTextColor
        Public Shared ReadOnly __n0b0053ccb7365229a6c81103 As String = String.Empty
        Public Shared ReadOnly __n6e0a3739682be074f93c7a26 As String = String.Empty
        Public Shared ReadOnly __nb60e6561af217ab31b8c3fb5 As String = String.Empty
    End Class
End Namespace

Namespace Z
    Public Class ResourceText
        Inherits Global.ResourceText
    End Class
End Namespace

''' <summary>A stored yes/no option that the bound check boxes show and write.</summary>
Public MustInherit Class OptionBase
    Implements IBooleanTweaker

    ''' <summary>The key the option is stored under.</summary>
    Public Property SettingName As String

    Public MustOverride ReadOnly Property Name As String Implements IBooleanTweaker.Name
    Public MustOverride ReadOnly Property Description As String Implements IBooleanTweaker.Description
    Public MustOverride Property Value As Boolean Implements IBooleanTweaker.Value
End Class

''' <summary>A bound setting control that can tell whether the user changed it and put the loaded value back.</summary>
Public Interface IItemControl
    Function IsModified() As Boolean
    Sub Restore()
End Interface

''' <summary>A page whose run the scheduler starts (True: started by the schedule).</summary>
Public Interface ICheckItemSource
    Sub StartRun(ByVal finish As Boolean)
End Interface

Namespace __n7902699be42c8a8e46fbbb45
    Public Interface ICheckItemSource
        Inherits Global.ICheckItemSource
    End Interface
End Namespace

''' <summary>The wait window's running progress bar.</summary>
Public Class MarqueeProgressBar
    Inherits ProgressBar

    Public Sub New()
        Style = ProgressBarStyle.Marquee
    End Sub
End Class

Namespace N
    Public Class IconSource
        Inherits Global.IconSource
    End Class
End Namespace

''' <summary>The pages' icons by name, from the embedded resources.</summary>
Public Class IconSource
    Public Shared Function sX(ByVal name As String) As Icon
        Return ResourceLoader.GetIcon(name)
    End Function

    Public Shared Function GetIcon(ByVal name As String) As Icon
        Return ResourceLoader.GetIcon(name)
    End Function
End Class

''' <summary>Facts of the machine the forms fill in.</summary>
Public Class AppResources
    Public Shared Function GetCountry() As String
        Return Globalization.RegionInfo.CurrentRegion.EnglishName
    End Function
End Class

Namespace Core
    ''' <summary>Stored settings by key (SettingsStore), values as text.</summary>
    Public Class Registry
        Public Shared Function GetValue(ByVal key As String) As Object
            Return SettingsStore.Read(key)
        End Function

        Public Shared Function GetBool(ByVal key As String) As Boolean
            Return SettingsStore.d(key, False)
        End Function

        Public Shared Sub SetValue(ByVal key As String, ByVal value As String)
            SettingsStore.Write(key, value)
        End Sub
    End Class
End Namespace

Namespace d
    ''' <summary>Stored options by key (SettingsStore), values as text.</summary>
    Public Class Registry
        Public Shared Function ReadOption(ByVal key As String) As Object
            Return SettingsStore.Read(key)
        End Function

        Public Shared Function ReadBooleanOption(ByVal key As String, Optional ByVal defaultValue As Boolean = False) As Boolean
            Return SettingsStore.d(key, defaultValue)
        End Function

        Public Shared Sub SaveOption(ByVal key As String, ByVal value As String)
            SettingsStore.Write(key, value)
        End Sub
    End Class
End Namespace

Namespace Validation
    ''' <summary>A text box that must be filled in before the form's OK button is enabled.</summary>
    Public Class FieldRule
        Public ReadOnly Box As TextBox, Message As String

        Public Sub New(ByVal box As TextBox, ByVal message As String)
            Me.Box = box : Me.Message = message
        End Sub

        Public Overridable Function IsValid() As Boolean
            Return Box.Text.Trim().Length > 0
        End Function
    End Class

    Public Class FieldPatternRule
        Inherits FieldRule

        Public Sub New(ByVal box As TextBox, ByVal message As String)
            MyBase.New(box, message)
        End Sub
    End Class

    ''' <summary>Enables the OK button only while every rule holds; the failing rule's message is the tooltip.</summary>
    Public Class FormValidator
        Private ReadOnly rules As New List(Of FieldRule)
        Private okButton As Control
        Private ReadOnly tip As New ToolTip

        Public Sub AddRegisterFormItem(ByVal rule As FieldRule)
            rules.Add(rule)
            AddHandler rule.Box.TextChanged, Sub() Check()
        End Sub

        Public Sub SetOKButtonControl(ByVal button As Control)
            okButton = button
            Check()
        End Sub

        Private Sub Check()
            If okButton Is Nothing Then Return
            Dim failed As FieldRule = rules.FirstOrDefault(Function(r) Not r.IsValid())
            okButton.Enabled = failed Is Nothing
            If failed IsNot Nothing Then tip.SetToolTip(failed.Box, failed.Message)
        End Sub
    End Class
End Namespace

''' <summary>
''' A page's weekly schedule: the time of day and the weekdays. The time dialog and the schedule box use two
''' sets of names for the same values (StartTime = RunScheduleTime, Monday = IsMondayRunScheduled, ...,
''' Weekend = Saturday and Sunday, TestChecked = IsRunScheduleDay).
''' </summary>
Public Class ScheduleSettings
    Public Property RunScheduleTime As Date
    Public Property IsRunScheduleDay As Boolean
    Public Property IsSundayRunScheduled As Boolean
    Public Property IsMondayRunScheduled As Boolean
    Public Property IsTuesdayRunScheduled As Boolean
    Public Property IsWednesdayRunScheduled As Boolean
    Public Property IsThursdayRunScheduled As Boolean
    Public Property IsFridayRunScheduled As Boolean
    Public Property IsSaturdayRunScheduled As Boolean

    Public Property StartTime As Date
        Get
            Return RunScheduleTime
        End Get
        Set(ByVal value As Date)
            RunScheduleTime = value
        End Set
    End Property

    Public Property TestChecked As Boolean
        Get
            Return IsRunScheduleDay
        End Get
        Set(ByVal value As Boolean)
            IsRunScheduleDay = value
        End Set
    End Property

    Public Property Monday As Boolean
        Get
            Return IsMondayRunScheduled
        End Get
        Set(ByVal value As Boolean)
            IsMondayRunScheduled = value
        End Set
    End Property

    Public Property Tuesday As Boolean
        Get
            Return IsTuesdayRunScheduled
        End Get
        Set(ByVal value As Boolean)
            IsTuesdayRunScheduled = value
        End Set
    End Property

    Public Property Wednesday As Boolean
        Get
            Return IsWednesdayRunScheduled
        End Get
        Set(ByVal value As Boolean)
            IsWednesdayRunScheduled = value
        End Set
    End Property

    Public Property Thursday As Boolean
        Get
            Return IsThursdayRunScheduled
        End Get
        Set(ByVal value As Boolean)
            IsThursdayRunScheduled = value
        End Set
    End Property

    Public Property Friday As Boolean
        Get
            Return IsFridayRunScheduled
        End Get
        Set(ByVal value As Boolean)
            IsFridayRunScheduled = value
        End Set
    End Property

    Public Property Weekend As Boolean
        Get
            Return IsSaturdayRunScheduled AndAlso IsSundayRunScheduled
        End Get
        Set(ByVal value As Boolean)
            IsSaturdayRunScheduled = value
            IsSundayRunScheduled = value
        End Set
    End Property
End Class

Public Enum NotifyKind
    RegistryChanged
End Enum

Public Class NotifyArgs
    Public ReadOnly Kind As NotifyKind

    Public Sub New(ByVal kind As NotifyKind)
        Me.Kind = kind
    End Sub
End Class

''' <summary>Hands notifications of a kind to the handlers that subscribed to it.</summary>
Public Class NotifyCenter
    Private Shared ReadOnly instance As New NotifyCenter
    Private ReadOnly handlers As New List(Of KeyValuePair(Of NotifyKind, Action(Of NotifyArgs)))

    Public Shared Function GetInstance() As NotifyCenter
        Return instance
    End Function

    Public Sub Subscribe(ByVal handler As Action(Of NotifyArgs), ByVal kinds() As NotifyKind)
        SyncLock handlers
            For Each kind As NotifyKind In kinds
                handlers.Add(New KeyValuePair(Of NotifyKind, Action(Of NotifyArgs))(kind, handler))
            Next
        End SyncLock
    End Sub

    Public Sub Notify(ByVal kind As NotifyKind)
        Dim targets As KeyValuePair(Of NotifyKind, Action(Of NotifyArgs))()
        SyncLock handlers
            targets = handlers.Where(Function(h) h.Key = kind).ToArray()
        End SyncLock
        For Each h In targets
            h.Value.Invoke(New NotifyArgs(kind))
        Next
    End Sub
End Class

''' <summary>Whether a bound setting can be changed: an item whose Value has no setter is shown disabled.</summary>
Public Class ItemHelpers
    Public Shared Function IsReadOnly(ByVal item As Object) As Boolean
        Dim valueProperty = item.GetType().GetProperty("Value")
        Return valueProperty IsNot Nothing AndAlso Not valueProperty.CanWrite
    End Function
End Class

Namespace Forms
    ''' <summary>Common set-up of the bound setting controls: they take the dialogs' font.</summary>
    Public Class ControlSetup
        Public Shared Sub InitializeForm(ByVal control As Control)
            control.Font = SystemFonts.MessageBoxFont
        End Sub
    End Class
End Namespace

''' <summary>Saves objects as JSON text with their type names and fields, and reads them back (Newtonsoft.Json).</summary>
Public Class JsonSerializer
    Private Shared ReadOnly Settings As New Newtonsoft.Json.JsonSerializerSettings With {
        .TypeNameHandling = Newtonsoft.Json.TypeNameHandling.All,
        .ContractResolver = New Newtonsoft.Json.Serialization.DefaultContractResolver With {.IgnoreSerializableAttribute = False}}

    Public Shared Function a(ByVal value As Object) As String
        Return Newtonsoft.Json.JsonConvert.SerializeObject(value, Settings)
    End Function

    Public Shared Function a(ByVal text As String) As Object
        Return Newtonsoft.Json.JsonConvert.DeserializeObject(text, Settings)
    End Function
End Class
