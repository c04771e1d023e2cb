/*
 * Builds the navigation catalog used behind a splash screen. CreatePages puts together seven
 * NavigationItem groups of PageItem entries and returns them in a fixed order. Each PageItem gets
 * a GroupFactory delegate bound to one of the private tree methods, and CreatePages never calls
 * those methods itself; each runs only when its delegate is invoked and returns a NavigationTree
 * of StyledPanel instances. Every tree method decodes its texts through Module.Decode with a key
 * local to that method. The two extern aliases let r004 and r004cs qualify types from separately
 * aliased assemblies in the system tweaks tree, and C# requires them before any other declaration.
 */
extern alias r004;
extern alias r004cs;
/// <summary>
/// Has no fields, so it keeps no state between calls. Each CreatePages call creates new groups and
/// delegates. Each tree method creates its panels with new every time it is invoked, so invoking
/// the same delegate twice yields two separate trees.
/// </summary>
internal static class TweakCatalog {
    /// <summary>
    /// Needs a live splash form, because it writes to it between groups. Progress rises 10, 30, 50,
    /// 70, 95 and then 100. The returned array always holds exactly seven groups, and each group's
    /// pages appear in the order written.
    /// </summary>
    public static NavigationItem[] CreatePages(SplashForm splash) {
        // One key feeds every Decode call in CreatePages, including the group titles, the page
        // texts and the splash status lines. The tree methods declare their own keys, so changing
        // this value does not touch the text decoded inside any tree.
        int key = 10;
        // Set before any group object exists, so the splash shows 10 while the first group is
        // still being put together.
        splash.SetProgress(10);
        splash.SetStatus(Module.Decode("", key));

        // The first four entries use the PageItem overload that also takes a Type. Each Type
        // matches the panel its factory creates: ev, el, io and c1 in that order. Change both
        // together if a factory's panel changes. The fifth entry uses the overload without a Type,
        // as every other page in the catalog does.
        NavigationItem firstGroup = new NavigationItem(Module.Decode("", key), Module.Decode("", key), new PageItem[] {
            new PageItem(new GroupFactory(CreateLaunchersTree), typeof(ev), Module.Decode("", key), Module.Decode("", key)),
            new PageItem(new GroupFactory(CreateGroup1Tree2), typeof(el), Module.Decode("", key), Module.Decode("", key), false),
            new PageItem(new GroupFactory(CreateGroup1Tree3), typeof(io), Module.Decode("", key), Module.Decode("", key), true),
            new PageItem(new GroupFactory(CreateGroup1Tree4), typeof(c1), Module.Decode("", key), Module.Decode("", key), true),
            new PageItem(new GroupFactory(CreateSystemTweaksTree), Module.Decode("", key), Module.Decode("", key), true)
        });
        // At 30 only PageItem objects and their delegates exist for the first group. No tree or
        // tweak control has been built yet, so the splash steps track delegate wiring, not tree
        // construction.
        splash.SetProgress(30);
        splash.SetStatus(Module.Decode("", key));

        // Of the four pages here, the third is the only one that uses the overload without the
        // trailing boolean. The others pass false or true explicitly.
        NavigationItem secondGroup = new NavigationItem(Module.Decode("", key), Module.Decode("", key), new PageItem[] {
            new PageItem(new GroupFactory(CreateGroup2Tree1), Module.Decode("", key), Module.Decode("", key), false),
            new PageItem(new GroupFactory(CreateGroup2Tree2), Module.Decode("", key), Module.Decode("", key), true),
            new PageItem(new GroupFactory(CreateProgramListsTree), Module.Decode("", key), Module.Decode("", key)),
            new PageItem(new GroupFactory(CreateGroup2Tree4), Module.Decode("", key), Module.Decode("", key), true)
        });
        // Reached once the second group's four pages are wired.
        splash.SetProgress(50);
        splash.SetStatus(Module.Decode("", key));

        // Five pages. The last one points at the control panel tree, which is also the largest
        // tree built from ControlPanelTweaks types.
        NavigationItem thirdGroup = new NavigationItem(Module.Decode("", key), Module.Decode("", key), new PageItem[] {
            new PageItem(new GroupFactory(CreateGroup3Tree1), Module.Decode("", key), Module.Decode("", key)),
            new PageItem(new GroupFactory(CreateGroup3Tree2), Module.Decode("", key), Module.Decode("", key), true),
            new PageItem(new GroupFactory(CreateGroup3Tree3), Module.Decode("", key), Module.Decode("", key)),
            new PageItem(new GroupFactory(CreateGroup3Tree4), Module.Decode("", key), Module.Decode("", key)),
            new PageItem(new GroupFactory(CreateControlPanelTree), Module.Decode("", key), Module.Decode("", key), true)
        });
        // Progress 70 and its status line come before the license check and before the fourth and
        // fifth groups. The next splash update only happens at 95, after the fifth group.
        splash.SetProgress(70);
        splash.SetStatus(Module.Decode("", key));
        // Called once per CreatePages call, after the splash shows 70. Moving the call changes
        // where it starts relative to the splash updates and to the remaining groups.
        LicenseManager.StartLicenseCheck();

        // Built ahead of the fourth group and placed second in its array. Its factory,
        // CreateGroup4Tree2, returns a dg instance directly rather than composing panels.
        PageItem extraItem = new PageItem(new GroupFactory(CreateGroup4Tree2), Module.Decode("", key), Module.Decode("", key));
        // Two pages only. CreateGroup4Tree1 comes first and the separately held extraItem comes
        // second.
        NavigationItem fourthGroup = new NavigationItem(Module.Decode("", key), Module.Decode("", key), new PageItem[] {
            new PageItem(new GroupFactory(CreateGroup4Tree1), Module.Decode("", key), Module.Decode("", key)),
            extraItem
        });

        // Five pages, with nothing set on the splash between building the fourth group and this
        // one.
        NavigationItem fifthGroup = new NavigationItem(Module.Decode("", key), Module.Decode("", key), new PageItem[] {
            new PageItem(new GroupFactory(CreateGroup5Tree1), Module.Decode("", key), Module.Decode("", key)),
            new PageItem(new GroupFactory(CreateGroup5Tree2), Module.Decode("", key), Module.Decode("", key), true),
            new PageItem(new GroupFactory(CreateGroup5Tree3), Module.Decode("", key), Module.Decode("", key), true),
            new PageItem(new GroupFactory(CreateFileSystemTree), Module.Decode("", key), Module.Decode("", key), true),
            new PageItem(new GroupFactory(CreateGroup5Tree5), Module.Decode("", key), Module.Decode("", key), true)
        });
        // Set once the fifth group exists; the sixth and seventh groups are still to be built.
        splash.SetProgress(95);
        splash.SetStatus(Module.Decode("", key));

        // The pages are start menu, desktop, media player, error reporting and Internet Explorer.
        // The first, fourth and fifth pass true as the trailing flag, and the other two omit it.
        NavigationItem sixthGroup = new NavigationItem(Module.Decode("", key), Module.Decode("", key), new PageItem[] {
            new PageItem(new GroupFactory(CreateStartMenuTree), Module.Decode("", key), Module.Decode("", key), true),
            new PageItem(new GroupFactory(CreateDesktopTree), Module.Decode("", key), Module.Decode("", key)),
            new PageItem(new GroupFactory(CreateMediaPlayerTree), Module.Decode("", key), Module.Decode("", key)),
            new PageItem(new GroupFactory(CreateErrorReportingTree), Module.Decode("", key), Module.Decode("", key), true),
            new PageItem(new GroupFactory(CreateInternetExplorerTree), Module.Decode("", key), Module.Decode("", key), true)
        });
        // The final splash call. Progress reaches 100 here with no further status text, and the
        // seventh group below is built after it without another splash update.
        splash.SetProgress(100);

        // Four pages, all using the overload without the trailing flag.
        NavigationItem seventhGroup = new NavigationItem(Module.Decode("", key), Module.Decode("", key), new PageItem[] {
            new PageItem(new GroupFactory(CreateGroup7Tree1), Module.Decode("", key), Module.Decode("", key)),
            new PageItem(new GroupFactory(CreateGroup7Tree2), Module.Decode("", key), Module.Decode("", key)),
            new PageItem(new GroupFactory(CreateGroup7Tree3), Module.Decode("", key), Module.Decode("", key)),
            new PageItem(new GroupFactory(CreateGroup7Tree4), Module.Decode("", key), Module.Decode("", key))
        });

        // The array order fixes the order of the seven groups; reordering these names reorders the
        // catalog.
        return new NavigationItem[] { firstGroup, secondGroup, thirdGroup, fourthGroup, fifthGroup, sixthGroup, seventhGroup };
    }

