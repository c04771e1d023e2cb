/*
 * Hosts the main window of a tweaking tool. The constructor builds the layout, starts a background
 * worker thread, restores the saved window size and loads the tweak pages into the navigation
 * tree. Selecting a navigation item or raising a page request swaps that page's view into the
 * content panel, and currentPage records what is shown so that selecting it again does nothing.
 * Minimizing to the tray hides the form behind a notify icon whose menu restores the window or
 * exits. On close, registered commands run, state is saved and startup registration is removed,
 * while shell events feed RunMatchingTasks, which selects matching pages and starts their runnable
 * controls.
 */
using System;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.IO;
using System.Runtime.InteropServices;
using System.Threading;
using System.Windows.Forms;
using Microsoft.Win32;

public sealed class MainForm : BaseForm
{
    /// <summary>
    /// Win32 shell notification, called once in OnClosed with SHCNE_ASSOCCHANGED (0x8000000) and no
    /// item pointers so the shell refreshes its association data.
    /// </summary>
    [DllImport("shell32.dll", EntryPoint="SHChangeNotify", CharSet=CharSet.Auto)]
    public static extern void SHChangeNotify(uint A_0, uint A_1, IntPtr A_2, IntPtr A_3);
    private PageItem currentPage;
    /// <summary>
    /// Created and started in the constructor and marked as a background thread, so it never keeps
    /// the process alive after the window closes.
    /// </summary>
    private readonly Thread workerThread;
    /// <summary>
    /// True from construction until closing begins; OnClosing clears it without cancelling the
    /// close.
    /// </summary>
    public bool isRunning;
    private IContainer components;
    private NavigationTree navigationTree;
    private Panel contentPanel;
    private StatusLabel statusLabel;
    private SidePanel sidePanel;
    private PictureBox resizeGrip;

    /// <summary>
    /// Visible only while the window is minimized to the tray; OnClosed hides it so no stale icon
    /// remains.
    /// </summary>
    private readonly NotifyIcon trayIcon = new NotifyIcon();
    public MainForm(SplashForm splash)
    {
        this.InitializeComponent();
        // Set before the worker starts so it is already true on the worker's first run.
        this.isRunning = true;
        this.workerThread = new Thread(new ThreadStart(this.RunWorker));
        this.workerThread.IsBackground = true;
        this.workerThread.Start();
        this.BackColor = AppInfo.AccentColor;
        this.ForeColor = AppInfo.ak;
        this.Text = string.Format("{0} ({1}.{2}.{3})", "Dishonored Tweak", AppInfo.m, AppInfo.n, AppInfo.o);
        // Both dimensions default to 746 by 439, the same minimum that OnResizeGripMouseMove
        // enforces.
        base.Size = new Size(SettingsStore.d<int>(Module.Decode("hqWhMyeBzh2zuhYvA3W1fQ==", 16), 746), SettingsStore.d<int>(Module.Decode("hqWhMyeBzh2zuhYvA3W1fQ==", 16), 439));
        ErrorLogger.f = this;
        base.toTrayButton.Visible = true;
        base.toTrayButton.Click += new EventHandler(this.MinimizeToTray);
        base.helpButton.Visible = false;
        base.HelpClicked += new EventHandler(MainForm.OnHelpClick);
        if (AppInfo.c || AppInfo.a)
        {
            base.helpButton.Visible = false;
        }
        StartupRegistrar.Register(AppInfo.t);
        // Notes loaded here are written back to the same folder in OnClosed.
        this.sidePanel.LoadNotes(AppInfo.DataFolderPath());
        this.sidePanel.SetForeColor(AppInfo.ak);
        this.sidePanel.BackColor = AppInfo.AccentColor;
        this.sidePanel.ForeColor = AppInfo.ak;
        MessageBus.Subscribe(this.sidePanel);
        this.Closing += new CancelEventHandler(this.OnClosing);
        this.Closed += new EventHandler(this.OnClosed);
        this.Shown += new EventHandler(this.OnShown);
        // LoadPages shows the first page and attaches its request handlers before the tree is
        // wired for selection, so the initial display does not pass through OnItemSelected.
        this.LoadPages(TweakCatalog.CreatePages(splash));
        this.navigationTree.ItemSelected += new EventHandler<ItemSelectionEventArgs>(this.OnItemSelected);
        this.navigationTree.SetActive(true);
        this.navigationTree._showWatermark = false;
        WindowManager.SetMainWindow(this);
        // Must follow LoadPages, because it indexes the first navigation item and its first page.
        this.ApplySessionState();
        // Shell events pass a Type as sender, which OnShellEvent forwards to RunMatchingTasks.
        ShellEvents.b(new EventHandler(this.OnShellEvent));
        this.SetupTrayIcon();
        this.sidePanel.ActionRequested += new EventHandler(this.OnPanelRestoreRequested);
        if (AppInfo.c)
        {
            this.resizeGrip.Image = ImageLoader.a(Module.Decode("", 16));
        }
        else
        {
            this.resizeGrip.Image = ImageLoader.a(Module.Decode("hNKAP+oIqdNxgdrwxeWcuGiRLK2KZYqHT9PXFd9yatA=", 16));
        }
        // Dragging the grip with the left button resizes the form.
        this.resizeGrip.MouseMove += new MouseEventHandler(this.OnResizeGripMouseMove);
    }

