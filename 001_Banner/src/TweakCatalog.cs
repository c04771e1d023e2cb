extern alias r004;
extern alias r004cs;
internal static class TweakCatalog {
    public static NavigationItem[] CreatePages(SplashForm splash) {
        int key = 10;
        splash.SetProgress(10);
        splash.SetStatus(Module.Decode("", key));

        NavigationItem firstGroup = new NavigationItem(Module.Decode("", key), Module.Decode("", key), new PageItem[] {
            new PageItem(new GroupFactory(CreateLaunchersTree), typeof(ev), Module.Decode("", key), Module.Decode("", key)),
            new PageItem(new GroupFactory(CreateGroup1Tree2), typeof(el), Module.Decode("", key), Module.Decode("", key), false),
            new PageItem(new GroupFactory(CreateGroup1Tree3), typeof(io), Module.Decode("", key), Module.Decode("", key), true),
            new PageItem(new GroupFactory(CreateGroup1Tree4), typeof(c1), Module.Decode("", key), Module.Decode("", key), true),
            new PageItem(new GroupFactory(CreateSystemTweaksTree), Module.Decode("", key), Module.Decode("", key), true)
        });
        splash.SetProgress(30);
        splash.SetStatus(Module.Decode("", key));

        NavigationItem secondGroup = new NavigationItem(Module.Decode("", key), Module.Decode("", key), new PageItem[] {
            new PageItem(new GroupFactory(CreateGroup2Tree1), Module.Decode("", key), Module.Decode("", key), false),
            new PageItem(new GroupFactory(CreateGroup2Tree2), Module.Decode("", key), Module.Decode("", key), true),
            new PageItem(new GroupFactory(CreateProgramListsTree), Module.Decode("", key), Module.Decode("", key)),
            new PageItem(new GroupFactory(CreateGroup2Tree4), Module.Decode("", key), Module.Decode("", key), true)
        });
        splash.SetProgress(50);
        splash.SetStatus(Module.Decode("", key));

        NavigationItem thirdGroup = new NavigationItem(Module.Decode("", key), Module.Decode("", key), new PageItem[] {
            new PageItem(new GroupFactory(CreateGroup3Tree1), Module.Decode("", key), Module.Decode("", key)),
            new PageItem(new GroupFactory(CreateGroup3Tree2), Module.Decode("", key), Module.Decode("", key), true),
            new PageItem(new GroupFactory(CreateGroup3Tree3), Module.Decode("", key), Module.Decode("", key)),
            new PageItem(new GroupFactory(CreateGroup3Tree4), Module.Decode("", key), Module.Decode("", key)),
            new PageItem(new GroupFactory(CreateControlPanelTree), Module.Decode("", key), Module.Decode("", key), true)
        });
        splash.SetProgress(70);
        splash.SetStatus(Module.Decode("", key));
        LicenseManager.StartLicenseCheck();

        PageItem extraItem = new PageItem(new GroupFactory(CreateGroup4Tree2), Module.Decode("", key), Module.Decode("", key));
        NavigationItem fourthGroup = new NavigationItem(Module.Decode("", key), Module.Decode("", key), new PageItem[] {
            new PageItem(new GroupFactory(CreateGroup4Tree1), Module.Decode("", key), Module.Decode("", key)),
            extraItem
        });

        NavigationItem fifthGroup = new NavigationItem(Module.Decode("", key), Module.Decode("", key), new PageItem[] {
            new PageItem(new GroupFactory(CreateGroup5Tree1), Module.Decode("", key), Module.Decode("", key)),
            new PageItem(new GroupFactory(CreateGroup5Tree2), Module.Decode("", key), Module.Decode("", key), true),
            new PageItem(new GroupFactory(CreateGroup5Tree3), Module.Decode("", key), Module.Decode("", key), true),
            new PageItem(new GroupFactory(CreateFileSystemTree), Module.Decode("", key), Module.Decode("", key), true),
            new PageItem(new GroupFactory(CreateGroup5Tree5), Module.Decode("", key), Module.Decode("", key), true)
        });
        splash.SetProgress(95);
        splash.SetStatus(Module.Decode("", key));

        NavigationItem sixthGroup = new NavigationItem(Module.Decode("", key), Module.Decode("", key), new PageItem[] {
            new PageItem(new GroupFactory(CreateStartMenuTree), Module.Decode("", key), Module.Decode("", key), true),
            new PageItem(new GroupFactory(CreateDesktopTree), Module.Decode("", key), Module.Decode("", key)),
            new PageItem(new GroupFactory(CreateMediaPlayerTree), Module.Decode("", key), Module.Decode("", key)),
            new PageItem(new GroupFactory(CreateErrorReportingTree), Module.Decode("", key), Module.Decode("", key), true),
            new PageItem(new GroupFactory(CreateInternetExplorerTree), Module.Decode("", key), Module.Decode("", key), true)
        });
        splash.SetProgress(100);

        NavigationItem seventhGroup = new NavigationItem(Module.Decode("", key), Module.Decode("", key), new PageItem[] {
            new PageItem(new GroupFactory(CreateGroup7Tree1), Module.Decode("", key), Module.Decode("", key)),
            new PageItem(new GroupFactory(CreateGroup7Tree2), Module.Decode("", key), Module.Decode("", key)),
            new PageItem(new GroupFactory(CreateGroup7Tree3), Module.Decode("", key), Module.Decode("", key)),
            new PageItem(new GroupFactory(CreateGroup7Tree4), Module.Decode("", key), Module.Decode("", key))
        });

        return new NavigationItem[] { firstGroup, secondGroup, thirdGroup, fourthGroup, fifthGroup, sixthGroup, seventhGroup };
    }

