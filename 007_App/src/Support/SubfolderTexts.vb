''' <summary>The text-table entries that the scheduler, setting models and dialogs read. The program's
''' strings are hidden, so each gives String.Empty.</summary>
Partial Public Class ResourceText
    Public Shared Function AccentOptionsDescription() As String
        Return String.Empty
    End Function
    Public Shared Function AccentOptionsTitle() As String
        Return String.Empty
    End Function
    Public Shared Function AskInstallUpdates() As String
        Return String.Empty
    End Function
    Public Shared Function AskStartUpdate() As String
        Return String.Empty
    End Function
    Public Shared Function BrightnessRangeDescription() As String
        Return String.Empty
    End Function
    Public Shared Function BrightnessRangeTitle() As String
        Return String.Empty
    End Function
    Public Shared Function BrightnessRangeUnit() As String
        Return String.Empty
    End Function
    Public Shared Function BrightnessSliderName() As String
        Return String.Empty
    End Function
    Public Shared Function BrightnessToggleName() As String
        Return String.Empty
    End Function
    Public Shared Function CancelButtonName() As String
        Return String.Empty
    End Function
    Public Shared Function CancelButtonText() As String
        Return String.Empty
    End Function
    Public Shared Function ChoiceFiveCaption() As String
        Return String.Empty
    End Function
    Public Shared Function ChoiceFiveName() As String
        Return String.Empty
    End Function
    Public Shared Function ChoiceFourCaption() As String
        Return String.Empty
    End Function
    Public Shared Function ChoiceFourName() As String
        Return String.Empty
    End Function
    Public Shared Function ChoiceOneCaption() As String
        Return String.Empty
    End Function
    Public Shared Function ChoiceOneName() As String
        Return String.Empty
    End Function
    Public Shared Function ChoiceSevenCaption() As String
        Return String.Empty
    End Function
    Public Shared Function ChoiceSevenName() As String
        Return String.Empty
    End Function
    Public Shared Function ChoiceSixCaption() As String
        Return String.Empty
    End Function
    Public Shared Function ChoiceSixName() As String
        Return String.Empty
    End Function
    Public Shared Function ChoiceThreeCaption() As String
        Return String.Empty
    End Function
    Public Shared Function ChoiceThreeName() As String
        Return String.Empty
    End Function
    Public Shared Function ChoiceTwoCaption() As String
        Return String.Empty
    End Function
    Public Shared Function ChoiceTwoName() As String
        Return String.Empty
    End Function
    Public Shared Function CloseButtonName() As String
        Return String.Empty
    End Function
    Public Shared Function CloseButtonText() As String
        Return String.Empty
    End Function
    Public Shared Function CloseLinkName() As String
        Return String.Empty
    End Function
    Public Shared Function CloseLinkText() As String
        Return String.Empty
    End Function
    Public Shared Function ColorRangeUnit() As String
        Return String.Empty
    End Function
    Public Shared Function ColorSchemeFormName() As String
        Return String.Empty
    End Function
    Public Shared Function ColorSchemeFormTitle() As String
        Return String.Empty
    End Function
    Public Shared Function DefaultOptionsDescription() As String
        Return String.Empty
    End Function
    Public Shared Function DefaultOptionsTitle() As String
        Return String.Empty
    End Function
    Public Shared Function DialogAllAppsNoAnswer() As String
        Return String.Empty
    End Function
    Public Shared Function DialogAllAppsOpen() As String
        Return String.Empty
    End Function
    Public Shared Function DialogAllAppsQuestion() As String
        Return String.Empty
    End Function
    Public Shared Function DialogFilesGroupsCaption() As String
        Return String.Empty
    End Function
    Public Shared Function DiskDetailsFormat() As String
        Return String.Empty
    End Function
    Public Shared Function DisksCaption() As String
        Return String.Empty
    End Function
    Public Shared Function EmailRuleText() As String
        Return String.Empty
    End Function
    Public Shared Function EntryDialogName() As String
        Return String.Empty
    End Function
    Public Shared Function EntryDialogTitle() As String
        Return String.Empty
    End Function
    Public Shared Function EntryFixedPrefix() As String
        Return String.Empty
    End Function
    Public Shared Function EntryFixedSuffix() As String
        Return String.Empty
    End Function
    Public Shared Function ExitCommand() As String
        Return String.Empty
    End Function
    Public Shared Function FileBase() As String
        Return String.Empty
    End Function
    Public Shared Function FileSpecific() As String
        Return String.Empty
    End Function
    Public Shared Function FixButtonText() As String
        Return String.Empty
    End Function
    Public Shared Function FixFailedMessage() As String
        Return String.Empty
    End Function
    Public Shared Function FolderPathControlName() As String
        Return String.Empty
    End Function
    Public Shared Function FridayScheduledKey() As String
        Return String.Empty
    End Function
    Public Shared Function FridayText() As String
        Return String.Empty
    End Function
    Public Shared Function GroupInfoCommand() As String
        Return String.Empty
    End Function
    Public Shared Function HighlightOptionsDescription() As String
        Return String.Empty
    End Function
    Public Shared Function HighlightOptionsTitle() As String
        Return String.Empty
    End Function
    Public Shared Function HintLabelName() As String
        Return String.Empty
    End Function
    Public Shared Function HintLabelText() As String
        Return String.Empty
    End Function
    Public Shared Function HoverLabelName() As String
        Return String.Empty
    End Function
    Public Shared Function HueRangeDescription() As String
        Return String.Empty
    End Function
    Public Shared Function HueRangeTitle() As String
        Return String.Empty
    End Function
    Public Shared Function HueSliderName() As String
        Return String.Empty
    End Function
    Public Shared Function HueToggleName() As String
        Return String.Empty
    End Function
    Public Shared Function InfoTitle() As String
        Return String.Empty
    End Function
    Public Shared Function IsScheduledKey() As String
        Return String.Empty
    End Function
    Public Shared Function ItemListFormName() As String
        Return String.Empty
    End Function
    Public Shared Function ItemListFormTitle() As String
        Return String.Empty
    End Function
    Public Shared Function ItemListName() As String
        Return String.Empty
    End Function
    Public Shared Function ItemPanelName() As String
        Return String.Empty
    End Function
    Public Shared Function LastRunKey() As String
        Return String.Empty
    End Function
    Public Shared Function LastUpdateKey() As String
        Return String.Empty
    End Function
    Public Shared Function LinkLabelName() As String
        Return String.Empty
    End Function
    Public Shared Function LinkLabelText() As String
        Return String.Empty
    End Function
    Public Shared Function ListSeparator() As String
        Return String.Empty
    End Function
    Public Shared Function LoginRuleText() As String
        Return String.Empty
    End Function
    Public Shared Function MondayScheduledKey() As String
        Return String.Empty
    End Function
    Public Shared Function MondayText() As String
        Return String.Empty
    End Function
    Public Shared Function NameEditName() As String
        Return String.Empty
    End Function
    Public Shared Function NameLabelName() As String
        Return String.Empty
    End Function
    Public Shared Function NameLabelText() As String
        Return String.Empty
    End Function
    Public Shared Function NameRequiredWarning() As String
        Return String.Empty
    End Function
    Public Shared Function NoItemHeader() As String
        Return String.Empty
    End Function
    Public Shared Function NoItemText() As String
        Return String.Empty
    End Function
    Public Shared Function NoPathText() As String
        Return String.Empty
    End Function
    Public Shared Function NoScheduleDaysText() As String
        Return String.Empty
    End Function
    Public Shared Function NotesEditName() As String
        Return String.Empty
    End Function
    Public Shared Function NotesRequiredWarning() As String
        Return String.Empty
    End Function
    Public Shared Function OkButtonName() As String
        Return String.Empty
    End Function
    Public Shared Function OpenFolderLinkName() As String
        Return String.Empty
    End Function
    Public Shared Function OpenFolderLinkText() As String
        Return String.Empty
    End Function
    Public Shared Function PanelIcon() As String
        Return String.Empty
    End Function
    Public Shared Function PanelTitle() As String
        Return String.Empty
    End Function
    Public Shared Function PasswordRuleText() As String
        Return String.Empty
    End Function
    Public Shared Function PathLinkText() As String
        Return String.Empty
    End Function
    Public Shared Function ProductName() As String
        Return String.Empty
    End Function
    Public Shared Function RegVal_Misc_RemoveFilesFromTrash() As String
        Return String.Empty
    End Function
    Public Shared Function RegisterErrorMessage() As String
        Return String.Empty
    End Function
    Public Shared Function RegistrationTitle() As String
        Return String.Empty
    End Function
    Public Shared Function RegistryBase() As String
        Return String.Empty
    End Function
    Public Shared Function RestartInfo() As String
        Return String.Empty
    End Function
    Public Shared Function SaturationRangeDescription() As String
        Return String.Empty
    End Function
    Public Shared Function SaturationRangeTitle() As String
        Return String.Empty
    End Function
    Public Shared Function SaturationSliderName() As String
        Return String.Empty
    End Function
    Public Shared Function SaturationToggleName() As String
        Return String.Empty
    End Function
    Public Shared Function SaturdayScheduledKey() As String
        Return String.Empty
    End Function
    Public Shared Function SaturdayText() As String
        Return String.Empty
    End Function
    Public Shared Function ScheduleFormat() As String
        Return String.Empty
    End Function
    Public Shared Function ScheduleOffText() As String
        Return String.Empty
    End Function
    Public Shared Function ScheduleTimeKey() As String
        Return String.Empty
    End Function
    Public Shared Function SecondaryOptionsDescription() As String
        Return String.Empty
    End Function
    Public Shared Function SecondaryOptionsTitle() As String
        Return String.Empty
    End Function
    Public Shared Function Setting_RemoveFilesFromTrash_Name() As String
        Return String.Empty
    End Function
    Public Shared Function SkinName() As String
        Return String.Empty
    End Function
    Public Shared Function SundayScheduledKey() As String
        Return String.Empty
    End Function
    Public Shared Function SundayText() As String
        Return String.Empty
    End Function
    Public Shared Function ThursdayScheduledKey() As String
        Return String.Empty
    End Function
    Public Shared Function ThursdayText() As String
        Return String.Empty
    End Function
    Public Shared Function TimeEditName() As String
        Return String.Empty
    End Function
    Public Shared Function TimeLabelName() As String
        Return String.Empty
    End Function
    Public Shared Function TimeLabelText() As String
        Return String.Empty
    End Function
    Public Shared Function TimeSettingsDialogName() As String
        Return String.Empty
    End Function
    Public Shared Function TimeSettingsDialogTitle() As String
        Return String.Empty
    End Function
    Public Shared Function TipLabel() As String
        Return String.Empty
    End Function
    Public Shared Function TitleLabelName() As String
        Return String.Empty
    End Function
    Public Shared Function TitleLabelText() As String
        Return String.Empty
    End Function
    Public Shared Function TuesdayScheduledKey() As String
        Return String.Empty
    End Function
    Public Shared Function TuesdayText() As String
        Return String.Empty
    End Function
    Public Shared Function UpdateCaption() As String
        Return String.Empty
    End Function
    Public Shared Function UpdateFileFormat() As String
        Return String.Empty
    End Function
    Public Shared Function UpdateFormName() As String
        Return String.Empty
    End Function
    Public Shared Function UpdateInfoText() As String
        Return String.Empty
    End Function
    Public Shared Function UpdateLinkName() As String
        Return String.Empty
    End Function
    Public Shared Function UpdateLinkText() As String
        Return String.Empty
    End Function
    Public Shared Function UpdateLogStart() As String
        Return String.Empty
    End Function
    Public Shared Function UpdateTitle() As String
        Return String.Empty
    End Function
    Public Shared Function UpdatingItem() As String
        Return String.Empty
    End Function
    Public Shared Function ViewApply() As String
        Return String.Empty
    End Function
    Public Shared Function ViewExit() As String
        Return String.Empty
    End Function
    Public Shared Function ViewHeader() As String
        Return String.Empty
    End Function
    Public Shared Function WaitAllProcessesCommand() As String
        Return String.Empty
    End Function
    Public Shared Function WednesdayScheduledKey() As String
        Return String.Empty
    End Function
    Public Shared Function WednesdayText() As String
        Return String.Empty
    End Function
    Public Shared Function WidthRangeDescription() As String
        Return String.Empty
    End Function
    Public Shared Function WidthRangeTitle() As String
        Return String.Empty
    End Function
    Public Shared Function WidthRangeUnit() As String
        Return String.Empty
    End Function
    Public Shared Function WidthSliderName() As String
        Return String.Empty
    End Function
    Public Shared Function WidthToggleName() As String
        Return String.Empty
    End Function
    Public Shared Function WorkWait() As String
        Return String.Empty
    End Function
    Public Shared Function cc() As String
        Return String.Empty
    End Function
    Public Shared Function cd() As String
        Return String.Empty
    End Function
    Public Shared Function ce() As String
        Return String.Empty
    End Function
    Public Shared Function cf() As String
        Return String.Empty
    End Function
    Public Shared Function cg() As String
        Return String.Empty
    End Function
    Public Shared Function ch() As String
        Return String.Empty
    End Function
    Public Shared Function ep() As String
        Return String.Empty
    End Function
    Public Shared Function eq() As String
        Return String.Empty
    End Function
    Public Shared Function er() As String
        Return String.Empty
    End Function
    Public Shared Function es() As String
        Return String.Empty
    End Function
    Public Shared Function et() As String
        Return String.Empty
    End Function
    Public Shared Function eu() As String
        Return String.Empty
    End Function
    Public Shared Function ev() As String
        Return String.Empty
    End Function
    Public Shared Function ew() As String
        Return String.Empty
    End Function
    Public Shared Function ex() As String
        Return String.Empty
    End Function
    Public Shared Function ey() As String
        Return String.Empty
    End Function
    Public Shared Function gx() As String
        Return String.Empty
    End Function
    Public Shared Function ik() As String
        Return String.Empty
    End Function
    Public Shared Function ix() As String
        Return String.Empty
    End Function
    Public Shared Function iy() As String
        Return String.Empty
    End Function
    Public Shared Function iz() As String
        Return String.Empty
    End Function
    Public Shared Function ja() As String
        Return String.Empty
    End Function
    Public Shared Function jb() As String
        Return String.Empty
    End Function
    Public Shared Function jc() As String
        Return String.Empty
    End Function
End Class