    private void OnClosing(object sender, CancelEventArgs e)
    {
        this.isRunning = false;
    }

    private void RunWorker()
    {
        // Runs on the worker thread, so anything it does must not touch this form's controls
        // directly.
        WorkerService.Run();
    }

    private void OnPanelRestoreRequested(object sender, EventArgs e)
    {
        this.RestoreFromTray(this, EventArgs.Empty);
    }

    private void SetupTrayIcon()
    {
        // The tray icon reuses the form's icon, so it must be set up after InitializeComponent has
        // loaded it.
        this.trayIcon.Icon = base.Icon;
        this.trayIcon.Text = AppInfo.Suffix;
        this.trayIcon.DoubleClick += new EventHandler(this.OnTrayDoubleClick);
        ContextMenuStrip menu = new ContextMenuStrip();
        ToolStripMenuItem restoreItem = new ToolStripMenuItem(Module.Decode("jxX/PxEUZ3lepXQUqzVxAQ==", 0), null, new EventHandler(this.RestoreFromTray));
        try
        {
            // Building the bold font can throw; the error is logged and the restore item keeps its
            // regular font.
            restoreItem.Font = new Font(restoreItem.Font, FontStyle.Bold);
        }
        catch (Exception exception)
        {
            ErrorLogger.b(exception);
        }

        ToolStripMenuItem exitItem = new ToolStripMenuItem(Module.Decode("I0b9TLScqw0fsglds9kOig==", 0), null, new EventHandler(this.OnExitClick));
        menu.Items.AddRange(new ToolStripItem[]
        {
            restoreItem,
            exitItem
        });
        this.trayIcon.ContextMenuStrip = menu;
    }

    private void MinimizeToTray(object sender, EventArgs e)
    {
        // The icon is shown before the form hides, so the application stays reachable at every
        // point.
        this.trayIcon.Visible = true;
        this.sidePanel.ShowInOverlay();
        // The side panel's overlay is shown before hiding and closed after, bracketing the
        // minimize.
        base.WindowState = FormWindowState.Minimized;
        base.Hide();
        this.sidePanel.CloseOverlay();
    }

    private void RestoreFromTray(object sender, EventArgs e)
    {
        // Reverses MinimizeToTray: hides the icon, then shows, restores and activates the window
        // before animating the side panel overlay.
        this.trayIcon.Visible = false;
        base.Show();
        base.WindowState = FormWindowState.Normal;
        base.Activate();
        this.sidePanel.AnimateOverlayMove();
    }

