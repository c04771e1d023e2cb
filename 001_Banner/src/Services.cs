// The main program's own services and framework pieces that no other part holds (written from their callers).
using System;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.Win32;

/// <summary>A page section: a titled panel of tweak controls, one under the other; a section for one OS only is disabled elsewhere.</summary>
public class TweakSection : ExpandablePanel
{
    public TweakSection(string title, Control[] controls) : this(title, null, true, controls) { }

    public TweakSection(string title, Icon icon, Control[] controls) : this(title, icon, true, controls) { }

    public TweakSection(string title, Icon icon, bool enabled, Control[] controls)
    {
        SetTitle(title);
        if (icon != null) SetIcon(icon);
        int y = 30;
        foreach (Control control in controls)
        {
            control.Location = new Point(16, y);
            y += control.Height + 2;
            Controls.Add(control);
        }
        Size = new Size(Width, y + 8);
        Enabled = enabled;
    }
}

/// <summary>The start-up name of the program and its error box.</summary>
public static class Bootstrapper
{
    public static string Name;

    public static void SetName(string name) { Name = name; }

    public static void ShowError(string text) { ErrorLogger.b(text); }
}

/// <summary>The product and language that texts are shown for.</summary>
public static class Localizer
{
    public static string Product, Language;

    public static void SetProductAndLanguage(string product, string language) { Product = product; Language = language; }
}

/// <summary>The OS checks: its name, Vista (6.0), later (6.1+), XP (5.1) and 2000/2003 (5.0, 5.2).</summary>
public static class SystemChecks
{
    private static Version V { get { return Environment.OSVersion.Version; } }

    public static string GetVersionString() { return Environment.OSVersion.VersionString; }
    public static bool IsWindows7OrLater() { return V.Major > 6 || (V.Major == 6 && V.Minor >= 1); }
    public static bool IsXP() { return V.Major == 5 && V.Minor == 1; }
    public static bool IsWindows2000Or2003() { return V.Major == 5 && V.Minor != 1; }
    public static bool IsVista() { return V.Major == 6 && V.Minor == 0; }
}

/// <summary>The main window, for the parts that need an owner.</summary>
public static class WindowManager
{
    public static Form MainWindow;

    public static void SetMainWindow(Form form) { MainWindow = form; }
}

/// <summary>Repaints every open window after the main window shows.</summary>
public static class ScreenUpdater
{
    public static void RefreshOpenForms()
    {
        foreach (Form form in Application.OpenForms) form.Refresh();
    }
}

/// <summary>Called with the data folder when the main window opens (Register) and closes (Unregister); what it registers is held nowhere and
/// nothing reads it back, so the calls do nothing.</summary>
public static class StartupRegistrar
{
    public static void Register(string folder) { }

    public static void Unregister(string folder) { }
}

/// <summary>The main window's background job; the job itself is held nowhere and nothing waits for it.</summary>
public static class WorkerService
{
    public static void Run() { }
}

/// <summary>The splash's progress bar: it runs as a marquee until the first value is set.</summary>
public class ProgressBarControl : ProgressBar
{
    public void SetValue(int value) { Style = ProgressBarStyle.Continuous; Value = value; }

    public void StartAnimation() { if (Value == 0) Style = ProgressBarStyle.Marquee; }

    public void StopAnimation() { Style = ProgressBarStyle.Continuous; }
}
