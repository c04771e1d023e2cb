namespace DesktopTweaks
{
    public class ShowMyCompOnDesktop : DesktopTweak
    {
        public override string Title { get { return "Show 'My Computer' on the Desktop"; } }
        public override string Description { get { return string.Empty; } }
    }

    public class RestoreMyDocuments : DesktopTweak
    {
        public override string Title { get { return "Show 'My Documents' on the Desktop"; } }
        public override string Description { get { return string.Empty; } }
    }

    public class RestoreMyNetworkPlaces : DesktopTweak
    {
        public override string Title { get { return "Show 'My Network Places' on the Desktop"; } }
        public override string Description { get { return string.Empty; } }
    }

    public class EnableRecycleBin : DesktopTweak
    {
        public override string Title { get { return "Show 'Recycle Bin' on the Desktop"; } }
        public override string Description { get { return string.Empty; } }
    }

    public class ShowIEToDesktop : DesktopTweak
    {
        public override string Title { get { return "Show 'Internet Explorer' on the Desktop"; } }
        public override string Description { get { return string.Empty; } }
    }

    public class RemoveSharedDocuments : DesktopTweak
    {
        public override string Title { get { return "Remove 'Shared Documents'"; } }
        public override string Description { get { return string.Empty; } }
    }

    public class HideAllItems : DesktopTweak
    {
        public override string Title { get { return "Hide all Desktop items"; } }
        public override string Description { get { return string.Empty; } }
    }

    public class NoBandCustomize : DesktopTweak
    {
        public override string Title { get { return "Disable toolbar customization on the Taskbar"; } }
        public override string Description { get { return string.Empty; } }
    }

    public class DisablePropertiesMyComputer : DesktopTweak
    {
        public override string Title { get { return "Disable 'Properties' of 'My Computer'"; } }
        public override string Description { get { return string.Empty; } }
    }

    public class NoPropertiesMyDocuments : DesktopTweak
    {
        public override string Title { get { return "Disable 'Properties' of 'My Documents'"; } }
        public override string Description { get { return string.Empty; } }
    }

    public class NoPropertiesRecycleBin : DesktopTweak
    {
        public override string Title { get { return "Disable 'Properties' of 'Recycle Bin'"; } }
        public override string Description { get { return string.Empty; } }
    }

    public class DeActivateDesktopInfoTip : DesktopTweak
    {
        public override string Title { get { return "Deactivate Desktop info tips"; } }
        public override string Description { get { return string.Empty; } }
    }

    public class DeactivateTaskbarBalloonInfo : DesktopTweak
    {
        public override string Title { get { return "Deactivate Taskbar balloon tips"; } }
        public override string Description { get { return string.Empty; } }
    }

    public class DisableDeskCleanUp : DesktopTweak
    {
        public override string Title { get { return "Disable 'Desktop Cleanup Wizard'"; } }
        public override string Description { get { return string.Empty; } }
    }

    public class MoveWindowsFiled : DesktopTweak
    {
        public override string Title { get { return "Move window contents while dragging"; } }
        public override string Description { get { return string.Empty; } }
    }

    public class NoRightClick : DesktopTweak
    {
        public override string Title { get { return "Disable Desktop right-click menu"; } }
        public override string Description { get { return string.Empty; } }
    }

    public class RemoveArrowShortcut : DesktopTweak
    {
        public override string Title { get { return "Remove arrow from shortcut icons"; } }
        public override string Description { get { return string.Empty; } }
    }

    public class RemoveFoundNewHardwareBalloon : DesktopTweak
    {
        public override string Title { get { return "Remove 'Found New Hardware' balloon"; } }
        public override string Description { get { return string.Empty; } }
    }

    public class RemovePrefixToShortcut : DesktopTweak
    {
        public override string Title { get { return "Remove 'Shortcut to' prefix from new shortcuts"; } }
        public override string Description { get { return string.Empty; } }
    }
}