    private void OnExitClick(object sender, EventArgs e)
    {
        // With handlers pending, the window is shown first so the confirmation dialog from
        // closeButton_Click appears over a visible form.
        if (CallbackRegistry.HasPendingHandlers())
        {
            base.Show();
            this.closeButton_Click(sender, e);
            return;
        }

        base.Close();
    }

    private void OnTrayDoubleClick(object sender, EventArgs e)
    {
        this.RestoreFromTray(sender, e);
    }

    private void OnShown(object sender, EventArgs e)
    {
        base.Activate();
        ScreenUpdater.RefreshOpenForms();
        ShellEvents.q();
        this.statusLabel.StartBackgroundWatch();
        this.Refresh();
    }

    /// <summary>
    /// Reacts only when the item has pages and the current page is not its first page; it then
    /// shows the item's selected page, which ShowPage ignores if already displayed.
    /// </summary>
    private void OnItemSelected(object sender, ItemSelectionEventArgs e)
    {
        NavigationItem item = (NavigationItem)e.Control;
        if (item.GetItems() != null)
        {
            if (item.GetItems().Length > 0)
            {
                if (this.currentPage != item.GetItems()[0])
                {
                    this.ShowPage(item.GetSelectedItem());
                }
            }
        }
    }

    /// <summary>
    /// Replaces the single child of the content panel with the page's view, docked to fill, and
    /// updates currentPage only after the view is added. Errors whose message contains "selection"
    /// are logged with a fixed message; all others go to ErrorLogger.c.
    /// </summary>
    private void ShowPage(PageItem page)
    {
        try
        {
            if (this.currentPage == page)
            {
                return;
            }

            NavigationTree view = page.Result;
            view.Enabled = page.IsEnabled;
            this.contentPanel.Controls.Clear();
            view.Size = this.contentPanel.Size;
            view.Location = new Point(0, 0);
            view.Dock = DockStyle.Fill;
            this.contentPanel.Controls.Add(view);
            this.currentPage = page;
            view.MeasureContentHeight();
            view.ApplyToItems();
        }
        catch (Exception exception)
        {
            if (exception.Message.Contains("selection"))
            {
                ErrorLogger.b(Module.Decode("", 1));
                return;
            }

            ErrorLogger.c(exception);
        }
    }

    /// <summary>
    /// Returns the first page of the first item whose IsVisible is false, or null when every page
    /// has it set; an empty items array throws.
    /// </summary>
    private static PageItem FindFirstPage(params NavigationItem[] items)
    {
        PageItem[] pages = items[0].GetItems();
        for (int i = 0; i < pages.Length; i++)
        {
            PageItem page = pages[i];
            if (!page.IsVisible)
            {
                return page;
            }
        }

        return null;
    }

    private void LoadPages(params NavigationItem[] items)
    {
        PageItem firstPage = MainForm.FindFirstPage(items);
        this.ShowPage(firstPage);
        // The first item's selection is set to match the page already shown, so the tree and
        // content agree.
        items[0].SetSelectedItem(firstPage);
        for (int i = 0; i < items.Length; i++)
        {
            NavigationItem item = items[i];
            item.ItemSelected += new EventHandler<PageRequestEventArgs>(this.OnPageRequested);
        }

        this.navigationTree.AddItems(items);
    }

    /// <summary>
    /// Enables each navigation item's pages according to the license state. If the first page of
    /// the first item is not current, it selects the first enabled page there and refreshes the
    /// tree's enabled state.
    /// </summary>
    private void ApplySessionState()
    {
        StyledPanel[] panels = this.navigationTree.GetItems();
        for (int i = 0; i < panels.Length; i++)
        {
            NavigationItem item = (NavigationItem)panels[i];
            item.SetItemsActive(LicenseManager.IsLicensed);
        }

        if (this.currentPage == ((NavigationItem)this.navigationTree.GetItems()[0]).GetItems()[0])
        {
            return;
        }

        ((NavigationItem)this.navigationTree.GetItems()[0]).SelectFirstEnabledItem();
        this.navigationTree.RefreshEnabledState();
    }