    /// <summary>
    /// Builds a two-panel tree. The first panel is a TweakSection with a heading, an image from
    /// ImageLoader.b and two controls built from AppInfo.u and AppInfo.w. The second is an ev
    /// panel, the same type the first PageItem names with typeof. It uses the NavigationTree
    /// constructor that takes no boolean.
    /// </summary>
    private static NavigationTree CreateLaunchersTree() {
        // Key 4 decodes the tree title, the section heading and the image name argument. Any
        // change must keep all three consistent with their encoded strings.
        int key = 4;
        string title = Module.Decode("", key);
        // Each control goes through av.a before entering the Control array, as in most sections of
        // the catalog.
        StyledPanel[] panels = new StyledPanel[] {
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), new System.Windows.Forms.Control[] {
                av.a(new gl(AppInfo.u, AppInfo.w)),
                av.a(new ig(AppInfo.u, AppInfo.w))
            }),
            new ev()
        };
        return new NavigationTree(title, panels);
    }

    /// <summary>
    /// Single-panel tree around el, passing true as the flag. Key 3 here differs from key 10 used
    /// for the page in CreatePages, so the page text and the tree title are decoded separately.
    /// </summary>
    private static NavigationTree CreateGroup1Tree2() {
        return new NavigationTree(Module.Decode("", 3), true, new StyledPanel[] { new el() });
    }

    /// <summary>
    /// Single-panel tree around io with the flag false. Key 0 decodes its title.
    /// </summary>
    private static NavigationTree CreateGroup1Tree3() {
        return new NavigationTree(Module.Decode("", 0), false, new StyledPanel[] { new io() });
    }

    /// <summary>
    /// Single-panel tree around c1, flag true, title decoded with key 7.
    /// </summary>
    private static NavigationTree CreateGroup1Tree4() {
        return new NavigationTree(Module.Decode("", 7), true, new StyledPanel[] { new c1() });
    }

    /// <summary>
    /// Builds the largest mixed tree: nine TweakSection panels holding 70 controls in total, and
    /// the tree flag is true. None of these sections passes an image, so they use the TweakSection
    /// overload that takes only a heading and controls. Two controls are resolved through the
    /// extern aliases declared at the top.
    /// </summary>
    private static NavigationTree CreateSystemTweaksTree() {
        // Key 19 decodes the title and all nine section headings; CreateGroup7Tree3 uses the same
        // key.
        int key = 19;
        string title = Module.Decode("", key);
        // Section sizes in order are 7, 7, 4, 10, 4, 10, 3, 9 and 16 controls. Insert new controls
        // at the position they should take, since the array order is kept as written.
        StyledPanel[] panels = new StyledPanel[] {
            new TweakSection(Module.Decode("", key), new System.Windows.Forms.Control[] {
                av.a(new fo()),
                av.a(new r004cs::FeatureTweaks.UserFlagSettingSeven()),
                av.a(new gx()),
                av.a(new fq()),
                av.a(new iq()),
                av.a(new cl()),
                av.a(new ao())
            }),
            new TweakSection(Module.Decode("", key), new System.Windows.Forms.Control[] {
                av.a(new a6()),
                av.a(new bz()),
                av.a(new ei()),
                av.a(new hz()),
                av.a(new bg()),
                av.a(new ds()),
                av.a(new dq())
            }),
            new TweakSection(Module.Decode("", key), new System.Windows.Forms.Control[] {
                av.a(new x()),
                av.a(new c5()),
                av.a(new a2()),
                av.a(new eh())
            }),
            new TweakSection(Module.Decode("", key), new System.Windows.Forms.Control[] {
                av.a(new a9()),
                av.a(new ag()),
                av.a(new gv()),
                av.a(new h8()),
                av.a(new ih()),
                av.a(new ai()),
                av.a(new a1()),
                av.a(new bp()),
                av.a(new gc()),
                av.a(new p())
            }),
            new TweakSection(Module.Decode("", key), new System.Windows.Forms.Control[] {
                av.a(new g0()),
                av.a(new go()),
                av.a(new ek()),
                av.a(new d7())
            }),
            new TweakSection(Module.Decode("", key), new System.Windows.Forms.Control[] {
                av.a(new bu()),
                av.a(new d6()),
                av.a(new ad()),
                av.a(new il()),
                av.a(new aw()),
                av.a(new fz()),
                av.a(new b3()),
                av.a(new ed()),
                av.a(new gy()),
                av.a(new a())
            }),
            new TweakSection(Module.Decode("", key), new System.Windows.Forms.Control[] {
                av.a(new aa()),
                av.a(new s()),
                av.a(new dz())
            }),
            new TweakSection(Module.Decode("", key), new System.Windows.Forms.Control[] {
                av.a(new ch()),
                av.a(new bs()),
                av.a(new r004::CurrentUserDwordToggle2()),
                av.a(new eq()),
                av.a(new @if()),
                av.a(new f9()),
                av.a(new e4()),
                av.a(new g()),
                av.a(new cq())
            }),
            new TweakSection(Module.Decode("", key), new System.Windows.Forms.Control[] {
                av.a(new id()),
                av.a(new cr()),
                av.a(new al()),
                av.a(new ep()),
                av.a(new iu()),
                av.a(new es()),
                av.a(new ej()),
                av.a(new gs()),
                av.a(new eg()),
                av.a(new SecurityTweaks.DisableSystemRestore()),
                av.a(new cp()),
                av.a(new g7()),
                av.a(new eo()),
                av.a(new ga()),
                av.a(new bi()),
                av.a(new h7())
            })
        };
        // Uses the NavigationTree overload with the boolean, set to true.
        return new NavigationTree(title, true, panels);
    }

    /// <summary>
    /// Single-panel tree around am with the flag true; key 4 decodes the title.
    /// </summary>
    private static NavigationTree CreateGroup2Tree1() {
        return new NavigationTree(Module.Decode("", 4), true, new StyledPanel[] { new am() });
    }

    /// <summary>
    /// Two panels, f6 then it, in that order, with the flag true and key 10.
    /// </summary>
    private static NavigationTree CreateGroup2Tree2() {
        return new NavigationTree(Module.Decode("", 10), true, new StyledPanel[] { new f6(), new it() });
    }

    /// <summary>
    /// Builds five TweakSection panels, each with a heading and an image. Each section's controls
    /// come from a whole array returned by an e6 method and passed through av.a, not from a written
    /// list. How many controls a section holds therefore depends on what those methods return when
    /// the factory runs.
    /// </summary>
    private static NavigationTree CreateProgramListsTree() {
        // Key 13 decodes the title, the five headings and the five image names; CreateGroup2Tree4
        // and CreateGroup3Tree2 reuse the same value.
        int key = 13;
        string title = Module.Decode("", key);
        StyledPanel[] panels = new StyledPanel[] {
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), av.a(e6.GetDefaultEntries())),
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), av.a(e6.GetCoreEntries())),
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), av.a(e6.GetProgramEntries())),
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), av.a(e6.GetExtraEntries())),
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), av.a(e6.GetOptionalEntries()))
        };
        // Uses the constructor without the boolean, although the page that refers to this tree
        // passes none of its own either.
        return new NavigationTree(title, panels);
    }

    /// <summary>
    /// Single-panel tree around ip with the flag true and key 13.
    /// </summary>
    private static NavigationTree CreateGroup2Tree4() {
        return new NavigationTree(Module.Decode("", 13), true, new StyledPanel[] { new ip() });
    }

    /// <summary>
    /// Returns a cw instance as the tree directly. No title is decoded here and no flag is passed,
    /// so any such values come from cw itself.
    /// </summary>
    private static NavigationTree CreateGroup3Tree1() {
        return new cw();
    }

    /// <summary>
    /// One TweakSection that takes an extra boolean. Unlike every other section with that argument,
    /// it uses SystemChecks.IsVista() alone, without IsWindows7OrLater(). The OS check runs when
    /// the factory is invoked, not when CreatePages runs.
    /// </summary>
    private static NavigationTree CreateGroup3Tree2() {
        int key = 13;
        string title = Module.Decode("", key);
        // AppInfo.y is placed into the Control array as it is, without av.a, between the third and
        // fourth wrapped controls. It is the only entry in the catalog added that way.
        StyledPanel[] panels = new StyledPanel[] {
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), SystemChecks.IsVista(), new System.Windows.Forms.Control[] {
                av.a(new hg()),
                av.a(new ac()),
                av.a(new dd()),
                AppInfo.y,
                av.a(new hw()),
                av.a(new fc())
            })
        };
        return new NavigationTree(title, true, panels);
    }

    /// <summary>
    /// Returns an ae instance directly, with no decoding or panels composed here.
    /// </summary>
    private static NavigationTree CreateGroup3Tree3() {
        return new ae();
    }

    /// <summary>
    /// Returns an ef instance directly, like the other factories in the third group that skip
    /// composition.
    /// </summary>
    private static NavigationTree CreateGroup3Tree4() {
        return new ef();
    }

    /// <summary>
    /// Builds five sections, every one with a heading and an image, and the tree flag is true. The
    /// first two sections take no OS flag. The last three all pass SystemChecks.IsVista() ||
    /// SystemChecks.IsWindows7OrLater(), evaluated each time the factory runs.
    /// </summary>
    private static NavigationTree CreateControlPanelTree() {
        // Key 1 decodes the title and the five heading and image pairs; CreateGroup5Tree1 also
        // uses key 1.
        int key = 1;
        string title = Module.Decode("", key);
        // Sizes are 22, 8, 9, 3 and 4 controls. In the second section, DisableSupportInformation
        // alone passes extra av.a arguments: false plus the same Vista-or-later expression that
        // the section flags use.
        StyledPanel[] panels = new StyledPanel[] {
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), new System.Windows.Forms.Control[] {
                av.a(new ControlPanelTweaks.HideAddHardware()),
                av.a(new ControlPanelTweaks.HideAddRemovePrograms()),
                av.a(new ControlPanelTweaks.HideDesktop()),
                av.a(new ControlPanelTweaks.HideDisplay()),
                av.a(new ControlPanelTweaks.HideGameControlers()),
                av.a(new ControlPanelTweaks.HideInrenet()),
                av.a(new ControlPanelTweaks.HideISCSIIndicator()),
                av.a(new ControlPanelTweaks.HideMouseAndKeyboards()),
                av.a(new ControlPanelTweaks.HideNetworkConnections()),
                av.a(new ControlPanelTweaks.HideODBC()),
                av.a(new ControlPanelTweaks.HidePeopleNearMe()),
                av.a(new ControlPanelTweaks.HidePowerManagement()),
                av.a(new ControlPanelTweaks.HideRegionalAndLanguageOptions()),
                av.a(new ControlPanelTweaks.HideSecurityCenter()),
                av.a(new ControlPanelTweaks.HideSoundAndAudio()),
                av.a(new ControlPanelTweaks.HideSystemProperties()),
                av.a(new ControlPanelTweaks.HideTabletPC()),
                av.a(new ControlPanelTweaks.HideTelephony()),
                av.a(new ControlPanelTweaks.HideTimeAndDate()),
                av.a(new ControlPanelTweaks.HideWindowsEventsReporting()),
                av.a(new ControlPanelTweaks.HideWindowsFirewall()),
                av.a(new ControlPanelTweaks.HideWirelessLink())
            }),
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), new System.Windows.Forms.Control[] {
                av.a(new ControlPanelTweaks.DisableAddRemovePrograms()),
                av.a(new ControlPanelTweaks.DisableAddPrograms()),
                av.a(new ControlPanelTweaks.DisableChangeRemovePrograms()),
                av.a(new ControlPanelTweaks.DisableSupportInformation(), false, SystemChecks.IsVista() || SystemChecks.IsWindows7OrLater()),
                av.a(new ControlPanelTweaks.DisableWindowsComponentsWizard()),
                av.a(new ControlPanelTweaks.HideAddProgramsFromCDROM()),
                av.a(new ControlPanelTweaks.HideAddProgramsFromMicrosoft()),
                av.a(new ControlPanelTweaks.HideAddProgramsFromNetwork())
            }),
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), SystemChecks.IsVista() || SystemChecks.IsWindows7OrLater(), new System.Windows.Forms.Control[] {
                av.a(new ControlPanelTweaks.DenyAccessToDisplay()),
                av.a(new ControlPanelTweaks.DisableAnimationSettings()),
                av.a(new ControlPanelTweaks.DisableColourScheme()),
                av.a(new ControlPanelTweaks.DisableFontSize()),
                av.a(new ControlPanelTweaks.HideDisplayAppearance()),
                av.a(new ControlPanelTweaks.HideDisplayBackGround()),
                av.a(new ControlPanelTweaks.HideDisplayDisplaySettings()),
                av.a(new ControlPanelTweaks.HideDisplayScreenSaver()),
                av.a(new ControlPanelTweaks.HideDisplayThemes())
            }),
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), SystemChecks.IsVista() || SystemChecks.IsWindows7OrLater(), new System.Windows.Forms.Control[] {
                av.a(new ControlPanelTweaks.VistaTurnOnOEM()),
                av.a(new ControlPanelTweaks.VistaTurnOnPerfomanceCenter()),
                av.a(new ControlPanelTweaks.VistaTurnOnPerfomanceProblems())
            }),
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), SystemChecks.IsVista() || SystemChecks.IsWindows7OrLater(), new System.Windows.Forms.Control[] {
                av.a(new ControlPanelTweaks.HideAdministrative()),
                av.a(new ControlPanelTweaks.HideGeographicLocation()),
                av.a(new ControlPanelTweaks.HideSelectLanguage()),
                av.a(new ControlPanelTweaks.HideUserLocale())
            })
        };
        return new NavigationTree(title, true, panels);
    }

    /// <summary>
    /// Returns a dg instance; only extraItem in CreatePages refers to this factory.
    /// </summary>
    private static NavigationTree CreateGroup4Tree2() {
        return new dg();
    }

    /// <summary>
    /// Three panels, cn, bf and fe in that order, with the flag false and key 4.
    /// </summary>
    private static NavigationTree CreateGroup4Tree1() {
        return new NavigationTree(Module.Decode("", 4), false, new StyledPanel[] { new cn(), new bf(), new fe() });
    }

    /// <summary>
    /// Two sections with one control each, f0 and then bn, both with heading and image. Uses the
    /// constructor without the boolean.
    /// </summary>
    private static NavigationTree CreateGroup5Tree1() {
        // Key 1 serves the title and both heading and image pairs.
        int key = 1;
        string title = Module.Decode("", key);
        StyledPanel[] panels = new StyledPanel[] {
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), new System.Windows.Forms.Control[] {
                av.a(new f0())
            }),
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), new System.Windows.Forms.Control[] {
                av.a(new bn())
            })
        };
        return new NavigationTree(title, panels);
    }

    /// <summary>
    /// Two panels, gh then f3, with the flag true and key 4.
    /// </summary>
    private static NavigationTree CreateGroup5Tree2() {
        return new NavigationTree(Module.Decode("", 4), true, new StyledPanel[] { new gh(), new f3() });
    }

    /// <summary>
    /// Two sections. The first is gated by the Vista-or-later expression and holds four controls.
    /// Its first control, fm, goes through the av.a overload with an extra true argument. The
    /// second section holds only ft and takes no OS flag.
    /// </summary>
    private static NavigationTree CreateGroup5Tree3() {
        // Key 6 appears in no other tree method.
        int key = 6;
        string title = Module.Decode("", key);
        StyledPanel[] panels = new StyledPanel[] {
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), SystemChecks.IsVista() || SystemChecks.IsWindows7OrLater(), new System.Windows.Forms.Control[] {
                av.a(new fm(), true),
                av.a(new c2()),
                av.a(new em()),
                av.a(new gq())
            }),
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), new System.Windows.Forms.Control[] {
                av.a(new ft())
            })
        };
        return new NavigationTree(title, true, panels);
    }

    /// <summary>
    /// One section of six SecurityTweaks controls, with the flag true. SecurityTweaks types also
    /// appear in the system tweaks and desktop trees, so the namespace does not match one page.
    /// </summary>
    private static NavigationTree CreateFileSystemTree() {
        // Key 11 decodes the title, heading and image name; CreateGroup7Tree2 uses the same value.
        int key = 11;
        string title = Module.Decode("", key);
        StyledPanel[] panels = new StyledPanel[] {
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), new System.Windows.Forms.Control[] {
                av.a(new SecurityTweaks.Disable83NameCreationOnNTFS()),
                av.a(new SecurityTweaks.DisableNTFSLastAccessTimeStamp()),
                av.a(new SecurityTweaks.DisableWindowsFileProtection()),
                av.a(new SecurityTweaks.HDBootDefrag()),
                av.a(new SecurityTweaks.HDClearPagefileOnShutdown()),
                av.a(new SecurityTweaks.OptimizeHardDriveWhenIdle())
            })
        };
        return new NavigationTree(title, true, panels);
    }

    /// <summary>
    /// Single-panel tree around f2 with the flag true and key 15.
    /// </summary>
    private static NavigationTree CreateGroup5Tree5() {
        return new NavigationTree(Module.Decode("", 15), true, new StyledPanel[] { new f2() });
    }

    /// <summary>
    /// Three sections holding 27, 5 and 1 controls. Only the second section takes the
    /// Vista-or-later flag. In the first section, HideGames alone passes extra av.a arguments,
    /// false plus that same expression. It uses the constructor without the boolean even though the
    /// start menu page passes true to PageItem.
    /// </summary>
    private static NavigationTree CreateStartMenuTree() {
        // Key 12 decodes the title and each section's heading and image name.
        int key = 12;
        string title = Module.Decode("", key);
        StyledPanel[] panels = new StyledPanel[] {
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), new System.Windows.Forms.Control[] {
                av.a(new StartMenuTweaks.HideMuzicFolder()),
                av.a(new StartMenuTweaks.HideControlPanel()),
                av.a(new StartMenuTweaks.CascadeControlPanel()),
                av.a(new StartMenuTweaks.HideHelpPanel()),
                av.a(new StartMenuTweaks.HidePrinter()),
                av.a(new StartMenuTweaks.HideMyComputer()),
                av.a(new StartMenuTweaks.HideRun()),
                av.a(new StartMenuTweaks.HideShutdown()),
                av.a(new StartMenuTweaks.HideLogoff()),
                av.a(new StartMenuTweaks.ClearRecentItemsOnExit()),
                av.a(new StartMenuTweaks.DisableInteligentMenu()),
                av.a(new StartMenuTweaks.DisableStartMenuBaloons()),
                av.a(new StartMenuTweaks.DisableStartButtonBaloons()),
                av.a(new StartMenuTweaks.DisableStartMenuSubfolders()),
                av.a(new StartMenuTweaks.DisableDragAndContextMenu()),
                av.a(new StartMenuTweaks.HidePictures()),
                av.a(new StartMenuTweaks.RemoveUserFolder()),
                av.a(new StartMenuTweaks.RemoveFrequentPorgams()),
                av.a(new StartMenuTweaks.RemovePinnedPorgams()),
                av.a(new StartMenuTweaks.RemoveAllPorgams()),
                av.a(new StartMenuTweaks.EnableStartMenuScroll()),
                av.a(new StartMenuTweaks.HideFavourites()),
                av.a(new StartMenuTweaks.HideNetworkFolder()),
                av.a(new StartMenuTweaks.HideMyDocuments()),
                av.a(new StartMenuTweaks.HideGames(), false, SystemChecks.IsVista() || SystemChecks.IsWindows7OrLater()),
                av.a(new StartMenuTweaks.HighlightNewPrograms()),
                av.a(new StartMenuTweaks.ShowAdminTools())
            }),
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), SystemChecks.IsVista() || SystemChecks.IsWindows7OrLater(), new System.Windows.Forms.Control[] {
                av.a(new StartMenuTweaks.DontSearchCommunications()),
                av.a(new StartMenuTweaks.RemoveSearchComputer()),
                av.a(new StartMenuTweaks.DontSearchFiles()),
                av.a(new StartMenuTweaks.DontSearchFavHistory()),
                av.a(new StartMenuTweaks.DontSearchPrograms())
            }),
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), new System.Windows.Forms.Control[] {
                av.a(new StartMenuTweaks.ResortStartMenu())
            })
        };
        return new NavigationTree(title, panels);
    }

    /// <summary>
    /// Five sections of 11, 8, 9, 9 and 6 controls, each with a heading and an image. The second
    /// section interleaves Desktop types with short-named ones. The fourth section includes
    /// SecurityTweaks.DisableTaskbarContextMenu. DesktopTweaks and Desktop are separate qualifiers,
    /// so keep each type under the one it is written with.
    /// </summary>
    private static NavigationTree CreateDesktopTree() {
        // Key 7 is shared with CreateGroup1Tree4.
        int key = 7;
        string title = Module.Decode("", key);
        StyledPanel[] panels = new StyledPanel[] {
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), new System.Windows.Forms.Control[] {
                av.a(new DesktopTweaks.ShowMyCompOnDesktop()),
                av.a(new DesktopTweaks.RestoreMyDocuments()),
                av.a(new DesktopTweaks.RestoreMyNetworkPlaces()),
                av.a(new DesktopTweaks.EnableRecycleBin()),
                av.a(new DesktopTweaks.ShowIEToDesktop()),
                av.a(new DesktopTweaks.RemoveSharedDocuments()),
                av.a(new DesktopTweaks.HideAllItems()),
                av.a(new DesktopTweaks.NoBandCustomize()),
                av.a(new DesktopTweaks.DisablePropertiesMyComputer()),
                av.a(new DesktopTweaks.NoPropertiesMyDocuments()),
                av.a(new DesktopTweaks.NoPropertiesRecycleBin())
            }),
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), new System.Windows.Forms.Control[] {
                av.a(new bk()),
                av.a(new Desktop.CreateLockComputer()),
                av.a(new Desktop.CreateLogOff()),
                av.a(new Desktop.CreateRestart()),
                av.a(new cd()),
                av.a(new bj()),
                av.a(new Desktop.CreateShutdown()),
                av.a(new Desktop.CreateSystemProperties())
            }),
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), new System.Windows.Forms.Control[] {
                av.a(new DesktopTweaks.DeActivateDesktopInfoTip()),
                av.a(new DesktopTweaks.DeactivateTaskbarBalloonInfo()),
                av.a(new DesktopTweaks.DisableDeskCleanUp()),
                av.a(new DesktopTweaks.MoveWindowsFiled()),
                av.a(new DesktopTweaks.NoRightClick()),
                av.a(new DesktopTweaks.RemoveArrowShortcut()),
                av.a(new DesktopTweaks.RemoveFoundNewHardwareBalloon()),
                av.a(new DesktopTweaks.RemovePrefixToShortcut()),
                av.a(new DesktopTweaks.Window3dEffect())
            }),
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), new System.Windows.Forms.Control[] {
                av.a(new hr()),
                av.a(new SecurityTweaks.DisableTaskbarContextMenu()),
                av.a(new a0()),
                av.a(new de()),
                av.a(new d3()),
                av.a(new f1()),
                av.a(new fx()),
                av.a(new hk()),
                av.a(new gr())
            }),
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), new System.Windows.Forms.Control[] {
                av.a(new b8()),
                av.a(new du()),
                av.a(new k()),
                av.a(new fr()),
                av.a(new z()),
                av.a(new fh())
            })
        };
        return new NavigationTree(title, panels);
    }

    /// <summary>
    /// Three sections of 12, 6 and 3 controls. They come from MediaPTweakers, its nested Backups
    /// and its nested ExplorerIntegration, in that order. The tree uses the constructor without the
    /// boolean.
    /// </summary>
    private static NavigationTree CreateMediaPlayerTree() {
        // Key 5 appears in no other tree method.
        int key = 5;
        string title = Module.Decode("", key);
        StyledPanel[] panels = new StyledPanel[] {
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), new System.Windows.Forms.Control[] {
                av.a(new MediaPTweakers.DisableCodecDownload()),
                av.a(new MediaPTweakers.DisableDVDDataRetrieval()),
                av.a(new MediaPTweakers.DisableMPAutorupdate()),
                av.a(new MediaPTweakers.DisableMusicFileDataRetrieval()),
                av.a(new MediaPTweakers.DisableRadioPresetRetrieval()),
                av.a(new MediaPTweakers.DisableRecentList()),
                av.a(new MediaPTweakers.DisableScriptExec()),
                av.a(new MediaPTweakers.HideAnchorWindows()),
                av.a(new MediaPTweakers.HideNetworkTab()),
                av.a(new MediaPTweakers.HidePrivacyTab()),
                av.a(new MediaPTweakers.HideSecurityTab()),
                av.a(new MediaPTweakers.LeaveScreensaverEnabled())
            }),
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), new System.Windows.Forms.Control[] {
                av.a(new MediaPTweakers.Backups.DisableBackupRestore()),
                av.a(new MediaPTweakers.Backups.DisableBackupTab()),
                av.a(new MediaPTweakers.Backups.DisableBackupToCDDV()),
                av.a(new MediaPTweakers.Backups.DisableBackupToDisks()),
                av.a(new MediaPTweakers.Backups.DisableBackupToNetwork()),
                av.a(new MediaPTweakers.Backups.DisableRestoreTab())
            }),
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), new System.Windows.Forms.Control[] {
                av.a(new MediaPTweakers.ExplorerIntegration.DisableMPThumbnails()),
                av.a(new MediaPTweakers.ExplorerIntegration.DisableNetworkThumbnails()),
                av.a(new MediaPTweakers.ExplorerIntegration.DisableMPMenuBar())
            })
        };
        return new NavigationTree(title, panels);
    }

    /// <summary>
    /// One section of six WindowsErrorReports controls with the flag true. Key 4 is the same value
    /// used by the launchers tree and several single-panel trees.
    /// </summary>
    private static NavigationTree CreateErrorReportingTree() {
        int key = 4;
        string title = Module.Decode("", key);
        StyledPanel[] panels = new StyledPanel[] {
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), new System.Windows.Forms.Control[] {
                av.a(new WindowsErrorReports.DisableErrorReporting()),
                av.a(new WindowsErrorReports.ShowErrorReportingWindow()),
                av.a(new WindowsErrorReports.AutoCloseNonRespondingApps()),
                av.a(new WindowsErrorReports.IncludeKernelReport()),
                av.a(new WindowsErrorReports.IncludeWinAppReport()),
                av.a(new WindowsErrorReports.IncludeMicrosoftAppReport())
            })
        };
        return new NavigationTree(title, true, panels);
    }

    /// <summary>
    /// Builds five panels: four TweakSections of 18, 13, 11 and 25 controls, with a b1 panel placed
    /// third between the second and third sections. The tree flag is true. Every control comes from
    /// InternetExplorerTweaks.
    /// </summary>
    private static NavigationTree CreateInternetExplorerTree() {
        // Key 14 decodes the title and the four heading and image pairs; no other tree method uses
        // it.
        int key = 14;
        string title = Module.Decode("", key);
        StyledPanel[] panels = new StyledPanel[] {
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), new System.Windows.Forms.Control[] {
                av.a(new InternetExplorerTweaks.DisableBrowserToolbarCustomizations()),
                av.a(new InternetExplorerTweaks.DisableChangesBrowserBar()),
                av.a(new InternetExplorerTweaks.DisableChangingToolbarSettings()),
                av.a(new InternetExplorerTweaks.DisableCloseIE()),
                av.a(new InternetExplorerTweaks.DisableDownloadDirectory()),
                av.a(new InternetExplorerTweaks.DownloadDirLocation()),
                av.a(new InternetExplorerTweaks.DisableForwardBackward()),
                av.a(new InternetExplorerTweaks.DisableFullScreenView()),
                av.a(new InternetExplorerTweaks.DisableHtmlSource()),
                av.a(new InternetExplorerTweaks.DisableIESearch()),
                av.a(new InternetExplorerTweaks.DisableIEUpdates()),
                av.a(new InternetExplorerTweaks.DisableResetToDefault()),
                av.a(new InternetExplorerTweaks.DisableScriptDebuger()),
                av.a(new InternetExplorerTweaks.HideAddressBar()),
                av.a(new InternetExplorerTweaks.HideToolbar()),
                av.a(new InternetExplorerTweaks.LaunchBrowserInNewProcess()),
                av.a(new InternetExplorerTweaks.LockToolbar()),
                av.a(new InternetExplorerTweaks.PromtIEDownload())
            }),
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), new System.Windows.Forms.Control[] {
                av.a(new InternetExplorerTweaks.ResortFavorites()),
                av.a(new InternetExplorerTweaks.DisableFavorites()),
                av.a(new InternetExplorerTweaks.DisableFileNew()),
                av.a(new InternetExplorerTweaks.DisableIEFileOpen()),
                av.a(new InternetExplorerTweaks.DisableIERightClick()),
                av.a(new InternetExplorerTweaks.DisableOpenInNewWindow()),
                av.a(new InternetExplorerTweaks.DisableSaveAs()),
                av.a(new InternetExplorerTweaks.DisableToolsIEMenu()),
                av.a(new InternetExplorerTweaks.RemoveFeedback()),
                av.a(new InternetExplorerTweaks.RemoveMails()),
                av.a(new InternetExplorerTweaks.RemoveNetscape()),
                av.a(new InternetExplorerTweaks.RemoveTipOfTheDay()),
                av.a(new InternetExplorerTweaks.RemoveTour())
            }),
            new b1(),
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), new System.Windows.Forms.Control[] {
                av.a(new InternetExplorerTweaks.DisableAccessubilityOptions()),
                av.a(new InternetExplorerTweaks.DisableAutoCompleteForms()),
                av.a(new InternetExplorerTweaks.DisableInternetConnectionWizard()),
                av.a(new InternetExplorerTweaks.DisableResetWebSettingsButton()),
                av.a(new InternetExplorerTweaks.HideAdvancedTabIE()),
                av.a(new InternetExplorerTweaks.HideConnectionsTabIE()),
                av.a(new InternetExplorerTweaks.HideContentTabIE()),
                av.a(new InternetExplorerTweaks.HideGeneralTabIE()),
                av.a(new InternetExplorerTweaks.HidePrivacyTabIE()),
                av.a(new InternetExplorerTweaks.HideProgramsTabIE()),
                av.a(new InternetExplorerTweaks.HideSecurityTabIE())
            }),
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), new System.Windows.Forms.Control[] {
                av.a(new InternetExplorerTweaks.ProhibitAddSiteZone()),
                av.a(new InternetExplorerTweaks.ProhibitAdvancedSettings()),
                av.a(new InternetExplorerTweaks.ProhibitAutomaticConfiguration()),
                av.a(new InternetExplorerTweaks.ProhibitCalendarContacts()),
                av.a(new InternetExplorerTweaks.ProhibitColor()),
                av.a(new InternetExplorerTweaks.ProhibitConnectionSettings()),
                av.a(new InternetExplorerTweaks.ProhibitConnectionWizard()),
                av.a(new InternetExplorerTweaks.ProhibitDefaultBrowserCheck()),
                av.a(new InternetExplorerTweaks.ProhibitFont()),
                av.a(new InternetExplorerTweaks.ProhibitHistorySettings()),
                av.a(new InternetExplorerTweaks.ProhibitHomePageSettings()),
                av.a(new InternetExplorerTweaks.ProhibitLanguages()),
                av.a(new InternetExplorerTweaks.ProhibitLinks()),
                av.a(new InternetExplorerTweaks.ProhibitMessaging()),
                av.a(new InternetExplorerTweaks.ProhibitPasswordSaveDialog()),
                av.a(new InternetExplorerTweaks.ProhibitPersonalCertificate()),
                av.a(new InternetExplorerTweaks.ProhibitPrivacySettings()),
                av.a(new InternetExplorerTweaks.ProhibitProfiles()),
                av.a(new InternetExplorerTweaks.ProhibitProxySettings()),
                av.a(new InternetExplorerTweaks.ProhibitPublisherCertificate()),
                av.a(new InternetExplorerTweaks.ProhibitRating()),
                av.a(new InternetExplorerTweaks.ProhibitSecurityCertificates()),
                av.a(new InternetExplorerTweaks.ProhibitSiteCertificate()),
                av.a(new InternetExplorerTweaks.ProhibitTempFilesIE()),
                av.a(new InternetExplorerTweaks.ProhibitTemporaryFiles())
            })
        };
        return new NavigationTree(title, true, panels);
    }

    /// <summary>
    /// Single panel eu, with key 0 and the constructor without the boolean.
    /// </summary>
    private static NavigationTree CreateGroup7Tree1() {
        return new NavigationTree(Module.Decode("", 0), new StyledPanel[] { new eu() });
    }

    /// <summary>
    /// One section holding the single control fd, with heading and image, and key 11.
    /// </summary>
    private static NavigationTree CreateGroup7Tree2() {
        int key = 11;
        string title = Module.Decode("", key);
        StyledPanel[] panels = new StyledPanel[] {
            new TweakSection(Module.Decode("", key), ImageLoader.b(Module.Decode("", key)), new System.Windows.Forms.Control[] {
                av.a(new fd())
            })
        };
        return new NavigationTree(title, panels);
    }

    /// <summary>
    /// Single panel dr decoded with key 19, the same key as the system tweaks tree.
    /// </summary>
    private static NavigationTree CreateGroup7Tree3() {
        return new NavigationTree(Module.Decode("", 19), new StyledPanel[] { new dr() });
    }

    /// <summary>
    /// Three panels, h, cz and fn in that order, with key 9 and no boolean flag.
    /// </summary>
    private static NavigationTree CreateGroup7Tree4() {
        return new NavigationTree(Module.Decode("", 9), new StyledPanel[] { new h(), new cz(), new fn() });
    }
}
