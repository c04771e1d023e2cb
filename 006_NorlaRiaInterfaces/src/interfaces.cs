/*
 * Defines attributes that tag assemblies and types with metadata, plus interfaces that other code
 * implements. The marker attribute is read back through reflection on an object's runtime type,
 * and a static switch can turn that check off for all callers. The interfaces declare members only
 * and hold no state.
 */
using System;

#region ABSTRACT_CLASSES

/// <summary>
/// Allowed once per assembly, so each assembly carries at most one URL, day count and flag.
/// </summary>
[global::System.AttributeUsage(AttributeTargets.Assembly, AllowMultiple = false)]
[global::System.Runtime.InteropServices.ComVisible(false)]
public sealed class ZalrozoDTUpdateable : Attribute
{
    private string szURL;

    private bool bRunUpdateOnSelection;
    
    private int nDaysBetweenChecks;

    public ZalrozoDTUpdateable(string url, int days, bool run_on_select)
    {
        this.szURL = url;
        this.nDaysBetweenChecks = days;
        this.bRunUpdateOnSelection = run_on_select;
    }

    public string Target
    {
        get{ return szURL; }
    }

    public bool IsEnabled
    {
        get { return bRunUpdateOnSelection; }
    }

    /// <summary>
    /// Returns the day count given as the constructor's days argument, not a separate priority
    /// value.
    /// </summary>
    public int Priority
    {
        get { return nDaysBetweenChecks; }
    }

}

public class TextAttribute : Attribute
{
    private String m_PluginDescription;
    public String Text
    {
        get { return m_PluginDescription; }
        set { m_PluginDescription = value; }
    }

    public TextAttribute(String description)
    {
        Text = description;
    }
}

public class MarkerAttribute : Attribute
{
    /// <summary>
    /// Static, so setting it affects every HasMarker call in the process.
    /// </summary>
    public static bool GlobalOverride = false;
    public bool Enabled;


    public MarkerAttribute()
    {
        Enabled = true;
    }

    public static bool HasMarker(Object obj)
    {

        // A null obj throws NullReferenceException here.
        Type objType = obj.GetType();

        bool b_NoLoad = (System.Attribute.GetCustomAttribute(objType, typeof(MarkerAttribute)) != null);

        // With GlobalOverride false, a marked type yields true; with it true, the result is false
        // whether or not the marker is present.
        return (false == GlobalOverride) ? b_NoLoad : false;


    }

}

#endregion

#region INTERFACES

public interface IRefreshable
{
    void Refresh();
};

/// <summary>
/// Implementers must supply Refresh from the base interface as well.
/// </summary>
public interface IScheduledRefresh : IRefreshable
{
    bool IsDue();
    void Run();
};
    
public interface INamedItem 
{
    string Name { get; set; }
    string Key { get; }
    string Label { get; }
}

#endregion

#region DRIVER_INTERFACES

public interface IDocument
{
    void Save();
    string Title { get; }
    string Path { get; }
}

public interface IColumnLayout
{
    string Caption { get; }
    string Tooltip { get; }


    int Width { get; set; }

    int MinWidth { get; }
    int MaxWidth { get; }
    int Spacing { get; }
}

public interface IReportItem
{
    string Name { get; }
    string Description { get; }

    bool IsVisible { get; set; }
}
#endregion

#region IMAGE_INTERFACES

public interface IIconDocument : IDocument
{
    System.Drawing.Icon Icon { get; }
}

#endregion

#region EDIT_CONTAINER

public interface IStarter
{
    void Start();
}

public interface IItemProvider
{
    string Label { get; }
    IReportItem[] Items { get; }
};

#endregion

#region SPLASH_SCREEN
public interface IStopper
{
    void Stop();
}
#endregion