    private void OnPageRequested(object sender, PageRequestEventArgs e)
    {
        if (e.Item != this.currentPage)
        {
            this.ShowPage(e.Item);
        }
    }

    private void OnClosed(object sender, EventArgs e)
    {
        // The pages' registered saves (the tuning page's buffer sizes) run once, as the window closes.
        CallbackRegistry.InvokeCommands();
        // Width and height are stored through separate calls when the window closes.
        SettingsStore.c<int>(Module.Decode("hqWhMyeBzh2zuhYvA3W1fQ==", 6), base.Size.Width);
        SettingsStore.c<int>(Module.Decode("hqWhMyeBzh2zuhYvA3W1fQ==", 6), base.Size.Height);
        // Releases the process's open root registry handles after the saved settings are written.
        Registry.ClassesRoot.Close();
        Registry.CurrentUser.Close();
        Registry.LocalMachine.Close();
        Registry.Users.Close();
        Registry.CurrentConfig.Close();
        UnselectedItems.SaveToFile();
        this.sidePanel.SaveNotes(AppInfo.DataFolderPath());
        this.trayIcon.Visible = false;
        StartupRegistrar.Unregister(AppInfo.t);
        // A missing shell32 is ignored, so closing still completes.
        try { MainForm.SHChangeNotify(0x8000000u, 0u, IntPtr.Zero, IntPtr.Zero); } catch (DllNotFoundException) { }
    }

    /// <summary>
    /// With pending handlers, the confirmation dialog decides: anything but OK keeps the window
    /// open. Otherwise an unlicensed user sees an information dialog before the window closes.
    /// </summary>
    protected override void closeButton_Click(object sender, EventArgs e)
    {
        if (CallbackRegistry.HasPendingHandlers())
        {
            if (new App.Scanning.ConfirmDialog().ShowDialog() != DialogResult.OK)
            {
                return;
            }

            base.Close();
            return;
        }

        if (!LicenseManager.IsLicensed)
        {
            new App.Scanning.InfoDialog().ShowDialog();
        }

        base.Close();
    }

    /// <summary>
    /// Walks every page of every navigation item and acts on those whose ItemType is the same Type
    /// reference as pageType. A page with IsVisible set blocks the whole scan while unlicensed,
    /// logging and returning without visiting later pages. Each other match is selected, and every
    /// IRunable control on its view is started.
    /// </summary>
    public void RunMatchingTasks(Type pageType)
    {
        StyledPanel[] panels = this.navigationTree.GetItems();
        for (int i = 0; i < panels.Length; i++)
        {
            NavigationItem item = (NavigationItem)panels[i];
            PageItem[] pages = item.GetItems();
            for (int j = 0; j < pages.Length; j++)
            {
                PageItem page = pages[j];
                if ((object)page.ItemType != (object)pageType)
                {
                    continue;
                }

                if (page.IsVisible && !LicenseManager.IsLicensed)
                {
                    ErrorLogger.a(Module.Decode("", 1), Module.Decode("", 1));
                    return;
                }

                item.SelectItem(page);
                StyledPanel[] contents = page.Result.GetItems();
                for (int k = 0; k < contents.Length; k++)
                {
                    Interfaces.IRunable runnable = contents[k] as Interfaces.IRunable;
                    if (runnable != null)
                    {
                        runnable.StartRun();
                    }
                }
            }
        }
    }

    private void OnShellEvent(object sender, EventArgs e)
    {
        // The sender must be a Type; any other object makes the cast throw.
        this.RunMatchingTasks((Type)sender);
    }

