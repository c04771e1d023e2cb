' The hidden strings of the scan pages. Their text is hidden, so every getter gives String.Empty.
Partial Public Class ResourceText
    Public Shared Function ApplicationsKeyPrefix() As String
        Return String.Empty
    End Function
    Public Shared Function Backsplash() As String
        Return String.Empty
    End Function
    Public Shared Function CheckingKeyText() As String
        Return String.Empty
    End Function
    Public Shared Function ClassWithoutReferenceReason() As String
        Return String.Empty
    End Function
    Public Shared Function ClassesRootCategory() As String
        Return String.Empty
    End Function
    Public Shared Function CloseBrace() As String
        Return String.Empty
    End Function
    Public Shared Function ClsidCloseBrace() As String
        Return String.Empty
    End Function
    Public Shared Function ClsidEmptyKeyMessage() As String
        Return String.Empty
    End Function
    Public Shared Function ClsidEmptyMessage2() As String
        Return String.Empty
    End Function
    Public Shared Function ClsidEmptyMessage3() As String
        Return String.Empty
    End Function
    Public Shared Function ClsidEmptyMessage4() As String
        Return String.Empty
    End Function
    Public Shared Function ClsidEmptyMessage5() As String
        Return String.Empty
    End Function
    Public Shared Function ClsidEmptyMessage6() As String
        Return String.Empty
    End Function
    Public Shared Function ClsidEmptyMessage7() As String
        Return String.Empty
    End Function
    Public Shared Function ClsidEmptyMessage8() As String
        Return String.Empty
    End Function
    Public Shared Function ClsidInvalidMessage1() As String
        Return String.Empty
    End Function
    Public Shared Function ClsidInvalidMessage2() As String
        Return String.Empty
    End Function
    Public Shared Function ClsidInvalidMessage3() As String
        Return String.Empty
    End Function
    Public Shared Function ClsidInvalidMessage4() As String
        Return String.Empty
    End Function
    Public Shared Function ClsidInvalidMessage5() As String
        Return String.Empty
    End Function
    Public Shared Function ClsidInvalidMessage6() As String
        Return String.Empty
    End Function
    Public Shared Function ClsidInvalidMessage7() As String
        Return String.Empty
    End Function
    Public Shared Function ClsidInvalidMessage8() As String
        Return String.Empty
    End Function
    Public Shared Function ClsidKeyName() As String
        Return String.Empty
    End Function
    Public Shared Function ClsidKeyPrefix() As String
        Return String.Empty
    End Function
    Public Shared Function ClsidOpenBrace() As String
        Return String.Empty
    End Function
    Public Shared Function ClsidRefSuffix() As String
        Return String.Empty
    End Function
    Public Shared Function ClsidScanStatus() As String
        Return String.Empty
    End Function
    Public Shared Function ClsidSuffix1() As String
        Return String.Empty
    End Function
    Public Shared Function ClsidSuffix2() As String
        Return String.Empty
    End Function
    Public Shared Function ClsidSuffix3() As String
        Return String.Empty
    End Function
    Public Shared Function ClsidSuffix4() As String
        Return String.Empty
    End Function
    Public Shared Function ClsidSuffix5() As String
        Return String.Empty
    End Function
    Public Shared Function ClsidSuffix6() As String
        Return String.Empty
    End Function
    Public Shared Function ClsidSuffix7() As String
        Return String.Empty
    End Function
    Public Shared Function ClsidSuffix8() As String
        Return String.Empty
    End Function
    Public Shared Function ComRecordFlag() As String
        Return String.Empty
    End Function
    Public Shared Function ComRecordSection() As String
        Return String.Empty
    End Function
    Public Shared Function ComScanStatus() As String
        Return String.Empty
    End Function
    Public Shared Function CommandSuffix() As String
        Return String.Empty
    End Function
    Public Shared Function Control_OptiToolCopy() As String
        Return String.Empty
    End Function
    Public Shared Function CurrentUserName() As String
        Return String.Empty
    End Function
    Public Shared Function DataDefault() As String
        Return String.Empty
    End Function
    Public Shared Function DecodedKeySuffix() As String
        Return String.Empty
    End Function
    Public Shared Function DefaultRequiredSuffix() As String
        Return String.Empty
    End Function
    Public Shared Function Default_0() As String
        Return String.Empty
    End Function
    Public Shared Function DevicesKeyPath() As String
        Return String.Empty
    End Function
    Public Shared Function DevicesKeyPrefix() As String
        Return String.Empty
    End Function
    Public Shared Function DriveNetwork() As String
        Return String.Empty
    End Function
    Public Shared Function Empty() As String
        Return String.Empty
    End Function
    Public Shared Function EmptyClassKeyReason() As String
        Return String.Empty
    End Function
    Public Shared Function EmptyClsidRefReason() As String
        Return String.Empty
    End Function
    Public Shared Function EmptyFileExtReason() As String
        Return String.Empty
    End Function
    Public Shared Function EmptyKeyCategory() As String
        Return String.Empty
    End Function
    Public Shared Function EmptyKeyDescription() As String
        Return String.Empty
    End Function
    Public Shared Function EmptyProgIdRefReason() As String
        Return String.Empty
    End Function
    Public Shared Function EmptySoftwareCategory() As String
        Return String.Empty
    End Function
    Public Shared Function EmptyText() As String
        Return String.Empty
    End Function
    Public Shared Function Exclude_EmptyFile() As String
        Return String.Empty
    End Function
    Public Shared Function ExcludedClass1() As String
        Return String.Empty
    End Function
    Public Shared Function ExcludedClass2() As String
        Return String.Empty
    End Function
    Public Shared Function ExcludedClass3() As String
        Return String.Empty
    End Function
    Public Shared Function ExcludedClass4() As String
        Return String.Empty
    End Function
    Public Shared Function ExcludedClass5() As String
        Return String.Empty
    End Function
    Public Shared Function ExcludedClass6() As String
        Return String.Empty
    End Function
    Public Shared Function ExcludedClass7() As String
        Return String.Empty
    End Function
    Public Shared Function ExcludedClass8() As String
        Return String.Empty
    End Function
    Public Shared Function ExcludedKeyName1() As String
        Return String.Empty
    End Function
    Public Shared Function ExcludedKeyName2() As String
        Return String.Empty
    End Function
    Public Shared Function ExcludedKeyName3() As String
        Return String.Empty
    End Function
    Public Shared Function ExcludedKeyName4() As String
        Return String.Empty
    End Function
    Public Shared Function ExtensionPrefix() As String
        Return String.Empty
    End Function
    Public Shared Function ExtensionWithoutReferenceReason() As String
        Return String.Empty
    End Function
    Public Shared Function FileExtsKey() As String
        Return String.Empty
    End Function
    Public Shared Function FileExtsKeyPrefix() As String
        Return String.Empty
    End Function
    Public Shared Function FirstEmptyCheckSuffix() As String
        Return String.Empty
    End Function
    Public Shared Function FirstEmptyKeyReason() As String
        Return String.Empty
    End Function
    Public Shared Function FirstStartupKey() As String
        Return String.Empty
    End Function
    Public Shared Function Folder_Common_Files() As String
        Return String.Empty
    End Function
    Public Shared Function Folder_DocAndSettings() As String
        Return String.Empty
    End Function
    Public Shared Function Folder_DocAndSettings_Windows() As String
        Return String.Empty
    End Function
    Public Shared Function Folder_Internet_Explorer() As String
        Return String.Empty
    End Function
    Public Shared Function Folder_Microsoft_Frameworks() As String
        Return String.Empty
    End Function
    Public Shared Function Folder_RootTrash_1() As String
        Return String.Empty
    End Function
    Public Shared Function Folder_RootTrash_2() As String
        Return String.Empty
    End Function
    Public Shared Function Folder_RootTrash_3() As String
        Return String.Empty
    End Function
    Public Shared Function Folder_SoftwareDistribution_DataStore() As String
        Return String.Empty
    End Function
    Public Shared Function Folder_Temp() As String
        Return String.Empty
    End Function
    Public Shared Function Folder_UserTemp() As String
        Return String.Empty
    End Function
    Public Shared Function Folder_WinTrash_2() As String
        Return String.Empty
    End Function
    Public Shared Function Folder_WindowsTemp() As String
        Return String.Empty
    End Function
    Public Shared Function Folder_Windows_AutoUpdate() As String
        Return String.Empty
    End Function
    Public Shared Function Folder_Windows_Update() As String
        Return String.Empty
    End Function
    Public Shared Function FourthEmptyCheckSuffix() As String
        Return String.Empty
    End Function
    Public Shared Function FourthEmptyKeyReason() As String
        Return String.Empty
    End Function
    Public Shared Function GuidReferenceCategory() As String
        Return String.Empty
    End Function
    Public Shared Function GuidReferenceDescription() As String
        Return String.Empty
    End Function
    Public Shared Function HandlerListSuffix() As String
        Return String.Empty
    End Function
    Public Shared Function InterfaceClsidEmptyMessage() As String
        Return String.Empty
    End Function
    Public Shared Function InterfaceClsidInvalidMessage() As String
        Return String.Empty
    End Function
    Public Shared Function InterfaceClsidSuffix() As String
        Return String.Empty
    End Function
    Public Shared Function InterfaceKeyName() As String
        Return String.Empty
    End Function
    Public Shared Function InterfaceKeyPrefix() As String
        Return String.Empty
    End Function
    Public Shared Function InterfaceScanStatus() As String
        Return String.Empty
    End Function
    Public Shared Function InvalidShellValuePathReason() As String
        Return String.Empty
    End Function
    Public Shared Function InvalidValuePathReason() As String
        Return String.Empty
    End Function
    Public Shared Function KeySeparator() As String
        Return String.Empty
    End Function
    Public Shared Function LnkExtension() As String
        Return String.Empty
    End Function
    Public Shared Function LocalMachineName() As String
        Return String.Empty
    End Function
    Public Shared Function LookingIntoDeviceText() As String
        Return String.Empty
    End Function
    Public Shared Function LookingIntoKeyText() As String
        Return String.Empty
    End Function
    Public Shared Function MachineKeysPath() As String
        Return String.Empty
    End Function
    Public Shared Function MachineKeysPrefix() As String
        Return String.Empty
    End Function
    Public Shared Function MissingClsidReason() As String
        Return String.Empty
    End Function
    Public Shared Function MissingCommandReason() As String
        Return String.Empty
    End Function
    Public Shared Function MissingDefaultReason() As String
        Return String.Empty
    End Function
    Public Shared Function MissingHandlerClsidReason() As String
        Return String.Empty
    End Function
    Public Shared Function MissingHandlerReason() As String
        Return String.Empty
    End Function
    Public Shared Function MissingProgIdReason() As String
        Return String.Empty
    End Function
    Public Shared Function MissingStartupFileReason() As String
        Return String.Empty
    End Function
    Public Shared Function MruListValueName() As String
        Return String.Empty
    End Function
    Public Shared Function Name_Default_UserFolder() As String
        Return String.Empty
    End Function
    Public Shared Function Name_Default_UserName() As String
        Return String.Empty
    End Function
    Public Shared Function NullClsid() As String
        Return String.Empty
    End Function
    Public Shared Function OpenBrace() As String
        Return String.Empty
    End Function
    Public Shared Function OpenWithListSuffix() As String
        Return String.Empty
    End Function
    Public Shared Function OpenWithProgidsSuffix() As String
        Return String.Empty
    End Function
    Public Shared Function OrphanReferenceReason() As String
        Return String.Empty
    End Function
    Public Shared Function PathSeparator() As String
        Return String.Empty
    End Function
    Public Shared Function Pattern_AllFiles() As String
        Return String.Empty
    End Function
    Public Shared Function ProgIdRefSuffix() As String
        Return String.Empty
    End Function
    Public Shared Function ProtectedKeyMarker() As String
        Return String.Empty
    End Function
    Public Shared Function ProtectedKeyName01() As String
        Return String.Empty
    End Function
    Public Shared Function ProtectedKeyName02() As String
        Return String.Empty
    End Function
    Public Shared Function ProtectedKeyName03() As String
        Return String.Empty
    End Function
    Public Shared Function ProtectedKeyName04() As String
        Return String.Empty
    End Function
    Public Shared Function ProtectedKeyName05() As String
        Return String.Empty
    End Function
    Public Shared Function ProtectedKeyName06() As String
        Return String.Empty
    End Function
    Public Shared Function ProtectedKeyName07() As String
        Return String.Empty
    End Function
    Public Shared Function ProtectedKeyName08() As String
        Return String.Empty
    End Function
    Public Shared Function ProtectedKeyName09() As String
        Return String.Empty
    End Function
    Public Shared Function ProtectedKeyName10() As String
        Return String.Empty
    End Function
    Public Shared Function ProtectedKeyName11() As String
        Return String.Empty
    End Function
    Public Shared Function ProtectedKeyName12() As String
        Return String.Empty
    End Function
    Public Shared Function ProtectedKeyName13() As String
        Return String.Empty
    End Function
    Public Shared Function ProtectedKeyName14() As String
        Return String.Empty
    End Function
    Public Shared Function ProtectedKeyName15() As String
        Return String.Empty
    End Function
    Public Shared Function ProtectedKeyName16() As String
        Return String.Empty
    End Function
    Public Shared Function ProtectedKeyName17() As String
        Return String.Empty
    End Function
    Public Shared Function ProtectedKeyName18() As String
        Return String.Empty
    End Function
    Public Shared Function ProtectedKeyName19() As String
        Return String.Empty
    End Function
    Public Shared Function ProtectedKeyName20() As String
        Return String.Empty
    End Function
    Public Shared Function ProtectedKeyName21() As String
        Return String.Empty
    End Function
    Public Shared Function ProtectedKeyName22() As String
        Return String.Empty
    End Function
    Public Shared Function ProtectedKeyName23() As String
        Return String.Empty
    End Function
    Public Shared Function ProtectedKeyName24() As String
        Return String.Empty
    End Function
    Public Shared Function ProtectedKeyName25() As String
        Return String.Empty
    End Function
    Public Shared Function ProtectedKeyName26() As String
        Return String.Empty
    End Function
    Public Shared Function ProtectedKeyName27() As String
        Return String.Empty
    End Function
    Public Shared Function ProtectedKeyName28() As String
        Return String.Empty
    End Function
    Public Shared Function ProtectedKeyName29() As String
        Return String.Empty
    End Function
    Public Shared Function ProtectedKeyName30() As String
        Return String.Empty
    End Function
    Public Shared Function ProtectedKeyName31() As String
        Return String.Empty
    End Function
    Public Shared Function ProtectedKeyName32() As String
        Return String.Empty
    End Function
    Public Shared Function ProtectedKeyName33() As String
        Return String.Empty
    End Function
    Public Shared Function ProtectedKeyName34() As String
        Return String.Empty
    End Function
    Public Shared Function ProtectedKeyName35() As String
        Return String.Empty
    End Function
    Public Shared Function ProtectedKeyName36() As String
        Return String.Empty
    End Function
    Public Shared Function ProtectedKeyName37() As String
        Return String.Empty
    End Function
    Public Shared Function ProtectedKeyName38() As String
        Return String.Empty
    End Function
    Public Shared Function ProtectedKeyName39() As String
        Return String.Empty
    End Function
    Public Shared Function ProtectedKeyName40() As String
        Return String.Empty
    End Function
    Public Shared Function ProtectedKeyName41() As String
        Return String.Empty
    End Function
    Public Shared Function ProtectedKeyName42() As String
        Return String.Empty
    End Function
    Public Shared Function ReadingValueText() As String
        Return String.Empty
    End Function
    Public Shared Function RegVal_Misc_TrashScanAll() As String
        Return String.Empty
    End Function
    Public Shared Function RegVal_Misc_UserProfile() As String
        Return String.Empty
    End Function
    Public Shared Function Restore_BrokenShortcut() As String
        Return String.Empty
    End Function
    Public Shared Function Restore_DirectoryFromTrash() As String
        Return String.Empty
    End Function
    Public Shared Function Restore_EmptyDirectory() As String
        Return String.Empty
    End Function
    Public Shared Function Restore_EmptyFile() As String
        Return String.Empty
    End Function
    Public Shared Function Restore_EmptyProgramFilesFolder() As String
        Return String.Empty
    End Function
    Public Shared Function Restore_EmptyProgramMenuFolder() As String
        Return String.Empty
    End Function
    Public Shared Function Restore_FileFromTrash() As String
        Return String.Empty
    End Function
    Public Shared Function Restore_Trash_Empty_OGG() As String
        Return String.Empty
    End Function
    Public Shared Function SafeLetterPattern() As String
        Return String.Empty
    End Function
    Public Shared Function SafeSymbolPattern() As String
        Return String.Empty
    End Function
    Public Shared Function ScanDevicesText() As String
        Return String.Empty
    End Function
    Public Shared Function ScanMachineKeysText() As String
        Return String.Empty
    End Function
    Public Shared Function ScanSoftwareText() As String
        Return String.Empty
    End Function
    Public Shared Function ScanTheKeyText() As String
        Return String.Empty
    End Function
    Public Shared Function ScanningClassText() As String
        Return String.Empty
    End Function
    Public Shared Function ScanningClassesRootText() As String
        Return String.Empty
    End Function
    Public Shared Function ScanningFileExtText() As String
        Return String.Empty
    End Function
    Public Shared Function ScanningFileExtsText() As String
        Return String.Empty
    End Function
    Public Shared Function ScanningFirstStartupText() As String
        Return String.Empty
    End Function
    Public Shared Function ScanningOpenWithExtText() As String
        Return String.Empty
    End Function
    Public Shared Function ScanningOpenWithText() As String
        Return String.Empty
    End Function
    Public Shared Function ScanningRegistryText() As String
        Return String.Empty
    End Function
    Public Shared Function ScanningSecondStartupText() As String
        Return String.Empty
    End Function
    Public Shared Function ScanningStartupText() As String
        Return String.Empty
    End Function
    Public Shared Function SecondEmptyCheckSuffix() As String
        Return String.Empty
    End Function
    Public Shared Function SecondEmptyKeyReason() As String
        Return String.Empty
    End Function
    Public Shared Function SecondStartupKey() As String
        Return String.Empty
    End Function
    Public Shared Function SharedRootKeyPath() As String
        Return String.Empty
    End Function
    Public Shared Function SoftwareKeyPrefix() As String
        Return String.Empty
    End Function
    Public Shared Function SomeTrash_IgnoredFile() As String
        Return String.Empty
    End Function
    Public Shared Function SomeTrash_descriptionion() As String
        Return String.Empty
    End Function
    Public Shared Function SomeTrash_folderjpg() As String
        Return String.Empty
    End Function
    Public Shared Function SomeTrash_thumbsdb() As String
        Return String.Empty
    End Function
    Public Shared Function StartupCategory() As String
        Return String.Empty
    End Function
    Public Shared Function ThirdEmptyCheckSuffix() As String
        Return String.Empty
    End Function
    Public Shared Function ThirdEmptyKeyReason() As String
        Return String.Empty
    End Function
    Public Shared Function TypeLibEmptyMessage() As String
        Return String.Empty
    End Function
    Public Shared Function TypeLibFileEmptyMessage() As String
        Return String.Empty
    End Function
    Public Shared Function TypeLibFileMissingMessage() As String
        Return String.Empty
    End Function
    Public Shared Function TypeLibFileSuffix() As String
        Return String.Empty
    End Function
    Public Shared Function TypeLibHelpEmptyMessage() As String
        Return String.Empty
    End Function
    Public Shared Function TypeLibHelpMissingMessage() As String
        Return String.Empty
    End Function
    Public Shared Function TypeLibHelpSuffix() As String
        Return String.Empty
    End Function
    Public Shared Function TypeLibKeyName() As String
        Return String.Empty
    End Function
    Public Shared Function TypeLibKeyPrefix() As String
        Return String.Empty
    End Function
    Public Shared Function TypeLibMissingMessage() As String
        Return String.Empty
    End Function
    Public Shared Function TypeLibScanStatus() As String
        Return String.Empty
    End Function
    Public Shared Function TypeLibSuffix() As String
        Return String.Empty
    End Function
    Public Shared Function UserFileExtsCategory() As String
        Return String.Empty
    End Function
    Public Shared Function UserRootKeyPath() As String
        Return String.Empty
    End Function
    Public Shared Function WorkCompleted() As String
        Return String.Empty
    End Function
    Public Shared Function WorkTerminated() As String
        Return String.Empty
    End Function
    Public Shared Function WorkingWithKeyText() As String
        Return String.Empty
    End Function
    Public Shared Function asl() As String
        Return String.Empty
    End Function
    Public Shared Function co() As String
        Return String.Empty
    End Function
    Public Shared Function ff() As String
        Return String.Empty
    End Function
    Public Shared Function fg() As String
        Return String.Empty
    End Function
    Public Shared Function fh() As String
        Return String.Empty
    End Function
    Public Shared Function fi() As String
        Return String.Empty
    End Function
    Public Shared Function fj() As String
        Return String.Empty
    End Function
    Public Shared Function fk() As String
        Return String.Empty
    End Function
    Public Shared Function hd() As String
        Return String.Empty
    End Function
    Public Shared Function he() As String
        Return String.Empty
    End Function
    Public Shared Function hf() As String
        Return String.Empty
    End Function
    Public Shared Function hg() As String
        Return String.Empty
    End Function
    Public Shared Function [CleanAllButtonCaption]() As String
        Return String.Empty
    End Function
    Public Shared Function [CleanItemsFormat]() As String
        Return String.Empty
    End Function
    Public Shared Function [CleanSelectedCaption]() As String
        Return String.Empty
    End Function
    Public Shared Function [NothingSelectedCaption]() As String
        Return String.Empty
    End Function
    Public Shared Function [NothingSelectedText]() As String
        Return String.Empty
    End Function
    Public Shared Function [RunControlFormat]() As String
        Return String.Empty
    End Function
    Public Shared Function [ScanStartCaption]() As String
        Return String.Empty
    End Function
    Public Shared Function [aaa]() As String
        Return String.Empty
    End Function
    Public Shared Function [aab]() As String
        Return String.Empty
    End Function
    Public Shared Function [aac]() As String
        Return String.Empty
    End Function
    Public Shared Function [aad]() As String
        Return String.Empty
    End Function
    Public Shared Function [aae]() As String
        Return String.Empty
    End Function
    Public Shared Function [aaf]() As String
        Return String.Empty
    End Function
    Public Shared Function [aag]() As String
        Return String.Empty
    End Function
    Public Shared Function [aah]() As String
        Return String.Empty
    End Function
    Public Shared Function [aai]() As String
        Return String.Empty
    End Function
    Public Shared Function [aaj]() As String
        Return String.Empty
    End Function
    Public Shared Function [aak]() As String
        Return String.Empty
    End Function
    Public Shared Function [aal]() As String
        Return String.Empty
    End Function
    Public Shared Function [aam]() As String
        Return String.Empty
    End Function
    Public Shared Function [aan]() As String
        Return String.Empty
    End Function
    Public Shared Function [aao]() As String
        Return String.Empty
    End Function
    Public Shared Function [aap]() As String
        Return String.Empty
    End Function
    Public Shared Function [aaq]() As String
        Return String.Empty
    End Function
    Public Shared Function [aar]() As String
        Return String.Empty
    End Function
    Public Shared Function [aas]() As String
        Return String.Empty
    End Function
    Public Shared Function [aat]() As String
        Return String.Empty
    End Function
    Public Shared Function [aau]() As String
        Return String.Empty
    End Function
    Public Shared Function [aav]() As String
        Return String.Empty
    End Function
    Public Shared Function [aaw]() As String
        Return String.Empty
    End Function
    Public Shared Function [aax]() As String
        Return String.Empty
    End Function
    Public Shared Function [aay]() As String
        Return String.Empty
    End Function
    Public Shared Function [aaz]() As String
        Return String.Empty
    End Function
    Public Shared Function [aba]() As String
        Return String.Empty
    End Function
    Public Shared Function [abb]() As String
        Return String.Empty
    End Function
    Public Shared Function [abc]() As String
        Return String.Empty
    End Function
    Public Shared Function [ds]() As String
        Return String.Empty
    End Function
    Public Shared Function [du]() As String
        Return String.Empty
    End Function
    Public Shared Function [dv]() As String
        Return String.Empty
    End Function
    Public Shared Function [dy]() As String
        Return String.Empty
    End Function
    Public Shared Function [dz]() As String
        Return String.Empty
    End Function
    Public Shared Function [ea]() As String
        Return String.Empty
    End Function
    Public Shared Function [eb]() As String
        Return String.Empty
    End Function
    Public Shared Function [ec]() As String
        Return String.Empty
    End Function
    Public Shared Function [hp]() As String
        Return String.Empty
    End Function
    Public Shared Function [mb]() As String
        Return String.Empty
    End Function
    Public Shared Function [to]() As String
        Return String.Empty
    End Function
    Public Shared Function [tp]() As String
        Return String.Empty
    End Function
    Public Shared Function [tq]() As String
        Return String.Empty
    End Function
    Public Shared Function [tr]() As String
        Return String.Empty
    End Function
    Public Shared Function [ts]() As String
        Return String.Empty
    End Function
    Public Shared Function [tt]() As String
        Return String.Empty
    End Function
    Public Shared Function [tu]() As String
        Return String.Empty
    End Function
    Public Shared Function [tv]() As String
        Return String.Empty
    End Function
    Public Shared Function [tw]() As String
        Return String.Empty
    End Function
    Public Shared Function [tx]() As String
        Return String.Empty
    End Function
    Public Shared Function [ty]() As String
        Return String.Empty
    End Function
    Public Shared Function [tz]() As String
        Return String.Empty
    End Function
    Public Shared Function [dq]() As String
        Return String.Empty
    End Function
    Public Shared Function [dr]() As String
        Return String.Empty
    End Function
    Public Shared Function [dt]() As String
        Return String.Empty
    End Function
    Public Shared Function [dw]() As String
        Return String.Empty
    End Function
    Public Shared Function [dx]() As String
        Return String.Empty
    End Function
    Public Shared Function [ed]() As String
        Return String.Empty
    End Function
    Public Shared Function [ee]() As String
        Return String.Empty
    End Function
    Public Shared Function [ef]() As String
        Return String.Empty
    End Function
    Public Shared Function [eg]() As String
        Return String.Empty
    End Function
    Public Shared Function [eh]() As String
        Return String.Empty
    End Function
    Public Shared Function [ei]() As String
        Return String.Empty
    End Function
    Public Shared Function [ej]() As String
        Return String.Empty
    End Function
    Public Shared Function [gp]() As String
        Return String.Empty
    End Function
    Public Shared Function [gq]() As String
        Return String.Empty
    End Function
    Public Shared Function [jd]() As String
        Return String.Empty
    End Function
    Public Shared Function [je]() As String
        Return String.Empty
    End Function
    Public Shared Function [jf]() As String
        Return String.Empty
    End Function
    Public Shared Function [jg]() As String
        Return String.Empty
    End Function
    Public Shared Function [jh]() As String
        Return String.Empty
    End Function
    Public Shared Function [ji]() As String
        Return String.Empty
    End Function
    Public Shared Function [jj]() As String
        Return String.Empty
    End Function
    Public Shared Function [jk]() As String
        Return String.Empty
    End Function
    Public Shared Function [jl]() As String
        Return String.Empty
    End Function
    Public Shared Function [jm]() As String
        Return String.Empty
    End Function
    Public Shared Function [jn]() As String
        Return String.Empty
    End Function
    Public Shared Function [jo]() As String
        Return String.Empty
    End Function
    Public Shared Function [jp]() As String
        Return String.Empty
    End Function
    Public Shared Function [jq]() As String
        Return String.Empty
    End Function
    Public Shared Function [jr]() As String
        Return String.Empty
    End Function
    Public Shared Function [js]() As String
        Return String.Empty
    End Function
    Public Shared Function [jt]() As String
        Return String.Empty
    End Function
    Public Shared Function [ju]() As String
        Return String.Empty
    End Function
    Public Shared Function [jv]() As String
        Return String.Empty
    End Function
End Class