    private static NavigationTree CreateLaunchersTree() {
        int key = 4;
        string title = Module.Decode("", key);
        StyledPanel[] panels = new StyledPanel[] {
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), new System.Windows.Forms.Control[] {
                av.a((Interfaces.IProgramsLauncher)new gl(AppInfo.u, AppInfo.w)),
                av.a((Interfaces.IProgramsLauncher)new ig(AppInfo.u, AppInfo.w))
            }),
            new ev()
        };
        return new NavigationTree(title, panels);
    }

    private static NavigationTree CreateGroup1Tree2() {
        return new NavigationTree(Module.Decode("", 3), true, new StyledPanel[] { new el() });
    }

    private static NavigationTree CreateGroup1Tree3() {
        return new NavigationTree(Module.Decode("", 0), false, new StyledPanel[] { new io() });
    }

    private static NavigationTree CreateGroup1Tree4() {
        return new NavigationTree(Module.Decode("", 7), true, new StyledPanel[] { new c1() });
    }

    private static NavigationTree CreateSystemTweaksTree() {
        int key = 19;
        string title = Module.Decode("", key);
        StyledPanel[] panels = new StyledPanel[] {
            new TweakSection(Module.Decode("", key), new System.Windows.Forms.Control[] {
                av.a((Interfaces.IBooleanTweaker)new fo()),
                av.a((Interfaces.IBooleanTweaker)new r004cs::FeatureTweaks.UserFlagSettingSeven()),
                av.a((Interfaces.IBooleanTweaker)new gx()),
                av.a((Interfaces.IBooleanTweaker)new fq()),
                av.a((Interfaces.IBooleanTweaker)new iq()),
                av.a((Interfaces.IBooleanTweaker)new cl()),
                av.a((Interfaces.IBooleanTweaker)new ao())
            }),
            new TweakSection(Module.Decode("", key), new System.Windows.Forms.Control[] {
                av.a((Interfaces.IBooleanTweaker)new a6()),
                av.a((Interfaces.IBooleanTweaker)new bz()),
                av.a((Interfaces.IBooleanTweaker)new ei()),
                av.a((Interfaces.IBooleanTweaker)new hz()),
                av.a((Interfaces.IBooleanTweaker)new bg()),
                av.a((Interfaces.IBooleanTweaker)new ds()),
                av.a((Interfaces.IBooleanTweaker)new dq())
            }),
            new TweakSection(Module.Decode("", key), new System.Windows.Forms.Control[] {
                av.a((Interfaces.IIntervalSelecter)new x()),
                av.a((Interfaces.IIntervalSelecter)new c5()),
                av.a((Interfaces.IIntervalSelecter)new a2()),
                av.a((Interfaces.IIntervalSelecter)new eh())
            }),
            new TweakSection(Module.Decode("", key), new System.Windows.Forms.Control[] {
                av.a((Interfaces.IBooleanTweaker)new a9()),
                av.a((Interfaces.IBooleanTweaker)new ag()),
                av.a((Interfaces.IBooleanTweaker)new gv()),
                av.a((Interfaces.IBooleanTweaker)new h8()),
                av.a((Interfaces.IBooleanTweaker)new ih()),
                av.a((Interfaces.IBooleanTweaker)new ai()),
                av.a((Interfaces.IBooleanTweaker)new a1()),
                av.a((Interfaces.IBooleanTweaker)new bp()),
                av.a((Interfaces.IBooleanTweaker)new gc()),
                av.a((Interfaces.IBooleanTweaker)new p())
            }),
            new TweakSection(Module.Decode("", key), new System.Windows.Forms.Control[] {
                av.a((Interfaces.IBooleanTweaker)new g0()),
                av.a((Interfaces.IBooleanTweaker)new go()),
                av.a((Interfaces.IBooleanTweaker)new ek()),
                av.a((Interfaces.IBooleanTweaker)new d7())
            }),
            new TweakSection(Module.Decode("", key), new System.Windows.Forms.Control[] {
                av.a((Interfaces.IBooleanTweaker)new bu()),
                av.a((Interfaces.IBooleanTweaker)new d6()),
                av.a((Interfaces.IBooleanTweaker)new ad()),
                av.a((Interfaces.IBooleanTweaker)new il()),
                av.a((Interfaces.IBooleanTweaker)new aw()),
                av.a((Interfaces.IBooleanTweaker)new fz()),
                av.a((Interfaces.IBooleanTweaker)new b3()),
                av.a((Interfaces.IBooleanTweaker)new ed()),
                av.a((Interfaces.IBooleanTweaker)new gy()),
                av.a((Interfaces.IBooleanTweaker)new a())
            }),
            new TweakSection(Module.Decode("", key), new System.Windows.Forms.Control[] {
                av.a((Interfaces.IBooleanTweaker)new aa()),
                av.a((Interfaces.IBooleanTweaker)new s()),
                av.a((Interfaces.IBooleanTweaker)new dz())
            }),
            new TweakSection(Module.Decode("", key), new System.Windows.Forms.Control[] {
                av.a((Interfaces.IBooleanTweaker)new ch()),
                av.a((Interfaces.IBooleanTweaker)new bs()),
                av.a((Interfaces.IBooleanTweaker)new r004::CurrentUserDwordToggle2()),
                av.a((Interfaces.IBooleanTweaker)new eq()),
                av.a((Interfaces.IBooleanTweaker)new @if()),
                av.a((Interfaces.IBooleanTweaker)new f9()),
                av.a((Interfaces.IBooleanTweaker)new e4()),
                av.a((Interfaces.IBooleanTweaker)new g()),
                av.a((Interfaces.IBooleanTweaker)new cq())
            }),
            new TweakSection(Module.Decode("", key), new System.Windows.Forms.Control[] {
                av.a((Interfaces.IBooleanTweaker)new id()),
                av.a((Interfaces.IBooleanTweaker)new cr()),
                av.a((Interfaces.IBooleanTweaker)new al()),
                av.a((Interfaces.IBooleanTweaker)new ep()),
                av.a((Interfaces.IBooleanTweaker)new iu()),
                av.a((Interfaces.IBooleanTweaker)new es()),
                av.a((Interfaces.IBooleanTweaker)new ej()),
                av.a((Interfaces.IBooleanTweaker)new gs()),
                av.a((Interfaces.IBooleanTweaker)new eg()),
                av.a((Interfaces.IBooleanTweaker)new SecurityTweaks.DisableSystemRestore()),
                av.a((Interfaces.IBooleanTweaker)new cp()),
                av.a((Interfaces.IBooleanTweaker)new g7()),
                av.a((Interfaces.IBooleanTweaker)new eo()),
                av.a((Interfaces.IBooleanTweaker)new ga()),
                av.a((Interfaces.IBooleanTweaker)new bi()),
                av.a((Interfaces.IBooleanTweaker)new h7())
            })
        };
        return new NavigationTree(title, true, panels);
    }

    private static NavigationTree CreateGroup2Tree1() {
        return new NavigationTree(Module.Decode("", 4), true, new StyledPanel[] { new am() });
    }

    private static NavigationTree CreateGroup2Tree2() {
        return new NavigationTree(Module.Decode("", 10), true, new StyledPanel[] { new f6(), new it() });
    }

    private static NavigationTree CreateProgramListsTree() {
        int key = 13;
        string title = Module.Decode("", key);
        StyledPanel[] panels = new StyledPanel[] {
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), av.a((Interfaces.IProgramsLauncher[])e6.GetDefaultEntries())),
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), av.a((Interfaces.IProgramsLauncher[])e6.GetCoreEntries())),
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), av.a((Interfaces.IProgramsLauncher[])e6.GetProgramEntries())),
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), av.a((Interfaces.IProgramsLauncher[])e6.GetExtraEntries())),
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), av.a((Interfaces.IProgramsLauncher[])e6.GetOptionalEntries()))
        };
        return new NavigationTree(title, panels);
    }

    private static NavigationTree CreateGroup2Tree4() {
        return new NavigationTree(Module.Decode("", 13), true, new StyledPanel[] { new ip() });
    }

    private static NavigationTree CreateGroup3Tree1() {
        return new cw();
    }

    private static NavigationTree CreateGroup3Tree2() {
        int key = 13;
        string title = Module.Decode("", key);
        StyledPanel[] panels = new StyledPanel[] {
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), SystemChecks.IsVista(), new System.Windows.Forms.Control[] {
                av.a((Interfaces.IBooleanTweaker)new hg()),
                av.a((Interfaces.IBooleanTweaker)new ac()),
                av.a((Interfaces.IBooleanTweaker)new dd()),
                AppInfo.y,
                av.a((Interfaces.ISelectTweaker)new hw()),
                av.a((Interfaces.ISelectTweaker)new fc())
            })
        };
        return new NavigationTree(title, true, panels);
    }

    private static NavigationTree CreateGroup3Tree3() {
        return new ae();
    }

    private static NavigationTree CreateGroup3Tree4() {
        return new ef();
    }

    private static NavigationTree CreateControlPanelTree() {
        int key = 1;
        string title = Module.Decode("", key);
        StyledPanel[] panels = new StyledPanel[] {
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), new System.Windows.Forms.Control[] {
                av.a((Interfaces.IBooleanTweaker)new ControlPanelTweaks.HideAddHardware()),
                av.a((Interfaces.IBooleanTweaker)new ControlPanelTweaks.HideAddRemovePrograms()),
                av.a((Interfaces.IBooleanTweaker)new ControlPanelTweaks.HideDesktop()),
                av.a((Interfaces.IBooleanTweaker)new ControlPanelTweaks.HideDisplay()),
                av.a((Interfaces.IBooleanTweaker)new ControlPanelTweaks.HideGameControlers()),
                av.a((Interfaces.IBooleanTweaker)new ControlPanelTweaks.HideInrenet()),
                av.a((Interfaces.IBooleanTweaker)new ControlPanelTweaks.HideISCSIIndicator()),
                av.a((Interfaces.IBooleanTweaker)new ControlPanelTweaks.HideMouseAndKeyboards()),
                av.a((Interfaces.IBooleanTweaker)new ControlPanelTweaks.HideNetworkConnections()),
                av.a((Interfaces.IBooleanTweaker)new ControlPanelTweaks.HideODBC()),
                av.a((Interfaces.IBooleanTweaker)new ControlPanelTweaks.HidePeopleNearMe()),
                av.a((Interfaces.IBooleanTweaker)new ControlPanelTweaks.HidePowerManagement()),
                av.a((Interfaces.IBooleanTweaker)new ControlPanelTweaks.HideRegionalAndLanguageOptions()),
                av.a((Interfaces.IBooleanTweaker)new ControlPanelTweaks.HideSecurityCenter()),
                av.a((Interfaces.IBooleanTweaker)new ControlPanelTweaks.HideSoundAndAudio()),
                av.a((Interfaces.IBooleanTweaker)new ControlPanelTweaks.HideSystemProperties()),
                av.a((Interfaces.IBooleanTweaker)new ControlPanelTweaks.HideTabletPC()),
                av.a((Interfaces.IBooleanTweaker)new ControlPanelTweaks.HideTelephony()),
                av.a((Interfaces.IBooleanTweaker)new ControlPanelTweaks.HideTimeAndDate()),
                av.a((Interfaces.IBooleanTweaker)new ControlPanelTweaks.HideWindowsEventsReporting()),
                av.a((Interfaces.IBooleanTweaker)new ControlPanelTweaks.HideWindowsFirewall()),
                av.a((Interfaces.IBooleanTweaker)new ControlPanelTweaks.HideWirelessLink())
            }),
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), new System.Windows.Forms.Control[] {
                av.a((Interfaces.IBooleanTweaker)new ControlPanelTweaks.DisableAddRemovePrograms()),
                av.a((Interfaces.IBooleanTweaker)new ControlPanelTweaks.DisableAddPrograms()),
                av.a((Interfaces.IBooleanTweaker)new ControlPanelTweaks.DisableChangeRemovePrograms()),
                av.a(new ControlPanelTweaks.DisableSupportInformation(), false, SystemChecks.IsVista() || SystemChecks.IsWindows7OrLater()),
                av.a((Interfaces.IBooleanTweaker)new ControlPanelTweaks.DisableWindowsComponentsWizard()),
                av.a((Interfaces.IBooleanTweaker)new ControlPanelTweaks.HideAddProgramsFromCDROM()),
                av.a((Interfaces.IBooleanTweaker)new ControlPanelTweaks.HideAddProgramsFromMicrosoft()),
                av.a((Interfaces.IBooleanTweaker)new ControlPanelTweaks.HideAddProgramsFromNetwork())
            }),
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), SystemChecks.IsVista() || SystemChecks.IsWindows7OrLater(), new System.Windows.Forms.Control[] {
                av.a((Interfaces.IBooleanTweaker)new ControlPanelTweaks.DenyAccessToDisplay()),
                av.a((Interfaces.IBooleanTweaker)new ControlPanelTweaks.DisableAnimationSettings()),
                av.a((Interfaces.IBooleanTweaker)new ControlPanelTweaks.DisableColourScheme()),
                av.a((Interfaces.IBooleanTweaker)new ControlPanelTweaks.DisableFontSize()),
                av.a((Interfaces.IBooleanTweaker)new ControlPanelTweaks.HideDisplayAppearance()),
                av.a((Interfaces.IBooleanTweaker)new ControlPanelTweaks.HideDisplayBackGround()),
                av.a((Interfaces.IBooleanTweaker)new ControlPanelTweaks.HideDisplayDisplaySettings()),
                av.a((Interfaces.IBooleanTweaker)new ControlPanelTweaks.HideDisplayScreenSaver()),
                av.a((Interfaces.IBooleanTweaker)new ControlPanelTweaks.HideDisplayThemes())
            }),
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), SystemChecks.IsVista() || SystemChecks.IsWindows7OrLater(), new System.Windows.Forms.Control[] {
                av.a((Interfaces.IBooleanTweaker)new ControlPanelTweaks.VistaTurnOnOEM()),
                av.a((Interfaces.IBooleanTweaker)new ControlPanelTweaks.VistaTurnOnPerfomanceCenter()),
                av.a((Interfaces.IBooleanTweaker)new ControlPanelTweaks.VistaTurnOnPerfomanceProblems())
            }),
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), SystemChecks.IsVista() || SystemChecks.IsWindows7OrLater(), new System.Windows.Forms.Control[] {
                av.a((Interfaces.IBooleanTweaker)new ControlPanelTweaks.HideAdministrative()),
                av.a((Interfaces.IBooleanTweaker)new ControlPanelTweaks.HideGeographicLocation()),
                av.a((Interfaces.IBooleanTweaker)new ControlPanelTweaks.HideSelectLanguage()),
                av.a((Interfaces.IBooleanTweaker)new ControlPanelTweaks.HideUserLocale())
            })
        };
        return new NavigationTree(title, true, panels);
    }

    private static NavigationTree CreateGroup4Tree2() {
        return new dg();
    }

    private static NavigationTree CreateGroup4Tree1() {
        return new NavigationTree(Module.Decode("", 4), false, new StyledPanel[] { new cn(), new bf(), new fe() });
    }

    private static NavigationTree CreateGroup5Tree1() {
        int key = 1;
        string title = Module.Decode("", key);
        StyledPanel[] panels = new StyledPanel[] {
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), new System.Windows.Forms.Control[] {
                av.a((Interfaces.ISelectTweaker)new f0())
            }),
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), new System.Windows.Forms.Control[] {
                av.a((Interfaces.ISelectTweaker)new bn())
            })
        };
        return new NavigationTree(title, panels);
    }

    private static NavigationTree CreateGroup5Tree2() {
        return new NavigationTree(Module.Decode("", 4), true, new StyledPanel[] { new gh(), new f3() });
    }

    private static NavigationTree CreateGroup5Tree3() {
        int key = 6;
        string title = Module.Decode("", key);
        StyledPanel[] panels = new StyledPanel[] {
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), SystemChecks.IsVista() || SystemChecks.IsWindows7OrLater(), new System.Windows.Forms.Control[] {
                av.a((Interfaces.IBooleanTweaker)new fm(), true),
                av.a((Interfaces.IBooleanTweaker)new c2()),
                av.a((Interfaces.IBooleanTweaker)new em()),
                av.a((Interfaces.IBooleanTweaker)new gq())
            }),
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), new System.Windows.Forms.Control[] {
                av.a((Interfaces.ISelectTweaker)new ft())
            })
        };
        return new NavigationTree(title, true, panels);
    }

    private static NavigationTree CreateFileSystemTree() {
        int key = 11;
        string title = Module.Decode("", key);
        StyledPanel[] panels = new StyledPanel[] {
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), new System.Windows.Forms.Control[] {
                av.a((Interfaces.IBooleanTweaker)new SecurityTweaks.Disable83NameCreationOnNTFS()),
                av.a((Interfaces.IBooleanTweaker)new SecurityTweaks.DisableNTFSLastAccessTimeStamp()),
                av.a((Interfaces.IBooleanTweaker)new SecurityTweaks.DisableWindowsFileProtection()),
                av.a((Interfaces.IBooleanTweaker)new SecurityTweaks.HDBootDefrag()),
                av.a((Interfaces.IBooleanTweaker)new SecurityTweaks.HDClearPagefileOnShutdown()),
                av.a((Interfaces.IBooleanTweaker)new SecurityTweaks.OptimizeHardDriveWhenIdle())
            })
        };
        return new NavigationTree(title, true, panels);
    }

    private static NavigationTree CreateGroup5Tree5() {
        return new NavigationTree(Module.Decode("", 15), true, new StyledPanel[] { new f2() });
    }

    private static NavigationTree CreateStartMenuTree() {
        int key = 12;
        string title = Module.Decode("", key);
        StyledPanel[] panels = new StyledPanel[] {
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), new System.Windows.Forms.Control[] {
                av.a((Interfaces.IBooleanTweaker)new StartMenuTweaks.HideMuzicFolder()),
                av.a((Interfaces.IBooleanTweaker)new StartMenuTweaks.HideControlPanel()),
                av.a((Interfaces.IBooleanTweaker)new StartMenuTweaks.CascadeControlPanel()),
                av.a((Interfaces.IBooleanTweaker)new StartMenuTweaks.HideHelpPanel()),
                av.a((Interfaces.IBooleanTweaker)new StartMenuTweaks.HidePrinter()),
                av.a((Interfaces.IBooleanTweaker)new StartMenuTweaks.HideMyComputer()),
                av.a((Interfaces.IBooleanTweaker)new StartMenuTweaks.HideRun()),
                av.a((Interfaces.IBooleanTweaker)new StartMenuTweaks.HideShutdown()),
                av.a((Interfaces.IBooleanTweaker)new StartMenuTweaks.HideLogoff()),
                av.a((Interfaces.IBooleanTweaker)new StartMenuTweaks.ClearRecentItemsOnExit()),
                av.a((Interfaces.IBooleanTweaker)new StartMenuTweaks.DisableInteligentMenu()),
                av.a((Interfaces.IBooleanTweaker)new StartMenuTweaks.DisableStartMenuBaloons()),
                av.a((Interfaces.IBooleanTweaker)new StartMenuTweaks.DisableStartButtonBaloons()),
                av.a((Interfaces.IBooleanTweaker)new StartMenuTweaks.DisableStartMenuSubfolders()),
                av.a((Interfaces.IBooleanTweaker)new StartMenuTweaks.DisableDragAndContextMenu()),
                av.a((Interfaces.IBooleanTweaker)new StartMenuTweaks.HidePictures()),
                av.a((Interfaces.IBooleanTweaker)new StartMenuTweaks.RemoveUserFolder()),
                av.a((Interfaces.IBooleanTweaker)new StartMenuTweaks.RemoveFrequentPorgams()),
                av.a((Interfaces.IBooleanTweaker)new StartMenuTweaks.RemovePinnedPorgams()),
                av.a((Interfaces.IBooleanTweaker)new StartMenuTweaks.RemoveAllPorgams()),
                av.a((Interfaces.IBooleanTweaker)new StartMenuTweaks.EnableStartMenuScroll()),
                av.a((Interfaces.IBooleanTweaker)new StartMenuTweaks.HideFavourites()),
                av.a((Interfaces.IBooleanTweaker)new StartMenuTweaks.HideNetworkFolder()),
                av.a((Interfaces.IBooleanTweaker)new StartMenuTweaks.HideMyDocuments()),
                av.a(new StartMenuTweaks.HideGames(), false, SystemChecks.IsVista() || SystemChecks.IsWindows7OrLater()),
                av.a((Interfaces.IBooleanTweaker)new StartMenuTweaks.HighlightNewPrograms()),
                av.a((Interfaces.IBooleanTweaker)new StartMenuTweaks.ShowAdminTools())
            }),
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), SystemChecks.IsVista() || SystemChecks.IsWindows7OrLater(), new System.Windows.Forms.Control[] {
                av.a((Interfaces.IBooleanTweaker)new StartMenuTweaks.DontSearchCommunications()),
                av.a((Interfaces.IBooleanTweaker)new StartMenuTweaks.RemoveSearchComputer()),
                av.a((Interfaces.IBooleanTweaker)new StartMenuTweaks.DontSearchFiles()),
                av.a((Interfaces.IBooleanTweaker)new StartMenuTweaks.DontSearchFavHistory()),
                av.a((Interfaces.IBooleanTweaker)new StartMenuTweaks.DontSearchPrograms())
            }),
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), new System.Windows.Forms.Control[] {
                av.a((Interfaces.IProgramsLauncher)new StartMenuTweaks.ResortStartMenu())
            })
        };
        return new NavigationTree(title, panels);
    }

    private static NavigationTree CreateDesktopTree() {
        int key = 7;
        string title = Module.Decode("", key);
        StyledPanel[] panels = new StyledPanel[] {
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), new System.Windows.Forms.Control[] {
                av.a((Interfaces.IBooleanTweaker)new DesktopTweaks.ShowMyCompOnDesktop()),
                av.a((Interfaces.IBooleanTweaker)new DesktopTweaks.RestoreMyDocuments()),
                av.a((Interfaces.IBooleanTweaker)new DesktopTweaks.RestoreMyNetworkPlaces()),
                av.a((Interfaces.IBooleanTweaker)new DesktopTweaks.EnableRecycleBin()),
                av.a((Interfaces.IBooleanTweaker)new DesktopTweaks.ShowIEToDesktop()),
                av.a((Interfaces.IBooleanTweaker)new DesktopTweaks.RemoveSharedDocuments()),
                av.a((Interfaces.IBooleanTweaker)new DesktopTweaks.HideAllItems()),
                av.a((Interfaces.IBooleanTweaker)new DesktopTweaks.NoBandCustomize()),
                av.a((Interfaces.IBooleanTweaker)new DesktopTweaks.DisablePropertiesMyComputer()),
                av.a((Interfaces.IBooleanTweaker)new DesktopTweaks.NoPropertiesMyDocuments()),
                av.a((Interfaces.IBooleanTweaker)new DesktopTweaks.NoPropertiesRecycleBin())
            }),
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), new System.Windows.Forms.Control[] {
                av.a((Interfaces.IProgramsLauncher)new bk()),
                av.a((Interfaces.IProgramsLauncher)new Desktop.CreateLockComputer()),
                av.a((Interfaces.IProgramsLauncher)new Desktop.CreateLogOff()),
                av.a((Interfaces.IProgramsLauncher)new Desktop.CreateRestart()),
                av.a((Interfaces.IProgramsLauncher)new cd()),
                av.a((Interfaces.IProgramsLauncher)new bj()),
                av.a((Interfaces.IProgramsLauncher)new Desktop.CreateShutdown()),
                av.a((Interfaces.IProgramsLauncher)new Desktop.CreateSystemProperties())
            }),
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), new System.Windows.Forms.Control[] {
                av.a((Interfaces.IBooleanTweaker)new DesktopTweaks.DeActivateDesktopInfoTip()),
                av.a((Interfaces.IBooleanTweaker)new DesktopTweaks.DeactivateTaskbarBalloonInfo()),
                av.a((Interfaces.IBooleanTweaker)new DesktopTweaks.DisableDeskCleanUp()),
                av.a((Interfaces.IBooleanTweaker)new DesktopTweaks.MoveWindowsFiled()),
                av.a((Interfaces.IBooleanTweaker)new DesktopTweaks.NoRightClick()),
                av.a((Interfaces.IBooleanTweaker)new DesktopTweaks.RemoveArrowShortcut()),
                av.a((Interfaces.IBooleanTweaker)new DesktopTweaks.RemoveFoundNewHardwareBalloon()),
                av.a((Interfaces.IBooleanTweaker)new DesktopTweaks.RemovePrefixToShortcut()),
                av.a((Interfaces.IBooleanTweaker)new DesktopTweaks.Window3dEffect())
            }),
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), new System.Windows.Forms.Control[] {
                av.a((Interfaces.IBooleanTweaker)new hr()),
                av.a((Interfaces.IBooleanTweaker)new SecurityTweaks.DisableTaskbarContextMenu()),
                av.a((Interfaces.IBooleanTweaker)new a0()),
                av.a((Interfaces.IBooleanTweaker)new de()),
                av.a((Interfaces.IBooleanTweaker)new d3()),
                av.a((Interfaces.IBooleanTweaker)new f1()),
                av.a((Interfaces.IBooleanTweaker)new fx()),
                av.a((Interfaces.IBooleanTweaker)new hk()),
                av.a((Interfaces.IBooleanTweaker)new gr())
            }),
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), new System.Windows.Forms.Control[] {
                av.a((Interfaces.IBooleanTweaker)new b8()),
                av.a((Interfaces.IBooleanTweaker)new du()),
                av.a((Interfaces.IBooleanTweaker)new k()),
                av.a((Interfaces.IBooleanTweaker)new fr()),
                av.a((Interfaces.IBooleanTweaker)new z()),
                av.a((Interfaces.IBooleanTweaker)new fh())
            })
        };
        return new NavigationTree(title, panels);
    }

    private static NavigationTree CreateMediaPlayerTree() {
        int key = 5;
        string title = Module.Decode("", key);
        StyledPanel[] panels = new StyledPanel[] {
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), new System.Windows.Forms.Control[] {
                av.a((Interfaces.IBooleanTweaker)new MediaPTweakers.DisableCodecDownload()),
                av.a((Interfaces.IBooleanTweaker)new MediaPTweakers.DisableDVDDataRetrieval()),
                av.a((Interfaces.IBooleanTweaker)new MediaPTweakers.DisableMPAutorupdate()),
                av.a((Interfaces.IBooleanTweaker)new MediaPTweakers.DisableMusicFileDataRetrieval()),
                av.a((Interfaces.IBooleanTweaker)new MediaPTweakers.DisableRadioPresetRetrieval()),
                av.a((Interfaces.IBooleanTweaker)new MediaPTweakers.DisableRecentList()),
                av.a((Interfaces.IBooleanTweaker)new MediaPTweakers.DisableScriptExec()),
                av.a((Interfaces.IBooleanTweaker)new MediaPTweakers.HideAnchorWindows()),
                av.a((Interfaces.IBooleanTweaker)new MediaPTweakers.HideNetworkTab()),
                av.a((Interfaces.IBooleanTweaker)new MediaPTweakers.HidePrivacyTab()),
                av.a((Interfaces.IBooleanTweaker)new MediaPTweakers.HideSecurityTab()),
                av.a((Interfaces.IBooleanTweaker)new MediaPTweakers.LeaveScreensaverEnabled())
            }),
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), new System.Windows.Forms.Control[] {
                av.a((Interfaces.IBooleanTweaker)new MediaPTweakers.Backups.DisableBackupRestore()),
                av.a((Interfaces.IBooleanTweaker)new MediaPTweakers.Backups.DisableBackupTab()),
                av.a((Interfaces.IBooleanTweaker)new MediaPTweakers.Backups.DisableBackupToCDDV()),
                av.a((Interfaces.IBooleanTweaker)new MediaPTweakers.Backups.DisableBackupToDisks()),
                av.a((Interfaces.IBooleanTweaker)new MediaPTweakers.Backups.DisableBackupToNetwork()),
                av.a((Interfaces.IBooleanTweaker)new MediaPTweakers.Backups.DisableRestoreTab())
            }),
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), new System.Windows.Forms.Control[] {
                av.a((Interfaces.IBooleanTweaker)new MediaPTweakers.ExplorerIntegration.DisableMPThumbnails()),
                av.a((Interfaces.IBooleanTweaker)new MediaPTweakers.ExplorerIntegration.DisableNetworkThumbnails()),
                av.a((Interfaces.IBooleanTweaker)new MediaPTweakers.ExplorerIntegration.DisableMPMenuBar())
            })
        };
        return new NavigationTree(title, panels);
    }

    private static NavigationTree CreateErrorReportingTree() {
        int key = 4;
        string title = Module.Decode("", key);
        StyledPanel[] panels = new StyledPanel[] {
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), new System.Windows.Forms.Control[] {
                av.a((Interfaces.IBooleanTweaker)new WindowsErrorReports.DisableErrorReporting()),
                av.a((Interfaces.IBooleanTweaker)new WindowsErrorReports.ShowErrorReportingWindow()),
                av.a((Interfaces.IBooleanTweaker)new WindowsErrorReports.AutoCloseNonRespondingApps()),
                av.a((Interfaces.IBooleanTweaker)new WindowsErrorReports.IncludeKernelReport()),
                av.a((Interfaces.IBooleanTweaker)new WindowsErrorReports.IncludeWinAppReport()),
                av.a((Interfaces.IBooleanTweaker)new WindowsErrorReports.IncludeMicrosoftAppReport())
            })
        };
        return new NavigationTree(title, true, panels);
    }

    private static NavigationTree CreateInternetExplorerTree() {
        int key = 14;
        string title = Module.Decode("", key);
        StyledPanel[] panels = new StyledPanel[] {
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), new System.Windows.Forms.Control[] {
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.DisableBrowserToolbarCustomizations()),
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.DisableChangesBrowserBar()),
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.DisableChangingToolbarSettings()),
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.DisableCloseIE()),
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.DisableDownloadDirectory()),
                av.a((Interfaces.IFolderTweaker)new InternetExplorerTweaks.DownloadDirLocation()),
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.DisableForwardBackward()),
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.DisableFullScreenView()),
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.DisableHtmlSource()),
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.DisableIESearch()),
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.DisableIEUpdates()),
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.DisableResetToDefault()),
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.DisableScriptDebuger()),
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.HideAddressBar()),
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.HideToolbar()),
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.LaunchBrowserInNewProcess()),
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.LockToolbar()),
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.PromtIEDownload())
            }),
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), new System.Windows.Forms.Control[] {
                av.a((Interfaces.IProgramsLauncher)new InternetExplorerTweaks.ResortFavorites()),
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.DisableFavorites()),
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.DisableFileNew()),
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.DisableIEFileOpen()),
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.DisableIERightClick()),
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.DisableOpenInNewWindow()),
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.DisableSaveAs()),
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.DisableToolsIEMenu()),
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.RemoveFeedback()),
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.RemoveMails()),
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.RemoveNetscape()),
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.RemoveTipOfTheDay()),
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.RemoveTour())
            }),
            new b1(),
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), new System.Windows.Forms.Control[] {
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.DisableAccessubilityOptions()),
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.DisableAutoCompleteForms()),
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.DisableInternetConnectionWizard()),
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.DisableResetWebSettingsButton()),
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.HideAdvancedTabIE()),
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.HideConnectionsTabIE()),
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.HideContentTabIE()),
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.HideGeneralTabIE()),
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.HidePrivacyTabIE()),
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.HideProgramsTabIE()),
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.HideSecurityTabIE())
            }),
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), new System.Windows.Forms.Control[] {
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.ProhibitAddSiteZone()),
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.ProhibitAdvancedSettings()),
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.ProhibitAutomaticConfiguration()),
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.ProhibitCalendarContacts()),
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.ProhibitColor()),
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.ProhibitConnectionSettings()),
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.ProhibitConnectionWizard()),
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.ProhibitDefaultBrowserCheck()),
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.ProhibitFont()),
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.ProhibitHistorySettings()),
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.ProhibitHomePageSettings()),
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.ProhibitLanguages()),
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.ProhibitLinks()),
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.ProhibitMessaging()),
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.ProhibitPasswordSaveDialog()),
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.ProhibitPersonalCertificate()),
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.ProhibitPrivacySettings()),
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.ProhibitProfiles()),
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.ProhibitProxySettings()),
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.ProhibitPublisherCertificate()),
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.ProhibitRating()),
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.ProhibitSecurityCertificates()),
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.ProhibitSiteCertificate()),
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.ProhibitTempFilesIE()),
                av.a((Interfaces.IBooleanTweaker)new InternetExplorerTweaks.ProhibitTemporaryFiles())
            })
        };
        return new NavigationTree(title, true, panels);
    }

    private static NavigationTree CreateGroup7Tree1() {
        return new NavigationTree(Module.Decode("", 0), new StyledPanel[] { new eu() });
    }

    private static NavigationTree CreateGroup7Tree2() {
        int key = 11;
        string title = Module.Decode("", key);
        StyledPanel[] panels = new StyledPanel[] {
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), new System.Windows.Forms.Control[] {
                av.a((Interfaces.IBooleanTweaker)new fd())
            })
        };
        return new NavigationTree(title, panels);
    }

    private static NavigationTree CreateGroup7Tree3() {
        return new NavigationTree(Module.Decode("", 19), new StyledPanel[] { new dr() });
    }

    private static NavigationTree CreateGroup7Tree4() {
        return new NavigationTree(Module.Decode("", 9), new StyledPanel[] { new h(), new cz(), new fn() });
    }
}