    private static void OnHelpClick(object sender, EventArgs e)
    {
        try
        {
            string directoryName = Path.GetDirectoryName(Application.ExecutablePath);
            // The format inserts the executable's directory; Process.Start then opens the result
            // through the shell, and any failure is logged.
            string fileName = string.Format(Module.Decode("", 5), directoryName);
            Process.Start(fileName);
        }
        catch (Exception exception)
        {
            ErrorLogger.c(exception);
        }
    }

    private void OnResizeGripMouseMove(object sender, MouseEventArgs e)
    {
        if (e.Button != MouseButtons.Left)
        {
            return;
        }

        // New size is the cursor's screen position minus the form's top-left corner: a form at
        // (100, 50) with the cursor at (700, 400) gives 600 by 350, which the checks below raise
        // to 746 by 439.
        int width = Control.MousePosition.X - base.Location.X;
        int height = Control.MousePosition.Y - base.Location.Y;
        if (width < 746)
        {
            width = 746;
        }

        if (height < 439)
        {
            height = 439;
        }

        base.Width = width;
        base.Height = height;
        this.Refresh();
    }

    private void OnFormLoad(object sender, EventArgs e)
    {
        base.Activate();
    }

    private void OnContentPaint(object sender, PaintEventArgs e)
    {
    }

    protected override void Dispose(bool disposing)
    {
        // Disposes designer components only on an explicit dispose, then lets the base form
        // release the rest.
        if (disposing && this.components != null)
        {
            this.components.Dispose();
        }

        base.Dispose(disposing);
    }

