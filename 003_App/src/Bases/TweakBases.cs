// Bases of the 003 tweak classes (missing from the repository). Each implements the NorlaRia.Interfaces
// interface that the catalog casts its tweaks to. The tweak files name no hive, key or value:
// PolicyStore derives them in one place from the tweak's namespace and class name.
using System;
using System.IO;
using Microsoft.Win32;
using NorlaRia.Interfaces;

/// <summary>
/// Reads and writes a tweak's policy value (after 004's RegistryHelper2: read with a default,
/// create the key on write, delete the value to clear).
/// </summary>
internal static class PolicyStore
{
    // HKCU\Software\Policies\<namespace>, value <class name>.
    private static string KeyOf(object tweak) { return @"Software\Policies\" + tweak.GetType().Namespace; }

    internal static object Read(object tweak)
    {
        using (RegistryKey key = Registry.CurrentUser.OpenSubKey(KeyOf(tweak), false))
            return key == null ? null : key.GetValue(tweak.GetType().Name);
    }

    internal static void Write(object tweak, object value)
    {
        using (RegistryKey key = Registry.CurrentUser.CreateSubKey(KeyOf(tweak)))
        {
            if (value != null) key.SetValue(tweak.GetType().Name, value);
            else key.DeleteValue(tweak.GetType().Name, false);
        }
    }
}

/// <summary>
/// On/off policy: set writes DWORD 1, cleared deletes the value.
/// </summary>
public abstract class PolicyValueRegistryTweak : IBooleanTweaker
{
    public abstract string Name { get; }
    public abstract string Description { get; }

    public bool Value
    {
        get { return 1.Equals(PolicyStore.Read(this)); }
        set { PolicyStore.Write(this, value ? (object)1 : null); }
    }
}

/// <summary>
/// Policy that holds a text (a folder path).
/// </summary>
public abstract class PolicyStringValueRegistryTweak : IFolderTweaker
{
    public abstract string Name { get; }
    public abstract string Description { get; }

    public string Value
    {
        get { return PolicyStore.Read(this) as string ?? string.Empty; }
        set { PolicyStore.Write(this, value); }
    }
}

/// <summary>
/// On/off tweak captioned by UserText/ConsolePrompt.
/// </summary>
public abstract class TweakAttribute : PolicyValueRegistryTweak
{
    public abstract string UserText { get; }
    public abstract string ConsolePrompt { get; }
    public sealed override string Name { get { return UserText; } }
    public sealed override string Description { get { return ConsolePrompt; } }
}

/// <summary>
/// On/off desktop tweak captioned by Title.
/// </summary>
public abstract class DesktopTweak : PolicyValueRegistryTweak
{
    public abstract string Title { get; }
    public sealed override string Name { get { return Title; } }
}

/// <summary>
/// Text tweak captioned by UserText/ConsolePrompt.
/// </summary>
public abstract class StringValue : PolicyStringValueRegistryTweak
{
    public abstract string UserText { get; }
    public abstract string ConsolePrompt { get; }
    public sealed override string Name { get { return UserText; } }
    public sealed override string Description { get { return ConsolePrompt; } }
}

/// <summary>
/// Number within Minimum..Maximum, stepped by LargeChange; unset reads as Minimum.
/// </summary>
public abstract class NumericValue : IIntervalSelecter
{
    public abstract string UserText { get; }
    public abstract string ConsolePrompt { get; }
    public abstract int Maximum { get; }
    public abstract int Minimum { get; }
    public abstract int LargeChange { get; }

    public string Name { get { return UserText; } }
    public string Description { get { return ConsolePrompt; } }
    public int MaxVal { get { return Maximum; } }
    public int MinVal { get { return Minimum; } }
    public int Step { get { return LargeChange; } }

    public int Value
    {
        get { object v = PolicyStore.Read(this); return v is int ? (int)v : Minimum; }
        set { PolicyStore.Write(this, value); }
    }
}

/// <summary>
/// Launcher tweak: Launch does what Launches.Table holds for its class (starts a program, clears a list
/// or folder, removes an order key).
/// </summary>
public abstract class TweakBase : IProgramsLauncher
{
    public abstract string Name { get; }
    public abstract string Description { get; }
    public virtual void Launch() { Action action; if (Launches.Table.TryGetValue(GetType(), out action)) action(); }
}

/// <summary>
/// Launcher tweak captioned by UserText/ConsolePrompt.
/// </summary>
public abstract class ListElement : TweakBase
{
    public abstract string UserText { get; }
    public abstract string ConsolePrompt { get; }
    public sealed override string Name { get { return UserText; } }
    public sealed override string Description { get { return ConsolePrompt; } }
}

/// <summary>
/// Writes the shortcut file "&lt;Title&gt;.lnk" on the Desktop, copied from the embedded resource
/// "&lt;class name&gt;.lnk" (after 004's DesktopFileExporter).
/// </summary>
public abstract class ShortcutTweak : IProgramsLauncher
{
    public abstract string Title { get; }
    public abstract string Description { get; }
    public string Name { get { return Title; } }

    public void Launch()
    {
        string desktop = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory);
        using (Stream resource = typeof(ShortcutTweak).Assembly.GetManifestResourceStream(GetType().Name + ".lnk"))
        using (FileStream file = new FileStream(Path.Combine(desktop, Title + ".lnk"), FileMode.Create))
            resource.CopyTo(file);
    }
}

/// <summary>
/// Marks a tweak that the catalog shows for Vista only; read through VistaOnlyAttribute.IsDisabled.
/// </summary>
[AttributeUsage(AttributeTargets.Class)]
public class DisabledAttribute : VistaOnlyAttribute
{
}