    /// <summary>
    /// Designer layout: the 208-pixel-wide navigation tree sits at the left, and the content panel
    /// starts at x 211 and is anchored on all sides so it stretches with the form. The 13-pixel
    /// grip is anchored bottom-right so it tracks the corner, and layout is suspended throughout
    /// until the closing ResumeLayout calls.
    /// </summary>
    private void InitializeComponent()
    {
        ComponentResourceManager resources = new ComponentResourceManager(typeof (MainForm));
        this.contentPanel = new Panel();
        this.resizeGrip = new PictureBox();
        this.sidePanel = new SidePanel();
        this.statusLabel = new StatusLabel();
        this.navigationTree = new NavigationTree();
        base.panel1.SuspendLayout();
        ((ISupportInitialize)base.closeButton).BeginInit();
        ((ISupportInitialize)base.minimizeButton).BeginInit();
        ((ISupportInitialize)base.toTrayButton).BeginInit();
        ((ISupportInitialize)base.helpButton).BeginInit();
        ((ISupportInitialize)this.resizeGrip).BeginInit();
        base.SuspendLayout();
        base.captionLabel.Size = new Size(742, 18);
        base.captionLabel.Text = "";
        base.panel1.Controls.Add(this.resizeGrip);
        base.panel1.Controls.Add(this.sidePanel);
        base.panel1.Controls.Add(this.statusLabel);
        base.panel1.Controls.Add(this.navigationTree);
        base.panel1.Controls.Add(this.contentPanel);
        base.panel1.Size = new Size(746, 439);
        this.contentPanel.Anchor = (AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right);
        this.contentPanel.Location = new Point(211, 20);
        this.contentPanel.Name = Module.Decode("I0b9TLScqw0fsglds9kOig==", 4);
        this.contentPanel.Size = new Size(531, 416);
        this.contentPanel.TabIndex = 3;
        this.contentPanel.Paint += new PaintEventHandler(this.OnContentPaint);
        this.resizeGrip.Anchor = (AnchorStyles.Bottom | AnchorStyles.Right);
        this.resizeGrip.BackColor = Color.Transparent;
        this.resizeGrip.Cursor = Cursors.SizeNWSE;
        this.resizeGrip.Location = new Point(730, 423);
        this.resizeGrip.Name = Module.Decode("I0b9TLScqw0fsglds9kOig==", 4);
        this.resizeGrip.Size = new Size(13, 13);
        this.resizeGrip.TabIndex = 0;
        this.resizeGrip.TabStop = false;
        this.sidePanel.Anchor = (AnchorStyles.Bottom | AnchorStyles.Left);
        this.sidePanel.SetSizeLocked(true);
        this.sidePanel.BackColor = Color.FromArgb(48, 60, 84);
        this.sidePanel.BorderStyle = BorderStyle.None;
        this.sidePanel.SetBackColor(Color.FromArgb(100, 111, 131));
        this.sidePanel.SetHeaderHeight(18);
        this.sidePanel.SetHoverBackColor(Color.LightSteelBlue);
        this.sidePanel.SetTitle(Module.Decode("I0b9TLScqw0fsglds9kOig==", 4));
        this.sidePanel.SetForeColor(Color.White);
        this.sidePanel.SetHoverForeColor(Color.Black);
        this.sidePanel.ForeColor = Color.FromArgb(221, 221, 221);
        this.sidePanel.SetMenuVisible(false);
        this.sidePanel.SetPreviousVisible(false);
        this.sidePanel.SetExpanded2(false);
        this.sidePanel.SetExpanded(false);
        this.sidePanel.SetNextVisible(false);
        this.sidePanel.Location = new Point(2, 328);
        this.sidePanel.Margin = new Padding(5);
        this.sidePanel.Name = Module.Decode("I0b9TLScqw0fsglds9kOig==", 4);
        this.sidePanel.SetAnimationFactor(0.2);
        this.sidePanel.Size = new Size(207, 106);
        this.sidePanel.SetFrameDelay(15);
        this.sidePanel.TabIndex = 5;
        this.statusLabel.Anchor = (AnchorStyles.Bottom | AnchorStyles.Left);
        this.statusLabel.BackColor = Color.Transparent;
        this.statusLabel.ForeColor = Color.White;
        this.statusLabel.Location = new Point(9, 306);
        this.statusLabel.Margin = new Padding(4);
        this.statusLabel.Name = Module.Decode("I0b9TLScqw0fsglds9kOig==", 4);
        this.statusLabel.Size = new Size(191, 16);
        this.statusLabel.TabIndex = 4;
        this.navigationTree.Anchor = (AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left);
        this.navigationTree.SetActive(false);
        this.navigationTree.BackColor = Color.Transparent;
        this.navigationTree.SetTitle(Module.Decode("I0b9TLScqw0fsglds9kOig==", 4));
        this.navigationTree._showWatermark = false;
        this.navigationTree.SetAutoLayout(false);
        this.navigationTree.Location = new Point(1, 20);
        this.navigationTree.Name = Module.Decode("I0b9TLScqw0fsglds9kOig==", 4);
        this.navigationTree.Size = new Size(208, 302);
        this.navigationTree.TabIndex = 0;
        base.AutoScaleDimensions = new SizeF(6f, 13f);
        base.AutoScaleMode = AutoScaleMode.Font;
        this.BackColor = SystemColors.Control;
        base.ClientSize = new Size(746, 439);
        this.DoubleBuffered = true;
        base.Icon = (Icon) resources.GetObject(Module.Decode("I0b9TLScqw0fsglds9kOig==", 4));
        base.MaximizeBox = false;
        base.Name = Module.Decode("I0b9TLScqw0fsglds9kOig==", 4);
        this.Text = "NorlaRia";
        this.Load += new EventHandler(this.OnFormLoad);
        base.panel1.ResumeLayout(false);
        ((ISupportInitialize)base.closeButton).EndInit();
        ((ISupportInitialize)base.minimizeButton).EndInit();
        ((ISupportInitialize)base.toTrayButton).EndInit();
        ((ISupportInitialize)base.helpButton).EndInit();
        ((ISupportInitialize)this.resizeGrip).EndInit();
        base.ResumeLayout(false);
    }
}
